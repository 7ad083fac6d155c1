' Stand-in for the Krypton Toolkit: a drop-down menu of items that raise Click.
Imports System.Collections.ObjectModel

Namespace ComponentFactory.Krypton.Toolkit

    Public MustInherit Class KryptonContextMenuItemBase
        Inherits Component
        Public Property Visible As Boolean = True
        Friend MustOverride Sub AddTo(items As ToolStripItemCollection)
    End Class

    Public Class KryptonContextMenuItemCollection
        Inherits Collection(Of KryptonContextMenuItemBase)

        Public Sub AddRange(menuItems As KryptonContextMenuItemBase())
            For Each i In menuItems
                Add(i)
            Next
        End Sub
    End Class

    Public Class KryptonContextMenuItem
        Inherits KryptonContextMenuItemBase

        Public Property Text As String = ""
        Public Property Image As Image
        Public Event Click As EventHandler

        Friend Overrides Sub AddTo(items As ToolStripItemCollection)
            If Not Visible Then Exit Sub
            Dim mi As New ToolStripMenuItem(Text, Image)
            AddHandler mi.Click, Sub() RaiseEvent Click(Me, EventArgs.Empty)
            items.Add(mi)
        End Sub
    End Class

    ''' <summary>A group of items inside a menu.</summary>
    Public Class KryptonContextMenuItems
        Inherits KryptonContextMenuItemBase

        Public ReadOnly Property Items As New KryptonContextMenuItemCollection

        Friend Overrides Sub AddTo(stripItems As ToolStripItemCollection)
            If Not Visible Then Exit Sub
            For Each i In Items
                i.AddTo(stripItems)
            Next
        End Sub
    End Class

    Public Class KryptonContextMenu
        Inherits Component

        Public ReadOnly Property Items As New KryptonContextMenuItemCollection
        Private _Strip As ContextMenuStrip

        ''' <summary>Builds the menu from the items as they are now, and shows it.</summary>
        Public Sub Show(control As Control, location As Point)
            ' Unlike the library's Show, which takes the point in screen coordinates and returns
            ' whether the menu opened, this one returns nothing and hands the point to
            ' ContextMenuStrip.Show, which reads it relative to control.
            If _Strip IsNot Nothing Then _Strip.Dispose()
            _Strip = New ContextMenuStrip
            For Each i In Items
                i.AddTo(_Strip.Items)
            Next
            _Strip.Show(control, location)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _Strip IsNot Nothing Then _Strip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
