' Shows one of three settings panels (ESP for entries, ZSP for the zip, PF for filters) under a
' header group, driven by node events from an assigned PanelZipDesigner. Selecting a node sets
' which header buttons are enabled and which panels target the node, then clicks a header button.
' That click reaches SelectSettingsPanel, which shows the panel and marks its button. Apply,
' Cancel and Reset act on whichever of ESP or ZSP is visible. SettingsEnabled and SettingsVisible
' share the toggle button, and disabling settings collapses the area through that button first.
Imports ComponentFactory.Krypton.Toolkit

Public Class ZipperSetter

    Private Sub ZipperSetter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CheckForIllegalCrossThreadCalls is a shared property, so this turns the check off for
        ' every control in the process, not only this one.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ''' <summary>
    ''' WithEvents makes the Handles clauses below follow whatever designer is assigned; reassigning
    ''' detaches the old one, and Nothing means no events are handled.
    ''' </summary>
    Private WithEvents _Designer As PanelZipDesigner
    Public Property Designer As PanelZipDesigner
        Get
            Return _Designer
        End Get
        Set(ByVal value As PanelZipDesigner)
            _Designer = value
        End Set
    End Property

    Private Sub _Designer_NodeSelected(sender As System.Object, e As NodeSelectedEventArgs) Handles _Designer.NodeSelected
        ' Re-enables settings that a root deletion turned off, so a selection always leaves the
        ' toggle usable.
        If Not _SettingsEnabled Then SettingsEnabled = True
        ' The header icon is looked up by the node's ImageKey in the tree's ImageList, so the key
        ' must exist there.
        KHG.ValuesPrimary.Image = _Designer.ZipTreeView.ImageList.Images(e.SelectedNode.ImageKey)
        KHG.ValuesPrimary.Heading = e.SelectedNode.Text

        ' A root ZipNode gets only zip settings, a non-root ZipNode gets both with method and
        ' level locked, and any other node gets only entry settings.
        If TypeOf (e.SelectedNode) Is ZipNode Then
            If CType(e.SelectedNode, ZipNode).IsRootZipNode Then
                ZSP.TargetNode = e.SelectedNode
                BSHG_EntrySettings.Enabled = ButtonEnabled.[False]
                BSHG_ZipSettings.Enabled = ButtonEnabled.[True]

                ' The button is enabled before being clicked; the click runs through
                ' BSHG_ZipSettings_Click into SelectSettingsPanel.
                BSHG_ZipSettings.PerformClick()
            Else
                ZSP.TargetNode = e.SelectedNode
                ESP.TargetNode = e.SelectedNode
                ESP.KCB_Entry_Method.Enabled = False
                ESP.KCB_Entry_Level.Enabled = False
                BSHG_EntrySettings.Enabled = ButtonEnabled.[True]
                BSHG_ZipSettings.Enabled = ButtonEnabled.[True]

                BSHG_EntrySettings.PerformClick()
            End If
        Else
            ESP.TargetNode = e.SelectedNode
            If TypeOf (e.SelectedNode) Is FileNode Then
                ' Files that the filter panel reports as filtered cannot have their method or
                ' level changed.
                Dim F As Boolean = PF.IsFileNodeFiltered(CType(e.SelectedNode, FileNode))
                ESP.KCB_Entry_Method.Enabled = Not F
                ESP.KCB_Entry_Level.Enabled = Not F
            Else
                ESP.KCB_Entry_Method.Enabled = True
                ESP.KCB_Entry_Level.Enabled = True
            End If
            BSHG_EntrySettings.Enabled = ButtonEnabled.[True]
            BSHG_ZipSettings.Enabled = ButtonEnabled.[False]

            BSHG_EntrySettings.PerformClick()

        End If
    End Sub

    ''' <summary>
    ''' Clears the header so no stale node name or icon stays after the root is gone.
    ''' </summary>
    Private Sub _Designer_RootZipNodeDeleted(sender As Object, e As System.EventArgs) Handles _Designer.RootZipNodeDeleted
        SettingsEnabled = False

        KHG.ValuesPrimary.Image = Nothing
        KHG.ValuesPrimary.Heading = ""
    End Sub

    Private Sub _Designer_RootZipNodeCreated(sender As Object, e As RootZipNodeCreatedEventArgs) Handles _Designer.RootZipNodeCreated
        SettingsEnabled = True
    End Sub

    ''' <summary>
    ''' Every button is first set to Checked and only the chosen one to Unchecked, so Unchecked
    ''' marks the active panel. An unknown name falls back to entry settings. Filters turns off
    ''' Apply, Cancel and Reset because those handlers act only on ESP or ZSP.
    ''' </summary>
    Private Sub SelectSettingsPanel(pan As String)
        Me.SuspendLayout()

        ESP.Visible = False
        BSHG_EntrySettings.Checked = ButtonCheckState.Checked
        ZSP.Visible = False
        BSHG_ZipSettings.Checked = ButtonCheckState.Checked
        PF.Visible = False
        BSHG_Filters.Checked = ButtonCheckState.Checked

        Dim btn As ButtonSpecHeaderGroup
        Dim pn As Control
        Select Case pan
            Case "EntrySettings"
                pn = ESP
                btn = BSHG_EntrySettings
                BSHG_ApplySettings.Enabled = ButtonEnabled.[True]
                BSHG_CancelSettings.Enabled = ButtonEnabled.[True]
                BSHG_ResetSettings.Enabled = ButtonEnabled.[True]
            Case "ZipSettings"
                pn = ZSP
                btn = BSHG_ZipSettings
                BSHG_ApplySettings.Enabled = ButtonEnabled.[True]
                BSHG_CancelSettings.Enabled = ButtonEnabled.[True]
                BSHG_ResetSettings.Enabled = ButtonEnabled.[True]
            Case "Filters"
                pn = PF
                btn = BSHG_Filters
                BSHG_ApplySettings.Enabled = ButtonEnabled.[False]
                BSHG_CancelSettings.Enabled = ButtonEnabled.[False]
                BSHG_ResetSettings.Enabled = ButtonEnabled.[False]
            Case Else
                pn = ESP
                btn = BSHG_EntrySettings
                BSHG_ApplySettings.Enabled = ButtonEnabled.[True]
                BSHG_CancelSettings.Enabled = ButtonEnabled.[True]
                BSHG_ResetSettings.Enabled = ButtonEnabled.[True]
        End Select

        btn.Checked = ButtonCheckState.Unchecked

        ' BringToFront puts the shown panel above the hidden ones that share the area.
        pn.Visible = True
        pn.BringToFront()

        Me.ResumeLayout()
    End Sub

    Private _SettingsVisible As Boolean = True
    Public Property SettingsVisible As Boolean
        Get
            Return _SettingsVisible
        End Get
        Set(value As Boolean)
            ' Assigning the current value does nothing, so the toggle's image and tooltip change
            ' only together with the flag.
            If _SettingsVisible <> value Then
                Me.SuspendLayout()
                _SettingsVisible = value
                If _SettingsVisible Then
                    AutoSize = False
                    BSHG_Toogle.Image = My.Resources.Img_Up
                    BSHG_Toogle.ToolTipTitle = "Hide Settings"
                Else
                    AutoSize = True
                    BSHG_Toogle.Image = My.Resources.Img_Down
                    BSHG_Toogle.ToolTipTitle = "Show Settings"
                End If
                Me.ResumeLayout()
            End If
        End Set
    End Property

    Private _SettingsEnabled As Boolean = True
    Public Property SettingsEnabled As Boolean
        Get
            Return _SettingsEnabled
        End Get
        Set(value As Boolean)
            ' When disabling while visible, the toggle is clicked before it is disabled, which
            ' collapses the area through SettingsVisible. Reversing the order could leave the
            ' settings shown with no way to hide them.
            If _SettingsEnabled <> value Then
                Me.SuspendLayout()
                _SettingsEnabled = value
                If _SettingsEnabled Then
                    _SettingsEnabled = True
                    BSHG_Toogle.Enabled = ButtonEnabled.[True]
                Else
                    _SettingsEnabled = False
                    If _SettingsVisible Then
                        BSHG_Toogle.PerformClick()
                    End If
                    BSHG_Toogle.Enabled = ButtonEnabled.[False]
                End If
                Me.ResumeLayout()
            End If
        End Set
    End Property

    Private Sub BSHG_EntrySettings_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_EntrySettings.Click
        SelectSettingsPanel("EntrySettings")
    End Sub

    Private Sub BSHG_ZipSettings_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_ZipSettings.Click
        SelectSettingsPanel("ZipSettings")
    End Sub

    Private Sub BSHG_Filters_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_Filters.Click
        SelectSettingsPanel("Filters")
    End Sub

    Private Sub BSHG_Toogle_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_Toogle.Click
        ' This is the only path that flips SettingsVisible, apart from the collapse that
        ' SettingsEnabled triggers.
        SettingsVisible = Not SettingsVisible
    End Sub

    Private Sub BSHG_ResetSettings_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_ResetSettings.Click
        ' Panel visibility decides the target, so nothing happens while the filters panel is
        ' shown.
        If ESP.Visible Then
            ESP.Reset()
        ElseIf ZSP.Visible Then
            ZSP.Reset()
        End If
    End Sub

    Private Sub BSHG_CancelSettings_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_CancelSettings.Click
        If ESP.Visible Then
            ESP.Cancel()
        ElseIf ZSP.Visible Then
            ZSP.Cancel()
        End If
    End Sub

    Private Sub BSHG_ApplySettings_Click(sender As System.Object, e As System.EventArgs) Handles BSHG_ApplySettings.Click
        If ESP.Visible Then
            ESP.Apply()
        ElseIf ZSP.Visible Then
            ZSP.Apply()
        End If
    End Sub
End Class
