<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelEntrySetter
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
        Me.KL1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Entry_Method = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Entry_Level = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Entry_Encryption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Entry_Password = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Entry_Comment = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KCK_Entry_EmbedInfos = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.SuspendLayout()
        '
        'KL1
        '
        Me.KL1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL1.Location = New System.Drawing.Point(4, 8)
        Me.KL1.Name = "KL1"
        Me.KL1.Size = New System.Drawing.Size(74, 20)
        Me.KL1.TabIndex = 0
        Me.KL1.Values.Text = "Method"
        '
        'KCB_Entry_Method
        '
        Me.KCB_Entry_Method.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Entry_Method.Items.AddRange(New Object() {"None", "Deflate", "BZip2"})
        Me.KCB_Entry_Method.Location = New System.Drawing.Point(80, 6)
        Me.KCB_Entry_Method.Name = "KCB_Entry_Method"
        Me.KCB_Entry_Method.Size = New System.Drawing.Size(110, 21)
        Me.KCB_Entry_Method.TabIndex = 1
        '
        'KL2
        '
        Me.KL2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL2.Location = New System.Drawing.Point(200, 8)
        Me.KL2.Name = "KL2"
        Me.KL2.Size = New System.Drawing.Size(66, 20)
        Me.KL2.TabIndex = 2
        Me.KL2.Values.Text = "Level"
        '
        'KCB_Entry_Level
        '
        Me.KCB_Entry_Level.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Entry_Level.Items.AddRange(New Object() {"None (0)", "Best Speed (1)", "(2)", "(3)", "(4)", "(5)", "Default (6)", "(7)", "(8)", "Best Compression (9)"})
        Me.KCB_Entry_Level.Location = New System.Drawing.Point(268, 6)
        Me.KCB_Entry_Level.Name = "KCB_Entry_Level"
        Me.KCB_Entry_Level.Size = New System.Drawing.Size(128, 21)
        Me.KCB_Entry_Level.TabIndex = 3
        '
        'KL3
        '
        Me.KL3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL3.Location = New System.Drawing.Point(4, 36)
        Me.KL3.Name = "KL3"
        Me.KL3.Size = New System.Drawing.Size(74, 20)
        Me.KL3.TabIndex = 4
        Me.KL3.Values.Text = "Encryption"
        '
        'KCB_Entry_Encryption
        '
        Me.KCB_Entry_Encryption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Entry_Encryption.Items.AddRange(New Object() {"None", "PKzip", "WinZipAes128", "WinZipAes256"})
        Me.KCB_Entry_Encryption.Location = New System.Drawing.Point(80, 34)
        Me.KCB_Entry_Encryption.Name = "KCB_Entry_Encryption"
        Me.KCB_Entry_Encryption.Size = New System.Drawing.Size(110, 21)
        Me.KCB_Entry_Encryption.TabIndex = 5
        '
        'KL4
        '
        Me.KL4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL4.Location = New System.Drawing.Point(200, 36)
        Me.KL4.Name = "KL4"
        Me.KL4.Size = New System.Drawing.Size(66, 20)
        Me.KL4.TabIndex = 6
        Me.KL4.Values.Text = "Password"
        '
        'KTB_Entry_Password
        '
        Me.KTB_Entry_Password.Location = New System.Drawing.Point(268, 34)
        Me.KTB_Entry_Password.Name = "KTB_Entry_Password"
        Me.KTB_Entry_Password.Size = New System.Drawing.Size(128, 20)
        Me.KTB_Entry_Password.TabIndex = 7
        Me.KTB_Entry_Password.UseSystemPasswordChar = True
        '
        'KL5
        '
        Me.KL5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KL5.Location = New System.Drawing.Point(4, 64)
        Me.KL5.Name = "KL5"
        Me.KL5.Size = New System.Drawing.Size(74, 20)
        Me.KL5.TabIndex = 8
        Me.KL5.Values.Text = "Comment"
        '
        'KTB_Entry_Comment
        '
        Me.KTB_Entry_Comment.Location = New System.Drawing.Point(80, 62)
        Me.KTB_Entry_Comment.Name = "KTB_Entry_Comment"
        Me.KTB_Entry_Comment.Size = New System.Drawing.Size(316, 20)
        Me.KTB_Entry_Comment.TabIndex = 9
        '
        'KCK_Entry_EmbedInfos
        '
        Me.KCK_Entry_EmbedInfos.Location = New System.Drawing.Point(80, 88)
        Me.KCK_Entry_EmbedInfos.Name = "KCK_Entry_EmbedInfos"
        Me.KCK_Entry_EmbedInfos.Size = New System.Drawing.Size(316, 22)
        Me.KCK_Entry_EmbedInfos.TabIndex = 10
        Me.KCK_Entry_EmbedInfos.Text = "Embed the entry settings infos in the comment"
        '
        'PanelEntrySetter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.KL1)
        Me.Controls.Add(Me.KCB_Entry_Method)
        Me.Controls.Add(Me.KL2)
        Me.Controls.Add(Me.KCB_Entry_Level)
        Me.Controls.Add(Me.KL3)
        Me.Controls.Add(Me.KCB_Entry_Encryption)
        Me.Controls.Add(Me.KL4)
        Me.Controls.Add(Me.KTB_Entry_Password)
        Me.Controls.Add(Me.KL5)
        Me.Controls.Add(Me.KTB_Entry_Comment)
        Me.Controls.Add(Me.KCK_Entry_EmbedInfos)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PanelEntrySetter"
        Me.Size = New System.Drawing.Size(400, 140)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KL1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Public WithEvents KCB_Entry_Method As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Public WithEvents KCB_Entry_Level As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Entry_Encryption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Entry_Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Entry_Comment As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KCK_Entry_EmbedInfos As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

End Class
