' Sets a ZipFile's comment from Text, optionally followed by a line break and a caller-supplied
' summary.
Imports Ionic.Zip

Public Class Comment

    Sub New()
        Me.Reset()
    End Sub

    Public Property EmbedZipInfos As Boolean
    Public Property Text As String

    Sub Reset()
        EmbedZipInfos = False
        Text = Nothing
    End Sub

    Sub CopyFrom(ByVal com As Comment)
        EmbedZipInfos = com.EmbedZipInfos
        Text = com.Text
    End Sub

    Sub ApplyToZip(ByVal zip As ZipFile, ByVal zipinfos As String)
        zip.Comment = Text

        ' A Nothing Text concatenates as empty, so the comment then starts with the line break.
        If EmbedZipInfos Then zip.Comment &= vbNewLine & zipinfos

    End Sub

End Class
