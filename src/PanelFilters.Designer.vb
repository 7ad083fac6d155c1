<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelFilters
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
        Me.KH_Filters = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.BSA_FilterAdd = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.BSA_FilterDelete = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.BSA_FilterExtAdd = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.BSA_FilterExtRemove = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.KLB_Filters = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Filter_Name = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Filter_Method = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Filter_Level = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KTB_Filter_Extension = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KLB_Filter_Extensions = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.SuspendLayout()
        '
        'KH_Filters
        '
        Me.KH_Filters.AutoSize = False
        Me.KH_Filters.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.BSA_FilterExtRemove, Me.BSA_FilterExtAdd, Me.BSA_FilterDelete, Me.BSA_FilterAdd})
        Me.KH_Filters.Dock = System.Windows.Forms.DockStyle.Top
        Me.KH_Filters.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KH_Filters.Location = New System.Drawing.Point(0, 0)
        Me.KH_Filters.Margin = New System.Windows.Forms.Padding(0)
        Me.KH_Filters.Name = "KH_Filters"
        Me.KH_Filters.Size = New System.Drawing.Size(400, 26)
        Me.KH_Filters.TabIndex = 0
        Me.KH_Filters.Values.Description = ""
        Me.KH_Filters.Values.Heading = ""
        Me.KH_Filters.Values.Image = Nothing
        '
        'BSA_FilterAdd
        '
        Me.BSA_FilterAdd.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSA_FilterAdd.Image = My.Resources.Resources.Img_FilterAdd
        Me.BSA_FilterAdd.ToolTipTitle = "Add Filter"
        Me.BSA_FilterAdd.UniqueName = "5C1E0B7A93D24F6A8E21C4B07D9F3A16"
        '
        'BSA_FilterDelete
        '
        Me.BSA_FilterDelete.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Near
        Me.BSA_FilterDelete.Image = My.Resources.Resources.Img_FilterDelete
        Me.BSA_FilterDelete.ToolTipTitle = "Delete Filter"
        Me.BSA_FilterDelete.UniqueName = "A4F2D86C1B3E4E0F9D57E2A1C8B6F043"
        '
        'BSA_FilterExtAdd
        '
        Me.BSA_FilterExtAdd.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_FilterExtAdd.Image = My.Resources.Resources.Img_FilterExtAdd
        Me.BSA_FilterExtAdd.ToolTipTitle = "Add Ext"
        Me.BSA_FilterExtAdd.UniqueName = "E8B3A1F04C6D4B2797A0D5E3F1C2B864"
        '
        'BSA_FilterExtRemove
        '
        Me.BSA_FilterExtRemove.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.BSA_FilterExtRemove.Image = My.Resources.Resources.Img_FilterExtRemove
        Me.BSA_FilterExtRemove.ToolTipTitle = "Remove Ext"
        Me.BSA_FilterExtRemove.UniqueName = "37D0C9E25A1B4F68B4E6A9F2D0C71E5B"
        '
        'KLB_Filters
        '
        Me.KLB_Filters.IntegralHeight = False
        Me.KLB_Filters.Location = New System.Drawing.Point(0, 26)
        Me.KLB_Filters.Margin = New System.Windows.Forms.Padding(0)
        Me.KLB_Filters.Name = "KLB_Filters"
        Me.KLB_Filters.Size = New System.Drawing.Size(130, 114)
        Me.KLB_Filters.TabIndex = 1
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(134, 32)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(52, 20)
        Me.KL1.TabIndex = 2
        Me.KL1.Values.Text = "Name"
        '
        'KTB_Filter_Name
        '
        Me.KTB_Filter_Name.Location = New System.Drawing.Point(188, 30)
        Me.KTB_Filter_Name.Name = "KTB_Filter_Name"
        Me.KTB_Filter_Name.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Filter_Name.TabIndex = 3
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(134, 58)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(52, 20)
        Me.KL2.TabIndex = 4
        Me.KL2.Values.Text = "Method"
        '
        'KCB_Filter_Method
        '
        Me.KCB_Filter_Method.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Filter_Method.Items.AddRange(New Object() {"None", "Deflate", "BZip2"})
        Me.KCB_Filter_Method.Location = New System.Drawing.Point(188, 56)
        Me.KCB_Filter_Method.Name = "KCB_Filter_Method"
        Me.KCB_Filter_Method.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Filter_Method.TabIndex = 5
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(134, 84)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(52, 20)
        Me.KL3.TabIndex = 6
        Me.KL3.Values.Text = "Level"
        '
        'KCB_Filter_Level
        '
        Me.KCB_Filter_Level.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Filter_Level.DropDownWidth = 130
        Me.KCB_Filter_Level.Items.AddRange(New Object() {"None (0)", "Best Speed (1)", "(2)", "(3)", "(4)", "(5)", "Default (6)", "(7)", "(8)", "Best Compression (9)"})
        Me.KCB_Filter_Level.Location = New System.Drawing.Point(188, 82)
        Me.KCB_Filter_Level.Name = "KCB_Filter_Level"
        Me.KCB_Filter_Level.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Filter_Level.TabIndex = 7
        '
        'KTB_Filter_Extension
        '
        Me.KTB_Filter_Extension.Location = New System.Drawing.Point(294, 30)
        Me.KTB_Filter_Extension.Name = "KTB_Filter_Extension"
        Me.KTB_Filter_Extension.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Filter_Extension.TabIndex = 8
        '
        'KLB_Filter_Extensions
        '
        Me.KLB_Filter_Extensions.IntegralHeight = False
        Me.KLB_Filter_Extensions.Location = New System.Drawing.Point(294, 54)
        Me.KLB_Filter_Extensions.Name = "KLB_Filter_Extensions"
        Me.KLB_Filter_Extensions.Size = New System.Drawing.Size(102, 82)
        Me.KLB_Filter_Extensions.TabIndex = 9
        '
        'PanelFilters
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KLB_Filters)
        Me.Controls.Add(Me.KL1)
        Me.Controls.Add(Me.KTB_Filter_Name)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KCB_Filter_Method)
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KCB_Filter_Level)
        Me.Controls.Add(Me.KTB_Filter_Extension)
        Me.Controls.Add(Me.KLB_Filter_Extensions)
        Me.Controls.Add(Me.KH_Filters)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PanelFilters"
        Me.Size = New System.Drawing.Size(400, 140)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KH_Filters As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents BSA_FilterAdd As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents BSA_FilterDelete As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents BSA_FilterExtAdd As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents BSA_FilterExtRemove As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents KLB_Filters As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Filter_Name As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Filter_Method As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Filter_Level As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KTB_Filter_Extension As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KLB_Filter_Extensions As ComponentFactory.Krypton.Toolkit.KryptonListBox

End Class
