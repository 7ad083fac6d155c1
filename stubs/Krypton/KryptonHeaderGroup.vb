' Stand-in for the Krypton Toolkit: a primary and a secondary header around a panel that holds the
' child controls, and a plain group around its panel.
Namespace ComponentFactory.Krypton.Toolkit

    Public Class KryptonGroupPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonGroup
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Panel = New KryptonGroupPanel With {.Dock = DockStyle.Fill}
            Controls.Add(Panel)
        End Sub

        Public ReadOnly Property Panel As KryptonGroupPanel
        Public ReadOnly Property StateCommon As New PaletteTriple

        ''' <summary>A size set while the layout was suspended is laid out here.</summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            PerformLayout()
        End Sub

        Public Property GroupBorderStyle As PaletteBorderStyle = PaletteBorderStyle.ControlClient

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer has set the palette by now: the panel takes its back colour.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Not StateCommon.Back.Color1.IsEmpty Then Panel.BackColor = StateCommon.Back.Color1
        End Sub
    End Class

    Public Class KryptonHeaderGroup
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _Primary As New KryptonHeader With {.Dock = DockStyle.Top}
        Private ReadOnly _Secondary As New KryptonHeader With {.Dock = DockStyle.Bottom}
        Private _HeaderPositionSecondary As VisualOrientation = VisualOrientation.Bottom
        Private _HeaderVisibleSecondary As Boolean = True

        Public Sub New()
            Panel = New KryptonGroupPanel With {.Dock = DockStyle.Fill}
            ' Docking runs from the last control added: the primary header takes the top first.
            Controls.Add(Panel)
            Controls.Add(_Secondary)
            Controls.Add(_Primary)
            _Primary.Values = ValuesPrimary
            _Secondary.Values = ValuesSecondary
            AddHandler ButtonSpecs.ListChanged, AddressOf ButtonsChanged
            Size = New Size(200, 150)
        End Sub

        Public ReadOnly Property Panel As KryptonGroupPanel
        Public ReadOnly Property ButtonSpecs As New ButtonSpecCollection(Of ButtonSpecHeaderGroup)
        Public ReadOnly Property ValuesPrimary As New HeaderValues
        Public ReadOnly Property ValuesSecondary As New HeaderValues
        Public ReadOnly Property StateCommon As New PaletteHeaderGroup
        Public Property HeaderStylePrimary As HeaderStyle = HeaderStyle.Primary
        Public Property HeaderStyleSecondary As HeaderStyle = HeaderStyle.Secondary

        ''' <summary>A size set while the layout was suspended is laid out here.</summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            PerformLayout()
        End Sub

        Public Property AllowButtonSpecToolTips As Boolean
            Get
                Return _Primary.Tips.Active
            End Get
            Set(value As Boolean)
                _Primary.Tips.Active = value
                _Secondary.Tips.Active = value
            End Set
        End Property

        Public Property HeaderPositionSecondary As VisualOrientation
            Get
                Return _HeaderPositionSecondary
            End Get
            Set(value As VisualOrientation)
                _HeaderPositionSecondary = value
                Select Case value
                    Case VisualOrientation.Top : _Secondary.Dock = DockStyle.Top
                    Case VisualOrientation.Bottom : _Secondary.Dock = DockStyle.Bottom
                    Case VisualOrientation.Left : _Secondary.Dock = DockStyle.Left
                    Case VisualOrientation.Right : _Secondary.Dock = DockStyle.Right
                End Select
                _Secondary.Vertical = value = VisualOrientation.Left OrElse value = VisualOrientation.Right
                _Secondary.Size = New Size(26, 26)
            End Set
        End Property

        Public Property HeaderVisibleSecondary As Boolean
            Get
                Return _HeaderVisibleSecondary
            End Get
            Set(value As Boolean)
                _HeaderVisibleSecondary = value
                _Secondary.Visible = value
            End Set
        End Property

        Private Sub ButtonsChanged(sender As Object, e As EventArgs)
            _Primary.SetButtons(ButtonSpecs.Where(Function(b) b.HeaderLocation = HeaderLocation.Primary))
            _Secondary.SetButtons(ButtonSpecs.Where(Function(b) b.HeaderLocation = HeaderLocation.Secondary))
        End Sub

        ''' <summary>
        ''' The headers, and the extent of the panel's children that are not docked: a group with
        ''' docked content shrinks to its headers when its owner sizes itself to its content.
        ''' </summary>
        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim w As Integer = 0, h As Integer = 0
            For Each c As Control In Panel.Controls
                If c.Visible AndAlso c.Dock = DockStyle.None Then
                    w = Math.Max(w, c.Right)
                    h = Math.Max(h, c.Bottom)
                End If
            Next
            For Each hd In {_Primary, _Secondary}
                If Not hd.Visible Then Continue For
                If hd.Vertical Then w += hd.Width Else h += hd.Height
            Next
            Return New Size(Math.Max(w, Width), h)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer has set the palette and the buttons by now.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ButtonsChanged(Nothing, Nothing)
            If Not StateCommon.HeaderPrimary.Back.Color1.IsEmpty Then _Primary.StateCommon.Back.Color1 = StateCommon.HeaderPrimary.Back.Color1
            If Not StateCommon.HeaderSecondary.Back.Color1.IsEmpty Then _Secondary.StateCommon.Back.Color1 = StateCommon.HeaderSecondary.Back.Color1
        End Sub
    End Class

End Namespace
