<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelZipDesigner
    Inherits System.Windows.Forms.UserControl

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.KHG = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BSHG_Sep0 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_CreateZip = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Sep1 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Clean = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Clear = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Delete = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Sep2 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_ImportFiles = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_ImportFolder = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_NewFolder = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_Sep3 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_ConvertZip = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.KCM_ConvertZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenu()
        Me.KCM_ConvertZip_ = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems()
        Me.KCM_ConvertZip_SimpleZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KCM_ConvertZip_SplitZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KCM_ConvertZip_SfxZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KCM_ConvertZip_Folder = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.BSHG_NewZip = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.KCM_NewZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenu()
        Me.KCM_NewZip_ = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems()
        Me.KCM_NewZip_SimpleZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KCM_NewZip_SplitZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.KCM_NewZip_SfxZip = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem()
        Me.ZipTreeView = New ComponentFactory.Krypton.Toolkit.KryptonTreeView()
        Me.KHG_Dialog = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.BSHG_DialogAccept = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.BSHG_DialogCancel = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KHG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KHG.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KHG.Panel.SuspendLayout()
        Me.KHG.SuspendLayout()
        CType(Me.KHG_Dialog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KHG_Dialog.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KHG_Dialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'KHG
        '
        Me.KHG.AllowButtonSpecToolTips = True
        Me.KHG.AutoSize = True
        Me.KHG.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BSHG_Sep0, Me.BSHG_CreateZip, Me.BSHG_Sep1, Me.BSHG_Clean, Me.BSHG_Clear, Me.BSHG_Delete, Me.BSHG_Sep2, Me.BSHG_ImportFiles, Me.BSHG_ImportFolder, Me.BSHG_NewFolder, Me.BSHG_Sep3, Me.BSHG_ConvertZip, Me.BSHG_NewZip})
        Me.KHG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KHG.HeaderPositionSecondary = ComponentFactory.Krypton.Toolkit.VisualOrientation.Top
        Me.KHG.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KHG.HeaderStyleSecondary = ComponentFactory.Krypton.Toolkit.HeaderStyle.[Custom]
        Me.KHG.HeaderVisibleSecondary = False
        Me.KHG.Location = New System.Drawing.Point(0, 0)
        Me.KHG.Margin = New System.Windows.Forms.Padding(0)
        Me.KHG.Name = "KHG"
        '
        'KHG.Panel
        '
        Me.KHG.Panel.Controls.Add(Me.ZipTreeView)
        Me.KHG.Panel.Controls.Add(Me.KHG_Dialog)
        Me.KHG.Size = New System.Drawing.Size(427, 200)
        Me.KHG.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KHG.StateCommon.HeaderPrimary.ButtonPadding = New System.Windows.Forms.Padding(1, 2, 1, 2)
        Me.KHG.StateCommon.HeaderPrimary.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG.StateCommon.HeaderPrimary.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG.StateCommon.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG.StateCommon.HeaderPrimary.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG.StateCommon.HeaderSecondary.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG.StateCommon.HeaderSecondary.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG.StateCommon.HeaderSecondary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG.StateCommon.HeaderSecondary.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG.TabIndex = 4
        Me.KHG.ValuesPrimary.Heading = " "
        Me.KHG.ValuesPrimary.Image = Nothing
        Me.KHG.ValuesSecondary.Heading = " "
        '
        'BSHG_Sep0
        '
        Me.BSHG_Sep0.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSHG_Sep0.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BSHG_Sep0.Text = "|"
        Me.BSHG_Sep0.UniqueName = "EDE462BAB2D045A2D1872A95E671F448"
        '
        'BSHG_CreateZip
        '
        Me.BSHG_CreateZip.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSHG_CreateZip.Image = My.Resources.Resources.Img_Zipper
        Me.BSHG_CreateZip.ToolTipTitle = "Create Zip"
        Me.BSHG_CreateZip.UniqueName = "4A741C39247543FD6EBD71139CF3A7C7"
        '
        'BSHG_Sep1
        '
        Me.BSHG_Sep1.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Sep1.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BSHG_Sep1.Text = "|"
        Me.BSHG_Sep1.UniqueName = "C2F988EA45F644B2C5A425CE4DD828B0"
        '
        'BSHG_Clean
        '
        Me.BSHG_Clean.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Clean.Image = My.Resources.Resources.Img_Clean
        Me.BSHG_Clean.ToolTipTitle = "Clean"
        Me.BSHG_Clean.UniqueName = "ECFC536F0228425FF689D4B4814E175C"
        '
        'BSHG_Clear
        '
        Me.BSHG_Clear.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Clear.Image = My.Resources.Resources.Img_Clear
        Me.BSHG_Clear.ToolTipTitle = "Clear"
        Me.BSHG_Clear.UniqueName = "849E6C8FAE5C479EA0882A04C38E8D49"
        '
        'BSHG_Delete
        '
        Me.BSHG_Delete.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Delete.Image = My.Resources.Resources.Img_Remove
        Me.BSHG_Delete.ToolTipTitle = "Delete"
        Me.BSHG_Delete.UniqueName = "0B27867A5B904337768CA2AB12920CD8"
        '
        'BSHG_Sep2
        '
        Me.BSHG_Sep2.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Sep2.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BSHG_Sep2.Text = "|"
        Me.BSHG_Sep2.UniqueName = "BE9DE7D8FFAA4425E187A84472285C23"
        '
        'BSHG_ImportFiles
        '
        Me.BSHG_ImportFiles.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_ImportFiles.Image = My.Resources.Resources.Img_ImportFiles
        Me.BSHG_ImportFiles.ToolTipTitle = "Import Files"
        Me.BSHG_ImportFiles.UniqueName = "4A08453A7ACD4BB6EBAC98039D6C0DB6"
        '
        'BSHG_ImportFolder
        '
        Me.BSHG_ImportFolder.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_ImportFolder.Image = My.Resources.Resources.Img_ImportFolder
        Me.BSHG_ImportFolder.ToolTipTitle = "Import Folder"
        Me.BSHG_ImportFolder.UniqueName = "1BE0CD77BC8D4306E48BF1443306D8F0"
        '
        'BSHG_NewFolder
        '
        Me.BSHG_NewFolder.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_NewFolder.Image = My.Resources.Resources.Img_NewFolder
        Me.BSHG_NewFolder.ToolTipTitle = "New Folder"
        Me.BSHG_NewFolder.UniqueName = "7F6454EF806E4EA32F979D4D3AD7C81E"
        '
        'BSHG_Sep3
        '
        Me.BSHG_Sep3.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_Sep3.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.BSHG_Sep3.Text = "|"
        Me.BSHG_Sep3.UniqueName = "D38252A3C1014630F59D71D22C29D302"
        '
        'BSHG_ConvertZip
        '
        Me.BSHG_ConvertZip.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_ConvertZip.Image = My.Resources.Resources.Img_Convert
        Me.BSHG_ConvertZip.KryptonContextMenu = Me.KCM_ConvertZip
        Me.BSHG_ConvertZip.ToolTipTitle = "Convert"
        Me.BSHG_ConvertZip.UniqueName = "19F552FC630749304B916E098C393805"
        '
        'KCM_ConvertZip
        '
        Me.KCM_ConvertZip.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KCM_ConvertZip_})
        '
        'KCM_ConvertZip_
        '
        Me.KCM_ConvertZip_.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KCM_ConvertZip_SimpleZip, Me.KCM_ConvertZip_SplitZip, Me.KCM_ConvertZip_SfxZip, Me.KCM_ConvertZip_Folder})
        '
        'KCM_ConvertZip_SimpleZip
        '
        Me.KCM_ConvertZip_SimpleZip.Image = My.Resources.Resources.Img_SimpleZip
        Me.KCM_ConvertZip_SimpleZip.Text = "Simple Zip"
        '
        'KCM_ConvertZip_SplitZip
        '
        Me.KCM_ConvertZip_SplitZip.Image = My.Resources.Resources.Img_SplitZip
        Me.KCM_ConvertZip_SplitZip.Text = "Split Zip"
        '
        'KCM_ConvertZip_SfxZip
        '
        Me.KCM_ConvertZip_SfxZip.Image = My.Resources.Resources.Img_SfxZip
        Me.KCM_ConvertZip_SfxZip.Text = "Sfx Zip"
        '
        'KCM_ConvertZip_Folder
        '
        Me.KCM_ConvertZip_Folder.Image = My.Resources.Resources.Img_Folder
        Me.KCM_ConvertZip_Folder.Text = "Folder"
        '
        'BSHG_NewZip
        '
        Me.BSHG_NewZip.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSHG_NewZip.Image = My.Resources.Resources.Img_NewZip
        Me.BSHG_NewZip.KryptonContextMenu = Me.KCM_NewZip
        Me.BSHG_NewZip.ToolTipTitle = "New Zip"
        Me.BSHG_NewZip.UniqueName = "402D2D1910ED45C841BFB50AF25807C4"
        '
        'KCM_NewZip
        '
        Me.KCM_NewZip.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KCM_NewZip_})
        '
        'KCM_NewZip_
        '
        Me.KCM_NewZip_.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KCM_NewZip_SimpleZip, Me.KCM_NewZip_SplitZip, Me.KCM_NewZip_SfxZip})
        '
        'KCM_NewZip_SimpleZip
        '
        Me.KCM_NewZip_SimpleZip.Image = My.Resources.Resources.Img_SimpleZip
        Me.KCM_NewZip_SimpleZip.Text = "Simple Zip"
        '
        'KCM_NewZip_SplitZip
        '
        Me.KCM_NewZip_SplitZip.Image = My.Resources.Resources.Img_SplitZip
        Me.KCM_NewZip_SplitZip.Text = "Split Zip"
        '
        'KCM_NewZip_SfxZip
        '
        Me.KCM_NewZip_SfxZip.Image = My.Resources.Resources.Img_SfxZip
        Me.KCM_NewZip_SfxZip.Text = "Sfx Zip"
        '
        'ZipTreeView
        '
        Me.ZipTreeView.AllowDrop = True
        Me.ZipTreeView.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.ZipTreeView.BorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GridBackgroundSheet
        Me.ZipTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZipTreeView.FullRowSelect = True
        Me.ZipTreeView.HideSelection = False
        Me.ZipTreeView.HotTracking = True
        Me.ZipTreeView.ItemHeight = 21
        Me.ZipTreeView.ItemStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.LowProfile
        Me.ZipTreeView.LabelEdit = True
        Me.ZipTreeView.Location = New System.Drawing.Point(0, 53)
        Me.ZipTreeView.Margin = New System.Windows.Forms.Padding(0)
        Me.ZipTreeView.Name = "ZipTreeView"
        Me.ZipTreeView.PathSeparator = "/"
        Me.ZipTreeView.Size = New System.Drawing.Size(425, 121)
        Me.ZipTreeView.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right) _
            Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.ZipTreeView.TabIndex = 5
        '
        'KHG_Dialog
        '
        Me.KHG_Dialog.AutoSize = True
        Me.KHG_Dialog.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.BSHG_DialogAccept, Me.BSHG_DialogCancel})
        Me.KHG_Dialog.Dock = System.Windows.Forms.DockStyle.Top
        Me.KHG_Dialog.HeaderPositionSecondary = ComponentFactory.Krypton.Toolkit.VisualOrientation.Top
        Me.KHG_Dialog.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.[Custom]
        Me.KHG_Dialog.HeaderStyleSecondary = ComponentFactory.Krypton.Toolkit.HeaderStyle.[Custom]
        Me.KHG_Dialog.Location = New System.Drawing.Point(0, 0)
        Me.KHG_Dialog.Margin = New System.Windows.Forms.Padding(0)
        Me.KHG_Dialog.Name = "KHG_Dialog"
        Me.KHG_Dialog.Size = New System.Drawing.Size(425, 53)
        Me.KHG_Dialog.StateCommon.HeaderPrimary.Back.Color1 = System.Drawing.Color.Lavender
        Me.KHG_Dialog.StateCommon.HeaderPrimary.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.None
        Me.KHG_Dialog.StateCommon.HeaderPrimary.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG_Dialog.StateCommon.HeaderPrimary.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG_Dialog.StateCommon.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG_Dialog.StateCommon.HeaderPrimary.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG_Dialog.StateCommon.HeaderSecondary.Back.Color1 = System.Drawing.Color.Lavender
        Me.KHG_Dialog.StateCommon.HeaderSecondary.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.KHG_Dialog.StateCommon.HeaderSecondary.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG_Dialog.StateCommon.HeaderSecondary.Content.Image.ImageV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG_Dialog.StateCommon.HeaderSecondary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.KHG_Dialog.StateCommon.HeaderSecondary.Content.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KHG_Dialog.TabIndex = 4
        Me.KHG_Dialog.ValuesPrimary.Heading = " "
        Me.KHG_Dialog.ValuesPrimary.Image = My.Resources.Resources.Img_Alert
        Me.KHG_Dialog.ValuesSecondary.Heading = " "
        Me.KHG_Dialog.Visible = False
        '
        'BSHG_DialogAccept
        '
        Me.BSHG_DialogAccept.Image = My.Resources.Resources.Img_Accept
        Me.BSHG_DialogAccept.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.BSHG_DialogAccept.Text = "Accept"
        Me.BSHG_DialogAccept.UniqueName = "9C133D9170B94D32DCA2B32DACC33FF0"
        '
        'BSHG_DialogCancel
        '
        Me.BSHG_DialogCancel.Image = My.Resources.Resources.Img_Cancel
        Me.BSHG_DialogCancel.Style = ComponentFactory.Krypton.Toolkit.PaletteButtonStyle.LowProfile
        Me.BSHG_DialogCancel.Text = "Cancel"
        Me.BSHG_DialogCancel.UniqueName = "DB2063F22AED41C1DFB2E5252E719E07"
        '
        'OFD
        '
        Me.OFD.Multiselect = True
        '
        'PanelZipDesigner
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KHG)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PanelZipDesigner"
        Me.Size = New System.Drawing.Size(427, 200)
        CType(Me.KHG.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KHG.Panel.ResumeLayout(False)
        Me.KHG.Panel.PerformLayout()
        CType(Me.KHG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KHG.ResumeLayout(False)
        CType(Me.KHG_Dialog.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KHG_Dialog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KHG_Dialog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ZipTreeView As ComponentFactory.Krypton.Toolkit.KryptonTreeView
    Private WithEvents KHG_Dialog As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents BSHG_DialogAccept As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_DialogCancel As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Sep0 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_CreateZip As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Sep1 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Clean As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Clear As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Delete As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Sep2 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_ImportFiles As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_ImportFolder As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_NewFolder As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_Sep3 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BSHG_NewZip As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KCM_NewZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenu
    Friend WithEvents KCM_NewZip_ As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KCM_NewZip_SimpleZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KCM_NewZip_SplitZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KCM_NewZip_SfxZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BSHG_ConvertZip As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KCM_ConvertZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenu
    Friend WithEvents KCM_ConvertZip_ As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KCM_ConvertZip_SimpleZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KCM_ConvertZip_SplitZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KCM_ConvertZip_SfxZip As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Public WithEvents KHG As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents KCM_ConvertZip_Folder As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem

End Class
