' Stand-in for the Krypton Toolkit: the values a header shows and the buttons that sit in a header.
Imports System.Collections.ObjectModel

Namespace ComponentFactory.Krypton.Toolkit

    ''' <summary>Heading, description and image of a header; Changed tells the header to repaint.</summary>
    Public Class HeaderValues
        Private _Heading As String = ""
        Private _Description As String = ""
        Private _Image As Image
        Public Event Changed As EventHandler

        Public Property Heading As String
            Get
                Return _Heading
            End Get
            Set(value As String)
                _Heading = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Description As String
            Get
                Return _Description
            End Get
            Set(value As String)
                _Description = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _Image
            End Get
            Set(value As Image)
                _Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>A button shown in a header; a click opens its KryptonContextMenu or raises Click.</summary>
    Public MustInherit Class ButtonSpec
        Inherits Component

        Private _Text As String = ""
        Private _Image As Image
        Private _Enabled As ButtonEnabled = ButtonEnabled.True
        Private _Checked As ButtonCheckState = ButtonCheckState.NotCheckButton

        Public Event Click As EventHandler
        ''' <summary>Raised when anything the button shows changes.</summary>
        Public Event Changed As EventHandler

        Public Property ToolTipTitle As String = ""
        Public Property KryptonContextMenu As KryptonContextMenu
        Public Property Edge As PaletteRelativeEdgeAlign = PaletteRelativeEdgeAlign.Inherit
        Public Property Style As PaletteButtonStyle = PaletteButtonStyle.Inherit
        Public Property Orientation As PaletteButtonOrientation = PaletteButtonOrientation.Inherit
        Public Property UniqueName As String = ""

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = value
                OnChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _Image
            End Get
            Set(value As Image)
                _Image = value
                OnChanged()
            End Set
        End Property

        Public Property Enabled As ButtonEnabled
            Get
                Return _Enabled
            End Get
            Set(value As ButtonEnabled)
                _Enabled = value
                OnChanged()
            End Set
        End Property

        Public Property Checked As ButtonCheckState
            Get
                Return _Checked
            End Get
            Set(value As ButtonCheckState)
                _Checked = value
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' What a click does, from the mouse or from code: nothing while disabled; a button with a
        ''' menu opens it under the button; otherwise a check button toggles, then Click is raised.
        ''' </summary>
        Friend Sub DoClick(view As Control)
            If _Enabled = ButtonEnabled.False Then Exit Sub
            If KryptonContextMenu IsNot Nothing Then
                If view IsNot Nothing Then KryptonContextMenu.Show(view, New Point(0, view.Height))
                Exit Sub
            End If
            If _Checked = ButtonCheckState.Checked Then
                Checked = ButtonCheckState.Unchecked
            ElseIf _Checked = ButtonCheckState.Unchecked Then
                Checked = ButtonCheckState.Checked
            End If
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend View As Control

        Public Sub PerformClick()
            DoClick(View)
        End Sub
    End Class

    Public Class ButtonSpecHeaderGroup
        Inherits ButtonSpec
        Public Property HeaderLocation As HeaderLocation = HeaderLocation.Primary
    End Class

    Public Class ButtonSpecAny
        Inherits ButtonSpec
    End Class

    ''' <summary>The buttons of a header; the owner is told when the list changes.</summary>
    Public Class ButtonSpecCollection(Of T As ButtonSpec)
        Inherits Collection(Of T)
        Friend Event ListChanged As EventHandler

        Public Sub AddRange(specs As T())
            For Each spec In specs
                MyBase.Items.Add(spec)
            Next
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
