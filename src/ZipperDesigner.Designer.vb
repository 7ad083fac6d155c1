<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZipperDesigner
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
        Me.Setter = New ZippoLib.ZipperSetter()
        Me.Designer = New ZippoLib.PanelZipDesigner()
        Me.SuspendLayout()
        '
        'Setter
        '
        Me.Setter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Setter.Designer = Nothing
        Me.Setter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Setter.Location = New System.Drawing.Point(0, 200)
        Me.Setter.Margin = New System.Windows.Forms.Padding(0)
        Me.Setter.MaximumSize = New System.Drawing.Size(427, 167)
        Me.Setter.MinimumSize = New System.Drawing.Size(427, 26)
        Me.Setter.Name = "Setter"
        Me.Setter.Size = New System.Drawing.Size(427, 167)
        Me.Setter.TabIndex = 1
        '
        'Designer
        '
        Me.Designer.Dock = System.Windows.Forms.DockStyle.Top
        Me.Designer.Location = New System.Drawing.Point(0, 0)
        Me.Designer.Margin = New System.Windows.Forms.Padding(0)
        Me.Designer.Name = "Designer"
        Me.Designer.Size = New System.Drawing.Size(427, 200)
        Me.Designer.TabIndex = 0
        '
        'ZipperDesigner
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.Setter)
        Me.Controls.Add(Me.Designer)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(427, 367)
        Me.MinimumSize = New System.Drawing.Size(427, 226)
        Me.Name = "ZipperDesigner"
        Me.Size = New System.Drawing.Size(427, 367)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Designer As PanelZipDesigner
    Public WithEvents Setter As ZipperSetter
End Class
