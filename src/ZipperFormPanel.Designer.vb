<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZipperFormPanel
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
        Me.ZD = New ZippoLib.ZipperDesigner()
        Me.ZPV = New ZippoLib.ZipperProgressViewer()
        Me.SuspendLayout()
        '
        'ZD
        '
        Me.ZD.AutoSize = True
        Me.ZD.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ZD.Dock = System.Windows.Forms.DockStyle.Top
        Me.ZD.Location = New System.Drawing.Point(0, 0)
        Me.ZD.Margin = New System.Windows.Forms.Padding(0)
        Me.ZD.MaximumSize = New System.Drawing.Size(427, 367)
        Me.ZD.MinimumSize = New System.Drawing.Size(427, 226)
        Me.ZD.Name = "ZD"
        Me.ZD.SettingsEnabled = True
        Me.ZD.SettingsVisible = True
        Me.ZD.Size = New System.Drawing.Size(427, 367)
        Me.ZD.TabIndex = 1
        '
        'ZPV
        '
        Me.ZPV.Location = New System.Drawing.Point(0, 0)
        Me.ZPV.Margin = New System.Windows.Forms.Padding(0)
        Me.ZPV.MaximumSize = New System.Drawing.Size(427, 226)
        Me.ZPV.MinimumSize = New System.Drawing.Size(427, 226)
        Me.ZPV.Name = "ZPV"
        Me.ZPV.Size = New System.Drawing.Size(427, 226)
        Me.ZPV.TabIndex = 0
        Me.ZPV.Visible = False
        Me.ZPV.ZDesigner = Me.ZD
        '
        'ZipperFormPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.ZD)
        Me.Controls.Add(Me.ZPV)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximumSize = New System.Drawing.Size(427, 367)
        Me.MinimumSize = New System.Drawing.Size(427, 226)
        Me.Name = "ZipperFormPanel"
        Me.Size = New System.Drawing.Size(427, 367)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents ZPV As ZipperProgressViewer
    Public WithEvents ZD As ZipperDesigner
End Class
