' Holds four buffer and parallel-compression tuning values for a DotNetZip ZipFile, starting from
' the library defaults plus a fixed parallel threshold and buffer-pair count. Reset fills the
' values, CopyFrom duplicates another instance, ApplyToZip pushes them onto a ZipFile, and Infos
' summarizes them as one line of text.
Imports Ionic.Zip

Public Class Buffering

    Public Shared Defaults As New Buffering

    Sub New()
        Me.Reset()
    End Sub

    Public Property IOBS As Integer
    Public Property ZCBS As Integer
    Public Property PDT As Long
    Public Property PDMBP As Integer

    Sub Reset()
        IOBS = ZipFile.BufferSizeDefault
        ZCBS = Ionic.Zlib.ZlibConstants.WorkingBufferSizeDefault
        ' 2 ^ 19 is a Double (524288) that is converted to Long on assignment.
        PDT = 2 ^ 19 '524288L
        PDMBP = 16
    End Sub

    ''' <summary>
    ''' Only the four exact property names match; any other string leaves all values unchanged.
    ''' </summary>
    Sub Reset(ByVal propertyname As String)
        Select Case propertyname
            Case "IOBS" : Me.IOBS = ZipFile.BufferSizeDefault
            Case "ZCBS" : Me.ZCBS = Ionic.Zlib.ZlibConstants.WorkingBufferSizeDefault
            Case "PDT" : Me.PDT = 2 ^ 19 '524288L
            Case "PDMBP" : Me.PDMBP = 16
        End Select
    End Sub

    Sub CopyFrom(ByVal buff As Buffering)
        Me.IOBS = buff.IOBS
        Me.ZCBS = buff.ZCBS
        Me.PDT = buff.PDT
        Me.PDMBP = buff.PDMBP
    End Sub

    Sub ApplyToZip(ByVal zip As ZipFile)
        zip.BufferSize = Me.IOBS
        zip.CodecBufferSize = Me.ZCBS
        zip.ParallelDeflateThreshold = Me.PDT
        zip.ParallelDeflateMaxBufferPairs = Me.PDMBP
    End Sub

    Function Infos() As String
        Const info As String = "Buffering : IOBS = {0} - ZCBS = {1} - PDT = {2} - PDMBP = {3}"
        Return String.Format(info, _
                             StringFromSize(Me.IOBS, 0), _
                             StringFromSize(Me.ZCBS, 0), _
                             StringFromSize(Me.PDT, 0), _
                             Me.PDMBP)
    End Function

End Class
