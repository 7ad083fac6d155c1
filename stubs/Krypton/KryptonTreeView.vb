' Stand-in for the Krypton Toolkit: a tree view whose nodes show their LongText beside their Text.
Namespace ComponentFactory.Krypton.Toolkit

    Public Class KryptonTreeNode
        Inherits TreeNode

        Private _LongText As String = ""

        ''' <summary>Drawn after Text; the node is redrawn when it changes.</summary>
        Public Property LongText As String
            Get
                Return _LongText
            End Get
            Set(value As String)
                _LongText = value
                If TreeView IsNot Nothing AndAlso TreeView.IsHandleCreated Then OnOwnThread(TreeView, AddressOf TreeView.Invalidate)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' KryptonTreeView here derives straight from the Windows Forms TreeView, whereas the Krypton
    ''' Toolkit's KryptonTreeView is a Krypton control that hosts a TreeView inside it, so members
    ''' such as Nodes, DrawMode and OnDrawNode come from TreeView itself here.
    ''' </summary>
    Public Class KryptonTreeView
        Inherits TreeView

        Public Sub New()
            DrawMode = TreeViewDrawMode.OwnerDrawText
        End Sub

        Public Property BackStyle As PaletteBackStyle = PaletteBackStyle.ControlClient
        Public Shadows Property BorderStyle As PaletteBorderStyle = PaletteBorderStyle.InputControlStandalone
        Public Property ItemStyle As ButtonStyle = ButtonStyle.ListItem
        Public ReadOnly Property StateCommon As New PaletteTriple

        Public Shadows Property Enabled As Boolean
            Get
                Return MyBase.Enabled
            End Get
            Set(value As Boolean)
                OnOwnThread(Me, Sub() MyBase.Enabled = value)
            End Set
        End Property

        Public Overrides Sub Refresh()
            OnOwnThread(Me, AddressOf MyBase.Refresh)
        End Sub

        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            MyBase.OnDrawNode(e)
            If e.Bounds.IsEmpty Then Exit Sub
            Dim selected As Boolean = (e.State And TreeNodeStates.Selected) <> 0
            Dim fore As Color = If(selected AndAlso Focused, SystemColors.HighlightText, ForeColor)
            If selected Then
                e.Graphics.FillRectangle(If(Focused, SystemBrushes.Highlight, SystemBrushes.ControlLight), e.Bounds)
            End If
            TextRenderer.DrawText(e.Graphics, e.Node.Text, Font, e.Bounds.Location, fore)
            Dim k = TryCast(e.Node, KryptonTreeNode)
            If k IsNot Nothing AndAlso Not String.IsNullOrEmpty(k.LongText) Then
                Dim x As Integer = e.Bounds.X + TextRenderer.MeasureText(e.Node.Text, Font).Width + 6
                TextRenderer.DrawText(e.Graphics, "(" & k.LongText & ")", Font, New Point(x, e.Bounds.Y), SystemColors.GrayText)
            End If
        End Sub
    End Class

End Namespace
