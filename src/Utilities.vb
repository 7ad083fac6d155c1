' Formats numbers and library enumeration values as short display strings, maps zip kinds to
' images, image keys and file extensions, and builds paths under the user temp folder. The
' functions are independent and keep no state. DefaultSfxIcon and ZipNodeTempFolder are the only
' ones that write to disk. Methods and ToIndex must list the compression methods in the same
' order, so that an index read from a list maps back to the same method.
Imports System.Drawing

Imports Ionic.Zip
Imports Ionic.Zlib

Public Module Utilities

#Region " String Convert "

    ''' <summary>
    ''' Picks the largest binary unit the size reaches and divides by it, always printing three
    ''' decimals. For example, 1536 is at least 2^10 but below 2^20, so it becomes 1.5 and prints as
    ''' "1.500 K", while 512 prints as "512.000". The cases test the largest unit first; otherwise
    ''' every size of 1024 or more would stop at K.
    ''' </summary>
    Public Function StringFromSize(ByVal size As Long) As String

        Dim result As String = ""

        Select Case size
            Case Is >= 2 ^ 30   '1 Go
                result = String.Format("{0:F3} G", Math.Round(size / (2 ^ 30), 3))
            Case Is >= 2 ^ 20   '1 Mo
                result = String.Format("{0:F3} M", Math.Round(size / (2 ^ 20), 3))
            Case Is >= 2 ^ 10   '1 Ko
                result = String.Format("{0:F3} K", Math.Round(size / (2 ^ 10), 3))
            Case Else
                result = String.Format("{0:F3}", size)
        End Select

        Return result

    End Function
    ''' <summary>
    ''' Uses the same scale as the Long overload, so a fractional size such as 1023.5 stays unscaled
    ''' and prints as "1023.500".
    ''' </summary>
    Public Function StringFromSize(ByVal size As Double) As String

        Dim result As String = ""

        Select Case size
            Case Is >= 2 ^ 30   '1 Go
                result = String.Format("{0:F3} G", Math.Round(size / (2 ^ 30), 3))
            Case Is >= 2 ^ 20   '1 Mo
                result = String.Format("{0:F3} M", Math.Round(size / (2 ^ 20), 3))
            Case Is >= 2 ^ 10   '1 Ko
                result = String.Format("{0:F3} K", Math.Round(size / (2 ^ 10), 3))
            Case Else
                result = String.Format("{0:F3}", size)
        End Select

        Return result

    End Function
    ''' <summary>
    ''' Rounds the scaled value to precision digits and prints it with the default format, so
    ''' trailing zeros are dropped. For example, 1536 with precision 1 gives "1.5 K". Sizes below
    ''' 1024 are printed as given, not rounded.
    ''' </summary>
    Public Function StringFromSize(ByVal size As Double, ByVal precision As Integer) As String

        Dim result As String = ""

        Select Case size
            Case Is >= 2 ^ 30   '1 Go
                result = String.Format("{0} G", Math.Round(size / (2 ^ 30), precision))
            Case Is >= 2 ^ 20   '1 Mo
                result = String.Format("{0} M", Math.Round(size / (2 ^ 20), precision))
            Case Is >= 2 ^ 10   '1 Ko
                result = String.Format("{0} K", Math.Round(size / (2 ^ 10), precision))
            Case Else
                result = String.Format("{0}", size)
        End Select

        Return result

    End Function

#End Region

#Region " Enumerations Convert "

    ''' <summary>
    ''' Returns Nothing for any zip kind other than the three handled here.
    ''' </summary>
    Public Function ZipImage(ByVal ziptype As ZipType) As Image

        Dim img As Image = Nothing

        If ziptype = ZipType.SimpleZip Then
            img = My.Resources.Img_SimpleZip
        ElseIf ziptype = ZipType.SplitZip Then
            img = My.Resources.Img_SplitZip
        ElseIf ziptype = ZipType.SfxZip Then
            img = My.Resources.Img_SfxZip
        End If

        Return img

    End Function
    ''' <summary>
    ''' Gives a lowercase key for each of the three zip kinds and an empty string for any other
    ''' value.
    ''' </summary>
    Public Function ImageKey(ByVal ziptype As ZipType) As String

        Select Case ziptype
            Case ZipType.SimpleZip
                Return "simplezip"
            Case ZipType.SplitZip
                Return "splitzip"
            Case ZipType.SfxZip
                Return "sfxzip"
            Case Else
                Return ""
        End Select

    End Function
    ''' <summary>
    ''' Only the self-extracting kind gets ".exe"; split and simple zips, and any other value, get
    ''' ".zip".
    ''' </summary>
    Public Function Extension(ByVal ziptype As ZipType) As String

        If ziptype = ZipType.SfxZip Then
            Return ".exe"
        Else
            Return ".zip"
        End If

    End Function

    ''' <summary>
    ''' A method outside the three listed leaves the name blank, giving just "Method = ".
    ''' </summary>
    Public Function InfosString(ByVal method As Ionic.Zip.CompressionMethod) As String

        Dim compoption As String = ""

        Select Case method
            Case CompressionMethod.None
                compoption = "None"
            Case CompressionMethod.Deflate
                compoption = "Deflate"
            Case CompressionMethod.BZip2
                compoption = "BZip2"
        End Select

        Return "Method = " + compoption

    End Function
    ''' <summary>
    ''' The methods in the order of ToIndex: a method list's index gives its method.
    ''' </summary>
    Friend ReadOnly Methods As Ionic.Zip.CompressionMethod() = {CompressionMethod.None, CompressionMethod.Deflate, CompressionMethod.BZip2}
    ''' <summary>
    ''' Inverse of Methods: Methods(ToIndex(m)) gives back m for None, Deflate and BZip2. Any other
    ''' method gives -1, so callers must check for it before indexing.
    ''' </summary>
    Public Function ToIndex(ByVal method As Ionic.Zip.CompressionMethod) As Integer

        Select Case method
            Case CompressionMethod.None
                Return 0
            Case CompressionMethod.Deflate
                Return 1
            Case CompressionMethod.BZip2
                Return 2
            Case Else
                Return -1
        End Select

    End Function
    ''' <summary>
    ''' The four named levels show their numeric value in brackets. Any other level prints only its
    ''' number, so a level whose value is 3 gives "Level = (3)".
    ''' </summary>
    Public Function InfosString(ByVal level As CompressionLevel) As String

        Dim compoption As String = ""

        Select Case level
            Case CompressionLevel.None
                compoption = "None (0)"
            Case CompressionLevel.BestSpeed
                compoption = "Best Speed (1)"
            Case CompressionLevel.Default
                compoption = "Default (6)"
            Case CompressionLevel.BestCompression
                compoption = "Best Compression (9)"
            Case Else
                compoption = "(" + CType(level, Integer).ToString + ")"
        End Select

        Return "Level = " + compoption

    End Function
    Public Function InfosString(ByVal strategy As CompressionStrategy) As String

        Dim compoption As String = ""

        Select Case strategy
            Case CompressionStrategy.Default
                compoption = "Default"
            Case CompressionStrategy.Filtered
                compoption = "Filtered"
            Case CompressionStrategy.HuffmanOnly
                compoption = "Huffman"
        End Select

        Return "Strategy = " + compoption

    End Function
    ''' <summary>
    ''' Uses the encoding's BodyName, so UTF-8 shows as "Encoding = utf-8".
    ''' </summary>
    Public Function InfosString(ByVal encod As System.Text.Encoding) As String

        Return "Encoding = " + encod.BodyName

    End Function
    Public Function InfosString(ByVal encodusage As Ionic.Zip.ZipOption) As String

        Dim compoption As String = ""

        Select Case encodusage
            Case ZipOption.Never
                compoption = "Never"
            Case ZipOption.AsNecessary
                compoption = "As Necessary"
            Case ZipOption.Always
                compoption = "Always"
        End Select

        Return "Encoding Usage = " + compoption

    End Function
    Public Function InfosString(ByVal zip64usage As Ionic.Zip.Zip64Option) As String

        Dim compoption As String = ""

        Select Case zip64usage
            Case Zip64Option.Never
                compoption = "Never"
            Case Zip64Option.AsNecessary
                compoption = "As Necessary"
            Case Zip64Option.Always
                compoption = "Always"
        End Select

        Return "Zip64 Usage = " + compoption

    End Function

    ''' <summary>
    ''' Unlike the other InfosString overloads, the result has no "name = " prefix, only the
    ''' algorithm name. An unlisted algorithm gives an empty string.
    ''' </summary>
    Public Function InfosString(ByVal algo As Ionic.Zip.EncryptionAlgorithm) As String

        Dim compoption As String = ""

        Select Case algo
            Case Ionic.Zip.EncryptionAlgorithm.None
                compoption = "None"
            Case Ionic.Zip.EncryptionAlgorithm.PkzipWeak
                compoption = "PKzip"
            Case Ionic.Zip.EncryptionAlgorithm.WinZipAes128
                compoption = "WinZipAes128"
            Case Ionic.Zip.EncryptionAlgorithm.WinZipAes256
                compoption = "WinZipAes256"
        End Select

        Return compoption

    End Function

    ''' <summary>
    ''' Writes the embedded icon to a fixed file in the temp folder the first time and returns that
    ''' path. Later calls find the file and return the path without rewriting it, so whatever file
    ''' is already at that path is reused as it is.
    ''' </summary>
    Public Function DefaultSfxIcon() As String

        Dim path As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "Icon_Sfx.ico")

        If Not IO.File.Exists(path) Then

            Using fs As New IO.FileStream(path, IO.FileMode.Create)
                Call My.Resources.Icon_Sfx.Save(fs)
            End Using

        End If

        Return path

    End Function

#End Region

#Region " Temp Location "

    ''' <summary>
    ''' Packs hours, minutes, seconds and four-digit milliseconds with no separators, so
    ''' 14:05:09.042 gives "1405090042". Days are ignored.
    ''' </summary>
    Public Function UniqueString(ByVal ts As TimeSpan) As String

        Return String.Format("{0:D2}{1:D2}{2:D2}{3:D4}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)

    End Function

    ''' <summary>
    ''' Shows only the Hours component, so a span of 1 day 2 hours prints "02:00:00".
    ''' </summary>
    Public Function ValueString(ByVal ts As TimeSpan) As String

        Return String.Format("{0:D2}:{1:D2}:{2:D2}", ts.Hours, ts.Minutes, ts.Seconds)

    End Function

    ''' <summary>
    ''' Names the folder after the current time of day to the millisecond. CreateDirectory does
    ''' nothing if the folder already exists, so two calls in the same millisecond return the same
    ''' folder.
    ''' </summary>
    Public Function ZipNodeTempFolder() As String

        Dim path As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, UniqueString(Date.Now.TimeOfDay))
        IO.Directory.CreateDirectory(path)

        Return path

    End Function

#End Region

End Module
