Imports System.Globalization
Imports System.Threading
Imports Ionic.Zip

''' <summary>
''' Utilities, Filter and Splitting rules.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub StringFromSizeChangesUnitAtEachPowerOf1024()
        Dim culture = Thread.CurrentThread.CurrentCulture
        ' StringFromSize follows the current culture, so the invariant culture is set to fix "."
        ' as the decimal separator. The Finally block restores the caller's culture even when an
        ' assertion throws.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            ' Below 1024 no unit is added. Each further power of 1024 moves up one unit, from 1024
            ' to K, 1048576 to M and 1073741824 to G, with three decimals by default.
            Assert.Equal({"1023.000", "1.000 K", "1.000 M", "1.000 G"}, {StringFromSize(1023L), StringFromSize(1024L), StringFromSize(1048576L), StringFromSize(1073741824L)})
            ' The second argument sets the number of decimals; 1536 / 1024 = 1.5 gives "1.5 K".
            Assert.Equal({"1.5 K", "512"}, {StringFromSize(1536.0, 1), StringFromSize(512.0, 2)})
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ToIndexAndExtensionMapEveryValue()
        ' Every CompressionMethod value gets an index, and a value outside the known ones gives
        ' -1.
        Assert.Equal({0, 1, 2, -1}, {ToIndex(CompressionMethod.None), ToIndex(CompressionMethod.Deflate), ToIndex(CType(12, CompressionMethod)), ToIndex(CType(99, CompressionMethod))})
        Assert.Equal({".zip", ".zip", ".exe"}, {Extension(ZipType.SimpleZip), Extension(ZipType.SplitZip), Extension(ZipType.SfxZip)})
    End Sub

    <Fact>
    Public Sub FilterMatchesTheExtensionExactlyAndCaseSensitively()
        Using zip As New ZipFile
            Dim f As New Filter
            f.FilteredExtensions.Add(".txt")
            ' AddEntry gives every entry Deflate. The filter then sets None only where the
            ' extension is exactly ".txt", so "b.TXT" and "c.txt.bak" keep Deflate.
            Dim entries = {"a.txt", "b.TXT", "c.txt.bak", "d.z07"}.Select(Function(n) zip.AddEntry(n, "x")).ToArray
            For Each e In entries
                f.ApplyToZipEntry(e)
            Next
            ' The default filter is expected to catch a ".z07" name, which the ".txt" filter left
            ' alone.
            Filter.DefaultFilter.ApplyToZipEntry(entries(3))
            Assert.Equal(New CompressionMethod() {CompressionMethod.None, CompressionMethod.Deflate, CompressionMethod.Deflate, CompressionMethod.None}, entries.Select(Function(e) e.CompressionMethod).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub SplitSizeStaysBetween64KBAndTheContentSize()
        Dim sp As New Splitting With {.Size = 1000000}
        Dim sizes As New List(Of Long)
        For Each v As Long In {100000, 2000000, 65535, 65536}
            sp.SplitSize = v
            sizes.Add(sp.SplitSize)
        Next
        sp.Size = 500000
        sizes.Add(sp.SplitSize)
        ' Trace: 100000 is kept; 2000000 is capped at the content size 1000000; 65535, below 64
        ' KB, goes to the content size; 65536 is kept. Lowering Size to 500000 then makes
        ' SplitSize read 500000.
        Assert.Equal({100000L, 1000000L, 1000000L, 65536L, 500000L}, sizes)
    End Sub

End Class
