' Groups the archive-wide compression choices and copies them onto a DotNetZip ZipFile: method,
' level, strategy, alternate text encoding with its usage rule, and Zip64 usage. Reset restores
' the library defaults, and the named Reset restores a single property. CopyFrom duplicates
' another instance field by field. Infos joins a label for each of the six values into one line.
Imports Ionic.Zip
Imports Ionic.Zlib

Public Class Compression

    Sub New()
        Me.Reset()
    End Sub

    ''' <summary>
    ''' Shared, mutable instance; changes made through it are seen by every reader of
    ''' Compression.Defaults.
    ''' </summary>
    Public Shared Property Defaults As New Compression

    Public Property Method As CompressionMethod
    Public Property Level As CompressionLevel
    Public Property Strategy As CompressionStrategy
    Public Property Encoding As Text.Encoding
    Public Property EncodingUsage As ZipOption
    Public Property Zip64Usage As Zip64Option

    Sub Reset()
        Method = CompressionMethod.Deflate
        Level = CompressionLevel.Default
        Strategy = CompressionStrategy.Default
        Encoding = ZipFile.DefaultEncoding
        ' Encoding only takes effect together with EncodingUsage; the reset value here is Never.
        EncodingUsage = ZipOption.Never
        Zip64Usage = Zip64Option.Default
    End Sub

    ''' <summary>
    ''' Names must equal one of the six property names; an unmatched string changes nothing.
    ''' </summary>
    Sub Reset(ByVal propertyname As String)
        Select Case propertyname
            Case "Method" : Me.Method = CompressionMethod.Deflate
            Case "Level" : Me.Level = CompressionLevel.Default
            Case "Strategy" : Me.Strategy = CompressionStrategy.Default
            Case "Encoding" : Me.Encoding = ZipFile.DefaultEncoding
            Case "EncodingUsage" : Me.EncodingUsage = ZipOption.Never
            Case "Zip64Usage" : Me.Zip64Usage = Zip64Option.Default
        End Select
    End Sub

    Sub CopyFrom(ByVal comp As Compression)
        Me.Method = comp.Method
        Me.Level = comp.Level
        Me.Strategy = comp.Strategy
        Me.Encoding = comp.Encoding
        Me.EncodingUsage = comp.EncodingUsage
        Me.Zip64Usage = comp.Zip64Usage
    End Sub

    ''' <summary>
    ''' Overwrites the six matching ZipFile settings; nothing is read back from the zip.
    ''' </summary>
    Sub ApplyToZip(ByVal zip As ZipFile)
        zip.CompressionMethod = Me.Method
        zip.CompressionLevel = Me.Level
        zip.Strategy = Me.Strategy
        zip.AlternateEncoding = Me.Encoding
        zip.AlternateEncodingUsage = Me.EncodingUsage
        zip.UseZip64WhenSaving = Me.Zip64Usage
    End Sub

    Function Infos() As String
        Const info As String = "Compression : {0} - {1} - {2} - {3} - {4} - {5}"
        Return String.Format(info, _
                             InfosString(Me.Method), _
                             InfosString(Me.Level), _
                             InfosString(Me.Strategy), _
                             InfosString(Me.Encoding), _
                             InfosString(Me.EncodingUsage), _
                             InfosString(Me.Zip64Usage))
    End Function

End Class
