' Stand-in for the Krypton Toolkit: a header strip that draws its image, heading and description
' and holds its ButtonSpecs as buttons. KryptonHeaderGroup builds its headers from it.
Namespace ComponentFactory.Krypton.Toolkit

    Public Class KryptonHeader
        Inherits Control

        Private ReadOnly _Views As New List(Of ButtonSpecView)
        Private _Values As HeaderValues
        Private _Vertical As Boolean
        Friend ReadOnly Tips As New ToolTip

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            Values = New HeaderValues
            AddHandler ButtonSpecs.ListChanged, Sub() SetButtons(ButtonSpecs)
            Size = New Size(200, 26)
        End Sub

        Public ReadOnly Property ButtonSpecs As New ButtonSpecCollection(Of ButtonSpecAny)
        Public ReadOnly Property StateCommon As New PaletteTriple
        ''' <summary>
        ''' Stored but never read in this stub, so every style paints alike; the library gives each
        ''' header style its own colors and fonts.
        ''' </summary>
        Public Property HeaderStyle As HeaderStyle = HeaderStyle.Primary

        ''' <summary>A size set while the layout was suspended is laid out here.</summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            PerformLayout()
        End Sub

        Public Property Values As HeaderValues
            Get
                Return _Values
            End Get
            Friend Set(value As HeaderValues)
                If _Values IsNot Nothing Then RemoveHandler _Values.Changed, AddressOf ValuesChanged
                _Values = value
                AddHandler _Values.Changed, AddressOf ValuesChanged
                Invalidate()
            End Set
        End Property

        ''' <summary>A header on the left or right of a header group runs top to bottom.</summary>
        Friend Property Vertical As Boolean
            Get
                Return _Vertical
            End Get
            Set(value As Boolean)
                _Vertical = value
                PerformLayout()
            End Set
        End Property

        Private Sub ValuesChanged(sender As Object, e As EventArgs)
            OnOwnThread(Me, AddressOf Invalidate)
        End Sub

        Friend Sub SetButtons(specs As IEnumerable(Of ButtonSpec))
            SuspendLayout()
            Dim old As ButtonSpecView() = _Views.ToArray
            _Views.Clear()
            For Each v In old
                Controls.Remove(v)
                v.Dispose()
            Next
            For Each spec In specs
                Dim v As New ButtonSpecView(spec, Me)
                _Views.Add(v)
                Controls.Add(v)
            Next
            ResumeLayout(True)
        End Sub

        Private Function IsFar(v As ButtonSpecView) As Boolean
            Return v.Spec.Edge <> PaletteRelativeEdgeAlign.Near
        End Function

        ''' <summary>Start of the free space between the near and the far buttons.</summary>
        Private _ContentStart As Integer
        Private _ContentEnd As Integer

        ''' <summary>
        ''' Both groups run, along the strip, in the reverse order of the collection: the near
        ''' buttons from the start of the strip, the far buttons up to its end.
        ''' </summary>
        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim length As Integer = If(_Vertical, Height, Width)
            Dim thick As Integer = If(_Vertical, Width, Height)
            Dim pos As Integer = 2
            For i As Integer = _Views.Count - 1 To 0 Step -1
                Dim v = _Views(i)
                If IsFar(v) Then Continue For
                pos += Place(v, pos, thick)
            Next
            _ContentStart = pos
            pos = length - 2
            For i As Integer = 0 To _Views.Count - 1
                Dim v = _Views(i)
                If Not IsFar(v) Then Continue For
                pos -= v.Extent(_Vertical, thick)
                Place(v, pos, thick)
            Next
            _ContentEnd = pos
            Invalidate()
        End Sub

        Private Function Place(v As ButtonSpecView, pos As Integer, thick As Integer) As Integer
            Dim ext As Integer = v.Extent(_Vertical, thick)
            Dim side As Integer = Math.Max(thick - 4, 16)
            If _Vertical Then
                v.SetBounds((thick - side) \ 2, pos, side, ext)
            Else
                v.SetBounds(pos, (thick - side) \ 2, ext, side)
            End If
            Return ext
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' Only Color1 of the back and the border is read, as a flat fill and a one-pixel line;
            ' the library also blends in Color2 according to the palette's gradient style.
            Dim back As Color = If(StateCommon.Back.Color1.IsEmpty, SystemColors.GradientInactiveCaption, StateCommon.Back.Color1)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
            Dim borderColor As Color = If(StateCommon.Border.Color1.IsEmpty, SystemColors.ActiveCaption, StateCommon.Border.Color1)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, borderColor, ButtonBorderStyle.Solid)
            ' A vertical header draws no image, heading or description in this stub, whereas the
            ' library draws them turned to run along the strip.
            If _Vertical Then Exit Sub
            Dim x As Integer = _ContentStart + 2
            If _Values.Image IsNot Nothing Then
                e.Graphics.DrawImage(_Values.Image, x, (Height - 16) \ 2, 16, 16)
                x += 20
            End If
            Dim fore As Color = If(Enabled, SystemColors.ControlText, SystemColors.GrayText)
            Dim area As New Rectangle(x, 0, Math.Max(_ContentEnd - x, 0), Height)
            Using bold As New Font(Font, FontStyle.Bold)
                Dim heading As String = If(_Values.Heading, "")
                TextRenderer.DrawText(e.Graphics, heading, bold, area, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Dim w As Integer = If(heading.Trim.Length = 0, 0, TextRenderer.MeasureText(heading, bold).Width + 4)
                area = New Rectangle(area.X + w, 0, Math.Max(area.Width - w, 0), Height)
            End Using
            TextRenderer.DrawText(e.Graphics, If(_Values.Description, ""), Font, area, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Tips.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The on-screen button of a ButtonSpec.</summary>
    Friend Class ButtonSpecView
        Inherits Control

        Friend ReadOnly Spec As ButtonSpec
        Private ReadOnly _Header As KryptonHeader
        Private _Hot As Boolean

        Sub New(spec As ButtonSpec, header As KryptonHeader)
            Me.Spec = spec
            _Header = header
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            spec.View = Me
            AddHandler spec.Changed, AddressOf SpecChanged
            SpecChanged(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' What the button shows: its Text or, with none, its ToolTipTitle in a small font, over its
        ''' image, so that a button whose image is a blank placeholder can still be told apart. A
        ''' button in a vertical header shows the first letter of the title alone.
        ''' </summary>
        Private Function Caption() As String
            ' In the library a button without Text shows only its image, and its ToolTipTitle
            ' appears only in the tooltip; this stub draws the title as the caption instead.
            If Not String.IsNullOrEmpty(Spec.Text) Then Return Spec.Text
            Dim t As String = If(Spec.ToolTipTitle, "")
            If _Header.Vertical AndAlso t.Length > 1 Then t = t.Substring(0, 1)
            Return t
        End Function

        Private ReadOnly Property FromTitle As Boolean
            Get
                Return String.IsNullOrEmpty(Spec.Text)
            End Get
        End Property

        Private ReadOnly Property CaptionFont As Font
            Get
                If _SmallFont Is Nothing Then _SmallFont = New Font(_Header.Font.FontFamily, 6.5F)
                Return If(FromTitle, _SmallFont, _Header.Font)
            End Get
        End Property
        Private _SmallFont As Font

        Friend Function Extent(vertical As Boolean, thick As Integer) As Integer
            If vertical Then Return 20
            Dim w As Integer = 0
            If FromTitle Then
                ' The title is wrapped, a word a line.
                For Each word In Caption.Split(" "c)
                    w = Math.Max(w, TextRenderer.MeasureText(word, CaptionFont).Width)
                Next
            Else
                If Caption.Length > 0 Then w = TextRenderer.MeasureText(Caption, CaptionFont).Width
                If Spec.Image IsNot Nothing Then w += 18
            End If
            Return Math.Max(w + 4, 20)
        End Function

        Private Sub SpecChanged(sender As Object, e As EventArgs)
            If InvokeRequired Then
                BeginInvoke(New EventHandler(AddressOf SpecChanged), sender, e)
                Exit Sub
            End If
            If IsDisposed Then Exit Sub
            MyBase.Enabled = Spec.Enabled <> ButtonEnabled.False
            ' The tooltip is always set here, with the title alone; the library shows button
            ' tooltips, title and body, only when the owning control's AllowButtonSpecToolTips is
            ' true.
            _Header.Tips.SetToolTip(Me, If(Spec.ToolTipTitle, ""))
            If sender IsNot Nothing Then _Header.PerformLayout()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _Hot = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _Hot = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Left AndAlso ClientRectangle.Contains(e.Location) Then Spec.DoClick(Me)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            If Spec.Checked = ButtonCheckState.Checked Then
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, r)
            ElseIf _Hot AndAlso Enabled Then
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, r)
            End If
            If Spec.Checked = ButtonCheckState.Checked OrElse (_Hot AndAlso Enabled) Then e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, r)
            Dim x As Integer = 2
            If Spec.Image IsNot Nothing Then
                Dim ix As Integer = If(FromTitle, (Width - 16) \ 2, x)
                If Enabled Then
                    e.Graphics.DrawImage(Spec.Image, ix, (Height - 16) \ 2, 16, 16)
                Else
                    ControlPaint.DrawImageDisabled(e.Graphics, Spec.Image, ix, (Height - 16) \ 2, Color.Transparent)
                End If
                If Not FromTitle Then x += 18
            End If
            Dim fore As Color = If(Enabled, SystemColors.ControlText, SystemColors.GrayText)
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or If(FromTitle, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak, TextFormatFlags.Left)
            TextRenderer.DrawText(e.Graphics, Caption, CaptionFont, New Rectangle(x, 0, Width - x, Height), fore, flags)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            RemoveHandler Spec.Changed, AddressOf SpecChanged
            If Spec.View Is Me Then Spec.View = Nothing
            If _SmallFont IsNot Nothing Then _SmallFont.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
