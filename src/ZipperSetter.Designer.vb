<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZipperSetter
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.KHG = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BSHG_Toogle = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Filters = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_EntrySettings = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_ZipSettings = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Sep0 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_ApplySettings = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_CancelSettings = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_ResetSettings = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.PF = New ZippoLib.PanelFilters()
        Me.ESP = New ZippoLib.PanelEntrySetter()
        Me.ZSP = New ZippoLib.PanelZipSetter()
        CType(Me.KHG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KHG.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KHG.Panel.SuspendLayout()
        Me.KHG.SuspendLayout()
        Me.SuspendLayout()
        '
        'KHG
        '
        Me.KHG.AllowButtonSpecToolTips = True
        Me.KHG.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BSHG_Toogle, Me.BSHG_Filters, Me.BSHG_ZipSettings, Me.BSHG_EntrySettings, Me.BSHG_Sep0, Me.BSHG_ApplySettings, Me.BSHG_CancelSettings, Me.BSHG_ResetSettings})
        Me.KHG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KHG.HeaderPositionSecondary = ComponentFactory.Krypton.Toolkit.VisualOrientation.Left
        Me.KHG.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KHG.Location = New System.Drawing.Point(0, 0)
        Me.KHG.Margin = New System.Windows.Forms.Padding(0)
        Me.KHG.Name = "KHG"
        '
        'KHG.Panel
        '
        Me.KHG.Panel.Controls.Add(Me.PF)
        Me.KHG.Panel.Controls.Add(Me.ESP)
        Me.KHG.Panel.Controls.Add(Me.ZSP)
        Me.KHG.Size = New System.Drawing.Size(427, 167)
        Me.KHG.StateCommon.HeaderPrimary.ButtonPadding = New System.Windows.Forms.Padding(0, 2, 2, 2)
        Me.KHG.StateCommon.HeaderPrimary.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG.StateCommon.HeaderPrimary.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG.StateCommon.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG.StateCommon.HeaderPrimary.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG.StateCommon.HeaderSecondary.ButtonPadding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.KHG.TabIndex = 1
        Me.KHG.ValuesPrimary.Heading = ""
        Me.KHG.ValuesPrimary.Image = Nothing
        Me.KHG.ValuesSecondary.Heading = ""
        '
        'BSHG_Toogle
        '
        Me.BSHG_Toogle.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Toogle.Image = My.Resources.Resources.Img_Up
        Me.BSHG_Toogle.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.Standalone
        Me.BSHG_Toogle.ToolTipTitle = "Collapse"
        Me.BSHG_Toogle.UniqueName = "A2829292506D44B37FBC1EFF01ADC5CE"
        '
        'BSHG_Filters
        '
        Me.BSHG_Filters.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Checked
        Me.BSHG_Filters.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSHG_Filters.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_Filters.Image = My.Resources.Resources.Img_Filter
        Me.BSHG_Filters.Orientation = ComponentFactory.Krypton.Toolkit.PaletteButtonOrientation.FixedBottom
        Me.BSHG_Filters.ToolTipTitle = "Filters"
        Me.BSHG_Filters.UniqueName = "1477B41510F8489F4ABA2BABF93535BF"
        '
        'BSHG_EntrySettings
        '
        Me.BSHG_EntrySettings.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Checked
        Me.BSHG_EntrySettings.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSHG_EntrySettings.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_EntrySettings.Image = My.Resources.Resources.Img_EntrySettings
        Me.BSHG_EntrySettings.Orientation = ComponentFactory.Krypton.Toolkit.PaletteButtonOrientation.FixedBottom
        Me.BSHG_EntrySettings.UniqueName = "47FD55DE93884A90448A8327D66DB471"
        '
        'BSHG_ZipSettings
        '
        Me.BSHG_ZipSettings.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Checked
        Me.BSHG_ZipSettings.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSHG_ZipSettings.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_ZipSettings.Image = My.Resources.Resources.Img_ZipSettings
        Me.BSHG_ZipSettings.Orientation = ComponentFactory.Krypton.Toolkit.PaletteButtonOrientation.FixedBottom
        Me.BSHG_ZipSettings.UniqueName = "36952AC6E66C45BCEB80BB3CA6189DFC"
        '
        'BSHG_Sep0
        '
        Me.BSHG_Sep0.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Sep0.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BSHG_Sep0.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_Sep0.Text = "|"
        Me.BSHG_Sep0.UniqueName = "F3B77C0A1F83445C7E94FBBB0C88A067"
        '
        'BSHG_ApplySettings
        '
        Me.BSHG_ApplySettings.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_ApplySettings.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_ApplySettings.Image = My.Resources.Resources.Img_Accept
        Me.BSHG_ApplySettings.Orientation = ComponentFactory.Krypton.Toolkit.PaletteButtonOrientation.FixedBottom
        Me.BSHG_ApplySettings.ToolTipTitle = "Accept / Apply Settings"
        Me.BSHG_ApplySettings.UniqueName = "B26C6680D5C842E24C8B0BA4AF159594"
        '
        'BSHG_CancelSettings
        '
        Me.BSHG_CancelSettings.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_CancelSettings.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_CancelSettings.Image = My.Resources.Resources.Img_Cancel
        Me.BSHG_CancelSettings.Orientation = ComponentFactory.Krypton.Toolkit.PaletteButtonOrientation.FixedBottom
        Me.BSHG_CancelSettings.ToolTipTitle = "Cancel Settings"
        Me.BSHG_CancelSettings.UniqueName = "26E7BF7D047E4B70888E6666481B93F3"
        '
        'BSHG_ResetSettings
        '
        Me.BSHG_ResetSettings.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_ResetSettings.HeaderLocation = ComponentFactory.Krypton.Toolkit.HeaderLocation.Secondary
        Me.BSHG_ResetSettings.Image = My.Resources.Resources.Img_Reset
        Me.BSHG_ResetSettings.Orientation = ComponentFactory.Krypton.Toolkit.PaletteButtonOrientation.FixedBottom
        Me.BSHG_ResetSettings.ToolTipTitle = "Reset Settings"
        Me.BSHG_ResetSettings.UniqueName = "6A043EA8D36749E5AF944E8298F4A31C"
        '
        'PF
        '
        Me.PF.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PF.Location = New System.Drawing.Point(0, 0)
        Me.PF.Margin = New System.Windows.Forms.Padding(0)
        Me.PF.Name = "PF"
        Me.PF.Size = New System.Drawing.Size(400, 140)
        Me.PF.TabIndex = 2
        '
        'ESP
        '
        Me.ESP.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ESP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ESP.Location = New System.Drawing.Point(0, 0)
        Me.ESP.Margin = New System.Windows.Forms.Padding(0)
        Me.ESP.Name = "ESP"
        Me.ESP.Size = New System.Drawing.Size(400, 140)
        Me.ESP.TabIndex = 1
        '
        'ZSP
        '
        Me.ZSP.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ZSP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZSP.Location = New System.Drawing.Point(0, 0)
        Me.ZSP.Margin = New System.Windows.Forms.Padding(0)
        Me.ZSP.Name = "ZSP"
        Me.ZSP.Size = New System.Drawing.Size(400, 140)
        Me.ZSP.TabIndex = 0
        '
        'ZipperSetter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.KHG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(427, 167)
        Me.MinimumSize = New System.Drawing.Size(427, 26)
        Me.Name = "ZipperSetter"
        Me.Size = New System.Drawing.Size(427, 167)
        CType(Me.KHG.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KHG.Panel.ResumeLayout(False)
        CType(Me.KHG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KHG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KHG As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents BSHG_Toogle As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Sep0 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_ApplySettings As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_CancelSettings As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_ResetSettings As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_EntrySettings As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_ZipSettings As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Filters As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Public WithEvents ESP As ZippoLib.PanelEntrySetter
    Public WithEvents ZSP As ZippoLib.PanelZipSetter
    Public WithEvents PF As ZippoLib.PanelFilters

End Class
