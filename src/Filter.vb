' Overrides an entry's compression method and level when its file extension is in the filter's
' list. The shared DefaultFilter stores already-compressed formats without compression.
Imports Ionic.Zip
Imports System.IO
Imports Ionic.Zlib


Public Class Filter

    Shared ReadOnly Property DefaultFilter As Filter
    Shared Sub New()
        Dim alreadycompressed As New Filter
        alreadycompressed.Name = "Already Compressed"
        alreadycompressed.Method = CompressionMethod.None
        alreadycompressed.Level = CompressionLevel.None
        _DefaultFilter = alreadycompressed
        With _DefaultFilter.FilteredExtensions
            .AddRange({".zip", ".chm", ".exe"})
            ' Adds .z01 to .z99: D2 pads to two digits, so x = 7 gives ".z07", for 102 extensions
            ' in all.
            For x As Integer = 1 To 99
                _DefaultFilter.FilteredExtensions.Add(String.Format(".z{0:D2}", x))
            Next
        End With
    End Sub

    Sub New()
        Me.Name = "Filter"
        Me.FilteredExtensions = New List(Of String)
        Me.Method = CompressionMethod.None
        Me.Level = CompressionLevel.None
    End Sub

    Public Property Name As String
    Public Property FilteredExtensions As List(Of String)
    Public Property Method As CompressionMethod
    Public Property Level As CompressionLevel

    Sub ApplyToZipEntry(ByVal ze As ZipEntry)
        ' GetExtension keeps the dot and Contains compares exactly, so "A.ZIP" gives ".ZIP", which
        ' does not match ".zip"; unmatched entries are left unchanged.
        If Me.FilteredExtensions.Contains(Path.GetExtension(ze.FileName)) Then
            ze.CompressionMethod = Me._Method
            ze.CompressionLevel = Me._Level
        End If
    End Sub

End Class
