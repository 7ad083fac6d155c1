' Describes per-entry options and writes them onto a single DotNetZip ZipEntry: compression method
' and level, encryption with its password, and an entry comment. A shared DefaultSettings instance
' exists alongside the per-object Reset, the single-property Reset and CopyFrom. When
' EmbedEntrySettingsInfos is set, ApplyToZipEntry appends the text built by Infos to the entry
' comment.
Imports Ionic.Zip
Imports Ionic.Zlib

Public Class EntrySettings

    Sub New()
        Me.Reset()
    End Sub

    Public Shared DefaultSettings As New EntrySettings

    Public Property Method As CompressionMethod
    Public Property Level As CompressionLevel
    Public Property Encryption As EncryptionAlgorithm
    Public Property Password As String
    Public Property Comment As String
    Public Property EmbedEntrySettingsInfos As Boolean

    Sub Reset()
        Method = CompressionMethod.Deflate
        Level = CompressionLevel.Default
        Encryption = EncryptionAlgorithm.None
        Password = Nothing
        Comment = Nothing
        EmbedEntrySettingsInfos = False
    End Sub

    Sub Reset(ByVal propertyname As String)
        Select Case propertyname
            Case "Method" : Me.Method = CompressionMethod.Deflate
            Case "Level" : Me.Level = CompressionLevel.Default
            ' Clearing encryption also clears the password; there is no separate "Password" case,
            ' so Reset("Password") changes nothing.
            Case "Encryption" : Me.Encryption = EncryptionAlgorithm.None : Me.Password = Nothing
            Case "Comment" : Me.Comment = Nothing
            Case "EmbedEntrySettingsInfos" : Me.EmbedEntrySettingsInfos = False
        End Select
    End Sub

    Sub CopyFrom(ByVal entrysettings As EntrySettings)
        Me.Method = entrysettings.Method
        Me.Level = entrysettings.Level
        Me.Encryption = entrysettings.Encryption
        Me.Password = entrysettings.Password
        Me.Comment = entrysettings.Comment
        Me.EmbedEntrySettingsInfos = entrysettings.EmbedEntrySettingsInfos
    End Sub

    ''' <summary>
    ''' Lists method, level and encryption only, one per line with a trailing line break; the
    ''' password and comment never appear in this text.
    ''' </summary>
    Function Infos() As String
        Dim info As New Text.StringBuilder

        info.AppendLine("(Entry Settings)")
        info.AppendLine(InfosString(Me.Method))
        info.AppendLine(InfosString(Me.Level))
        info.AppendLine(InfosString(Me.Encryption))

        Return info.ToString()
    End Function

    Sub ApplyToZipEntry(ByVal zipentry As ZipEntry)
        zipentry.CompressionMethod = Me.Method
        zipentry.CompressionLevel = Me.Level
        zipentry.Encryption = Me.Encryption
        zipentry.Password = Me.Password
        If EmbedEntrySettingsInfos Then
            ' A Nothing Comment concatenates as empty, so the result then begins with the line
            ' break.
            zipentry.Comment = Me.Comment & vbNewLine & Infos()
        Else
            zipentry.Comment = Me.Comment
        End If
    End Sub

End Class
