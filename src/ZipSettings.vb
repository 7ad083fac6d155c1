' Aggregates one instance each of the compression, buffering, protection, splitting,
' self-extractor and comment settings, and forwards Reset, CopyFrom and ApplyToZip to them.
' CopyFrom copies values into the existing member objects rather than sharing the source's
' instances. MakeEntrySettings seeds per-entry settings from the archive-wide compression and
' protection values.
Imports System.Text

Public Class ZipSettings

    Shared Property Defaults As New ZipSettings
    Public Property Compression As New Compression
    Public Property Buffering As New Buffering
    Public Property Protection As New Protection
    Public Property Splitting As New Splitting
    Public Property SfxOptions As New SfxOptions
    Public Property Comment As New Comment

    Sub Reset()
        Me.Compression.Reset()
        Me.Buffering.Reset()
        Me.Protection.Reset()
        Me.Splitting.Reset()
        Me.SfxOptions.Reset()
        Me.Comment.Reset()
    End Sub

    Sub Reset(ByVal propname As String)
        Select Case propname
            ' Only the six group names match; any other string resets nothing.
            Case "Compression" : Me.Compression.Reset()
            Case "Buffering" : Me.Buffering.Reset()
            Case "Protection" : Me.Protection.Reset()
            Case "Splitting" : Me.Splitting.Reset()
            Case "SfxOptions" : Me.SfxOptions.Reset()
            Case "Comment" : Me.Comment.Reset()
        End Select
    End Sub

    Sub CopyFrom(ByVal zipsets As ZipSettings)
        Me.Compression.CopyFrom(zipsets.Compression)
        Me.Buffering.CopyFrom(zipsets.Buffering)
        Me.Protection.CopyFrom(zipsets.Protection)
        Me.Splitting.CopyFrom(zipsets.Splitting)
        Me.SfxOptions.CopyFrom(zipsets.SfxOptions)
        Me.Comment.CopyFrom(zipsets.Comment)
    End Sub

    ''' <summary>
    ''' Writes only compression, buffering, protection and comment; Splitting and SfxOptions are not
    ''' applied by this method. The comment goes last and embeds Infos() built from the current
    ''' values.
    ''' </summary>
    Sub ApplyToZip(ByVal zipfile As Ionic.Zip.ZipFile)
        Me.Compression.ApplyToZip(zipfile)
        Me.Buffering.ApplyToZip(zipfile)
        Me.Protection.ApplyToZip(zipfile)
        Me.Comment.ApplyToZip(zipfile, Infos())
    End Sub

    Function MakeEntrySettings() As EntrySettings
        ' The returned EntrySettings keeps its default Nothing comment and disabled info
        ' embedding.
        Dim es As New EntrySettings
        es.Method = Me.Compression.Method
        es.Level = Me.Compression.Level
        es.Encryption = Me.Protection.Encryption
        es.Password = Me.Protection.Password
        Return es
    End Function

    Function Infos() As String
        Dim info As New StringBuilder
        info.AppendLine(Me.Compression.Infos)
        info.AppendLine(Me.Buffering.Infos)
        info.AppendLine(Me.Protection.Infos)
        Return info.ToString
    End Function

End Class
