' Keeps an archive size and a split segment size that is clamped to it, and writes the segment
' size to a ZipFile as MaxOutputSegmentSize.
Imports Ionic.Zip

Public Class Splitting

    Sub New()
        Me.Reset()
    End Sub

    Private _Size As Long
    Property Size As Long
        Get
            Return _Size
        End Get
        Set(ByVal value As Long)
            ' Setting Size also resets SplitSize to it, so set Size before SplitSize.
            _Size = value
            _SplitSize = _Size
        End Set
    End Property

    Private _SplitSize As Long
    Property SplitSize As Long
        Get
            Return _SplitSize
        End Get
        Set(ByVal value As Long)
            _SplitSize = value
            ' Out-of-range values fall back to Size: with Size 10485760, both 2000000000 and 1000
            ' become 10485760, while 1048576 is kept.
            If _SplitSize > _Size Then
                _SplitSize = _Size
            ElseIf _SplitSize < 65536 '64KB minimum split size
                _SplitSize = _Size
            End If
        End Set
    End Property

    Sub Reset()
        _SplitSize = _Size
    End Sub

    Sub CopyFrom(ByVal spl As Splitting)
        _Size = spl.Size
        _SplitSize = spl.SplitSize
    End Sub

    Sub ApplyToZip(ByVal zip As ZipFile)
        zip.MaxOutputSegmentSize = _SplitSize
    End Sub

    Function Infos() As String
        Return String.Format("Splitting : Size = {0} Split Size = {1}", Utilities.StringFromSize(Me.Size), Utilities.StringFromSize(Me.SplitSize))
    End Function

End Class
