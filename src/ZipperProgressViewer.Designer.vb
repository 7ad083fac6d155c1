<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZipperProgressViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ZipHeader = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.ZipPB = New System.Windows.Forms.ProgressBar()
        Me.EntryHeader = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.EntryPB = New System.Windows.Forms.ProgressBar()
        Me.KG = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_TotalEntries = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_TotalSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_SavedSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_SavedEntries = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_RemainingTime = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_EllapsedTime = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_StartTime = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_ProgressSpeed = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_Status = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KH_Controls = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.BSA_Cancel = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.BSA_Abort = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.BSA_OpenWhenFinished = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        CType(Me.KG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG.Panel.SuspendLayout()
        Me.KG.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZipHeader
        '
        Me.ZipHeader.AutoSize = False
        Me.ZipHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZipHeader.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Calendar
        Me.ZipHeader.Location = New System.Drawing.Point(0, 0)
        Me.ZipHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.ZipHeader.Name = "ZipHeader"
        Me.ZipHeader.Size = New System.Drawing.Size(427, 24)
        Me.ZipHeader.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.ZipHeader.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.ZipHeader.StateCommon.Border.DrawBorders = CType(((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ZipHeader.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.ZipHeader.StateCommon.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.ZipHeader.StateCommon.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.ZipHeader.StateCommon.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.ZipHeader.StateCommon.Content.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.ZipHeader.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.ZipHeader.StateCommon.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.ZipHeader.TabIndex = 0
        Me.ZipHeader.Values.Description = "Zip Percent"
        Me.ZipHeader.Values.Heading = "Zip Name"
        Me.ZipHeader.Values.Image = Global.ZippoLib.My.Resources.Resources.Img_SimpleZip
        '
        'ZipPB
        '
        Me.ZipPB.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZipPB.Location = New System.Drawing.Point(0, 24)
        Me.ZipPB.Margin = New System.Windows.Forms.Padding(0)
        Me.ZipPB.Name = "ZipPB"
        Me.ZipPB.Size = New System.Drawing.Size(427, 22)
        Me.ZipPB.Step = 1
        Me.ZipPB.TabIndex = 1
        '
        'EntryHeader
        '
        Me.EntryHeader.AutoSize = False
        Me.EntryHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.EntryHeader.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Calendar
        Me.EntryHeader.Location = New System.Drawing.Point(0, 46)
        Me.EntryHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.EntryHeader.Name = "EntryHeader"
        Me.EntryHeader.Size = New System.Drawing.Size(427, 24)
        Me.EntryHeader.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.EntryHeader.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.EntryHeader.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.EntryHeader.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.EntryHeader.StateCommon.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.EntryHeader.StateCommon.Content.LongText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.EntryHeader.StateCommon.Content.LongText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.EntryHeader.StateCommon.Content.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.EntryHeader.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.EntryHeader.StateCommon.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.EntryHeader.TabIndex = 2
        Me.EntryHeader.Values.Description = "Entry Percent"
        Me.EntryHeader.Values.Heading = "Entry Name"
        Me.EntryHeader.Values.Image = Global.ZippoLib.My.Resources.Resources.Img_SplitZip
        '
        'EntryPB
        '
        Me.EntryPB.Dock = System.Windows.Forms.DockStyle.Top
        Me.EntryPB.Location = New System.Drawing.Point(0, 70)
        Me.EntryPB.Margin = New System.Windows.Forms.Padding(0)
        Me.EntryPB.Name = "EntryPB"
        Me.EntryPB.Size = New System.Drawing.Size(427, 22)
        Me.EntryPB.Step = 1
        Me.EntryPB.TabIndex = 3
        '
        'KG
        '
        Me.KG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KG.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupPanel
        Me.KG.Location = New System.Drawing.Point(0, 92)
        Me.KG.Margin = New System.Windows.Forms.Padding(0)
        Me.KG.Name = "KG"
        '
        'KG.Panel
        '
        Me.KG.Panel.Controls.Add(Me.KL_TotalEntries)
        Me.KG.Panel.Controls.Add(Me.KL5)
        Me.KG.Panel.Controls.Add(Me.KL_TotalSize)
        Me.KG.Panel.Controls.Add(Me.KL8)
        Me.KG.Panel.Controls.Add(Me.KL_SavedSize)
        Me.KG.Panel.Controls.Add(Me.KL6)
        Me.KG.Panel.Controls.Add(Me.KL7)
        Me.KG.Panel.Controls.Add(Me.KL_SavedEntries)
        Me.KG.Panel.Controls.Add(Me.KL4)
        Me.KG.Panel.Controls.Add(Me.KL_RemainingTime)
        Me.KG.Panel.Controls.Add(Me.KL_EllapsedTime)
        Me.KG.Panel.Controls.Add(Me.KL_StartTime)
        Me.KG.Panel.Controls.Add(Me.KL3)
        Me.KG.Panel.Controls.Add(Me.KL2)
        Me.KG.Panel.Controls.Add(Me.KL1)
        Me.KG.Panel.Controls.Add(Me.KL_ProgressSpeed)
        Me.KG.Panel.Controls.Add(Me.KL_Status)
        Me.KG.Size = New System.Drawing.Size(427, 96)
        Me.KG.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.KG.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KG.StateCommon.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KG.StateCommon.Border.Rounding = 0
        Me.KG.TabIndex = 5
        '
        'KL_TotalEntries
        '
        Me.KL_TotalEntries.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_TotalEntries.Location = New System.Drawing.Point(206, 4)
        Me.KL_TotalEntries.Name = "KL_TotalEntries"
        Me.KL_TotalEntries.Size = New System.Drawing.Size(50, 20)
        Me.KL_TotalEntries.TabIndex = 42
        Me.KL_TotalEntries.Values.Text = "000000"
        '
        'KL5
        '
        Me.KL5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL5.Location = New System.Drawing.Point(122, 4)
        Me.KL5.Name = "KL5"
        Me.KL5.Size = New System.Drawing.Size(83, 20)
        Me.KL5.TabIndex = 41
        Me.KL5.Values.Text = "Total Entries"
        '
        'KL_TotalSize
        '
        Me.KL_TotalSize.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_TotalSize.Location = New System.Drawing.Point(340, 4)
        Me.KL_TotalSize.Name = "KL_TotalSize"
        Me.KL_TotalSize.Size = New System.Drawing.Size(83, 20)
        Me.KL_TotalSize.TabIndex = 40
        Me.KL_TotalSize.Values.Text = "1023,999 G/S"
        '
        'KL8
        '
        Me.KL8.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL8.Location = New System.Drawing.Point(262, 4)
        Me.KL8.Name = "KL8"
        Me.KL8.Size = New System.Drawing.Size(75, 20)
        Me.KL8.TabIndex = 39
        Me.KL8.Values.Text = "Total Bytes"
        '
        'KL_SavedSize
        '
        Me.KL_SavedSize.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_SavedSize.Location = New System.Drawing.Point(340, 26)
        Me.KL_SavedSize.Name = "KL_SavedSize"
        Me.KL_SavedSize.Size = New System.Drawing.Size(83, 20)
        Me.KL_SavedSize.TabIndex = 36
        Me.KL_SavedSize.Values.Text = "1023,999 G/S"
        '
        'KL6
        '
        Me.KL6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL6.Location = New System.Drawing.Point(122, 48)
        Me.KL6.Name = "KL6"
        Me.KL6.Size = New System.Drawing.Size(68, 20)
        Me.KL6.TabIndex = 35
        Me.KL6.Values.Text = "Zip Speed"
        '
        'KL7
        '
        Me.KL7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL7.Location = New System.Drawing.Point(262, 26)
        Me.KL7.Name = "KL7"
        Me.KL7.Size = New System.Drawing.Size(80, 20)
        Me.KL7.TabIndex = 33
        Me.KL7.Values.Text = "Saved Bytes"
        '
        'KL_SavedEntries
        '
        Me.KL_SavedEntries.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_SavedEntries.Location = New System.Drawing.Point(206, 26)
        Me.KL_SavedEntries.Name = "KL_SavedEntries"
        Me.KL_SavedEntries.Size = New System.Drawing.Size(50, 20)
        Me.KL_SavedEntries.TabIndex = 31
        Me.KL_SavedEntries.Values.Text = "000000"
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL4.Location = New System.Drawing.Point(122, 26)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(88, 20)
        Me.KL4.TabIndex = 29
        Me.KL4.Values.Text = "Saved Entries"
        '
        'KL_RemainingTime
        '
        Me.KL_RemainingTime.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_RemainingTime.Location = New System.Drawing.Point(66, 48)
        Me.KL_RemainingTime.Name = "KL_RemainingTime"
        Me.KL_RemainingTime.Size = New System.Drawing.Size(56, 20)
        Me.KL_RemainingTime.TabIndex = 28
        Me.KL_RemainingTime.Values.Text = "00:00:00"
        '
        'KL_EllapsedTime
        '
        Me.KL_EllapsedTime.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_EllapsedTime.Location = New System.Drawing.Point(66, 26)
        Me.KL_EllapsedTime.Name = "KL_EllapsedTime"
        Me.KL_EllapsedTime.Size = New System.Drawing.Size(56, 20)
        Me.KL_EllapsedTime.TabIndex = 27
        Me.KL_EllapsedTime.Values.Text = "00:00:00"
        '
        'KL_StartTime
        '
        Me.KL_StartTime.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_StartTime.Location = New System.Drawing.Point(66, 4)
        Me.KL_StartTime.Name = "KL_StartTime"
        Me.KL_StartTime.Size = New System.Drawing.Size(56, 20)
        Me.KL_StartTime.TabIndex = 26
        Me.KL_StartTime.Values.Text = "00:00:00"
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(-2, 48)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(73, 20)
        Me.KL3.TabIndex = 25
        Me.KL3.Values.Text = "Remaining"
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(-2, 26)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(58, 20)
        Me.KL2.TabIndex = 24
        Me.KL2.Values.Text = "Ellapsed"
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(-2, 4)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(39, 20)
        Me.KL1.TabIndex = 23
        Me.KL1.Values.Text = "Start"
        '
        'KL_ProgressSpeed
        '
        Me.KL_ProgressSpeed.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KL_ProgressSpeed.Location = New System.Drawing.Point(206, 48)
        Me.KL_ProgressSpeed.Name = "KL_ProgressSpeed"
        Me.KL_ProgressSpeed.Size = New System.Drawing.Size(83, 20)
        Me.KL_ProgressSpeed.TabIndex = 38
        Me.KL_ProgressSpeed.Values.Text = "1023,999 G/S"
        '
        'KL_Status
        '
        Me.KL_Status.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KL_Status.Location = New System.Drawing.Point(-3, 67)
        Me.KL_Status.Name = "KL_Status"
        Me.KL_Status.Size = New System.Drawing.Size(49, 26)
        Me.KL_Status.TabIndex = 43
        Me.KL_Status.Values.Text = "Status"
        '
        'KH_Controls
        '
        Me.KH_Controls.AutoSize = False
        Me.KH_Controls.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_Cancel, Me.BSA_Abort, Me.BSA_OpenWhenFinished})
        Me.KH_Controls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KH_Controls.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Calendar
        Me.KH_Controls.Location = New System.Drawing.Point(0, 188)
        Me.KH_Controls.Margin = New System.Windows.Forms.Padding(0)
        Me.KH_Controls.Name = "KH_Controls"
        Me.KH_Controls.Size = New System.Drawing.Size(427, 38)
        Me.KH_Controls.StateCommon.Back.Color1 = System.Drawing.Color.GhostWhite
        Me.KH_Controls.StateCommon.Border.Color1 = System.Drawing.SystemColors.ActiveCaption
        Me.KH_Controls.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KH_Controls.TabIndex = 6
        Me.KH_Controls.Values.Description = ""
        Me.KH_Controls.Values.Heading = ""
        Me.KH_Controls.Values.Image = Nothing
        '
        'BSA_Cancel
        '
        Me.BSA_Cancel.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_Cancel.Image = Global.ZippoLib.My.Resources.Resources.Img_Cancel
        Me.BSA_Cancel.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.NavigatorMini
        Me.BSA_Cancel.Text = "Cancel"
        Me.BSA_Cancel.UniqueName = "6491AC386F814B0FE68AA0E15F4CF851"
        '
        'BSA_Abort
        '
        Me.BSA_Abort.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_Abort.Image = Global.ZippoLib.My.Resources.Resources.Img_StopClose
        Me.BSA_Abort.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.InputControl
        Me.BSA_Abort.Text = "Abort"
        Me.BSA_Abort.UniqueName = "F84F530AACFD44ACBA957651D7D16FCC"
        '
        'BSA_OpenWhenFinished
        '
        Me.BSA_OpenWhenFinished.Checked = ComponentFactory.Krypton.Toolkit.ButtonCheckState.Checked
        Me.BSA_OpenWhenFinished.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.BSA_OpenWhenFinished.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.NavigatorMini
        Me.BSA_OpenWhenFinished.Text = "Open Zip Location When Finished"
        Me.BSA_OpenWhenFinished.UniqueName = "AAC37184CAED4DDCDCB5D46BD7EB465B"
        '
        'ZipperProgressViewer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KG)
        Me.Controls.Add(Me.KH_Controls)
        Me.Controls.Add(Me.EntryPB)
        Me.Controls.Add(Me.EntryHeader)
        Me.Controls.Add(Me.ZipPB)
        Me.Controls.Add(Me.ZipHeader)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(427, 226)
        Me.MinimumSize = New System.Drawing.Size(427, 226)
        Me.Name = "ZipperProgressViewer"
        Me.Size = New System.Drawing.Size(427, 226)
        CType(Me.KG.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG.Panel.ResumeLayout(False)
        Me.KG.Panel.PerformLayout()
        CType(Me.KG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ZipHeader As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents ZipPB As System.Windows.Forms.ProgressBar
    Friend WithEvents EntryHeader As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents EntryPB As System.Windows.Forms.ProgressBar
    Friend WithEvents KG As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_ProgressSpeed As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_SavedSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_SavedEntries As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_RemainingTime As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_EllapsedTime As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_StartTime As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_TotalEntries As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_TotalSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_Status As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KH_Controls As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents BSA_Cancel As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents BSA_Abort As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents BSA_OpenWhenFinished As ComponentFactory.Krypton.Toolkit.ButtonSpecAny

End Class
