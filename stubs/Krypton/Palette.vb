' Stand-in for the Krypton Toolkit: palette settings that ZippoLib's designer files set, kept as
' plain values. Back.Color1 and Border.Color1 are used when the controls paint.
Namespace ComponentFactory.Krypton.Toolkit

    Public Class PaletteBack
        ''' <summary>
        ''' Setting Color1 in this stub only stores the color, whereas Krypton's palette setters
        ''' also ask the owning control to repaint.
        ''' </summary>
        Public Property Color1 As Color = Color.Empty
    End Class

    Public Class PaletteBorder
        Public Property Color1 As Color = Color.Empty
        Public Property DrawBorders As PaletteDrawBorders = PaletteDrawBorders.Inherit
        Public Property Rounding As Integer = -1
    End Class

    Public Class PaletteImageAlign
        Public Property ImageH As PaletteRelativeAlign
        Public Property ImageV As PaletteRelativeAlign
    End Class

    Public Class PaletteTextAlign
        Public Property TextH As PaletteRelativeAlign
        Public Property TextV As PaletteRelativeAlign
    End Class

    Public Class PaletteContent
        Public ReadOnly Property Image As New PaletteImageAlign
        Public ReadOnly Property ShortText As New PaletteTextAlign
        Public ReadOnly Property LongText As New PaletteTextAlign
        Public Property Padding As Padding = New Padding(-1)
    End Class

    Public Class PaletteTriple
        Public ReadOnly Property Back As New PaletteBack
        Public ReadOnly Property Border As New PaletteBorder
        Public ReadOnly Property Content As New PaletteContent
    End Class

    Public Class PaletteHeader
        Inherits PaletteTriple
        Public Property ButtonPadding As Padding = New Padding(-1)
    End Class

    Public Class PaletteHeaderGroup
        Inherits PaletteTriple
        Public ReadOnly Property HeaderPrimary As New PaletteHeader
        Public ReadOnly Property HeaderSecondary As New PaletteHeader
    End Class

End Namespace
