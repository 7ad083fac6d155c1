Imports Ionic.Zip
Imports Ionic.Zlib

''' <summary>
''' The node tree through IContainable and ISettable: sizes travel up, settings travel down.
''' </summary>
Public Class NodeTests

    <Fact>
    Public Sub SizesFollowAddDeleteAndClear()
        Using s As New Sandbox
            Dim a As New FileNode(s.MakeFile("a.txt", New String("a"c, 1000)))
            Dim b As New FileNode(s.MakeFile("b.txt", New String("b"c, 300)))
            Dim c As New FileNode(s.MakeFile("c.txt", New String("c"c, 20)))
            Dim root As New ZipNode(ZipType.SimpleZip), folder As New FolderNode, inner As New ZipNode(ZipType.SimpleZip)
            root.AddFolderNode(folder)
            folder.AddZipNode(inner)
            inner.AddFileNode(a)
            folder.AddFileNode(b)
            root.AddFileNode(c)
            ' Each container adds up the sizes of what it holds: inner = a 1000; folder = inner
            ' 1000 + b 300 = 1300; root = folder 1300 + c 20 = 1320. Text of plain ASCII
            ' characters gives one byte per character on disk.
            Assert.Equal({1000L, 1300L, 1320L}, {inner.Size, folder.Size, root.Size})
            ' The root's Splitting size is expected to follow the root's content size, which later
            ' caps the split size.
            Assert.Equal(1320L, root.ZipSettings.Splitting.Size)
            ' The folder was given no text, so the path shows the name it gets by default; a file
            ' placed directly in the root has no folder prefix.
            Assert.Equal({"Folder\b.txt", "c.txt"}, {b.FullZipPath, c.FullZipPath})
            ' Deleting a zip node returns the source paths of the files under it and detaches it
            ' from its parent, so each ancestor loses its 1000 bytes: 1300 - 1000 = 300 and 1320 -
            ' 1000 = 320.
            Assert.Equal({a.SourcePath}, inner.Delete())
            Assert.Empty(folder.ZipNodes)
            Assert.Equal({300L, 320L}, {folder.Size, root.Size})
            ' Clear empties the folder and returns the paths it held, but the folder itself stays
            ' in the root. The sizes then drop by b's 300 bytes.
            Assert.Equal({b.SourcePath}, folder.Clear())
            Assert.Same(folder, root.FoldersNodes.Single)
            Assert.Equal({0L, 20L}, {folder.Size, root.Size})
            ' A file node can delete itself, and the root falls back to 0 once its last content is
            ' gone.
            c.Delete()
            Assert.Equal(0L, root.Size)
        End Using
    End Sub

    <Fact>
    Public Sub CleanDropsFilesGoneFromDiskAndContainersLeftEmpty()
        Using s As New Sandbox
            Dim kept As New FileNode(s.MakeFile("kept.txt", "kept")), gone As New FileNode(s.MakeFile("gone.txt", "gone"))
            Dim root As New ZipNode(ZipType.SimpleZip), folder As New FolderNode
            root.AddFolderNode(folder)
            folder.AddFileNode(gone)
            ' This zip node is left empty so that Clean is seen removing empty containers as well
            ' as missing files.
            root.AddZipNode(New ZipNode(ZipType.SimpleZip))
            root.AddFileNode(kept)
            File.Delete(gone.SourcePath)
            ' Only the file that is missing on disk is reported. The folder it emptied and the
            ' empty zip are expected to go too, leaving the root with one node.
            Assert.Equal({gone.SourcePath}, root.Clean())
            Assert.Equal({kept}, root.Nodes.Cast(Of TreeNode))
            ' 4 is the byte length of "kept", the only file left.
            Assert.Equal(4L, root.Size)
        End Using
    End Sub

    <Fact>
    Public Sub EntriesInheritTheArchiveSettingsAndAZipInsideIsStored()
        Using s As New Sandbox
            Dim root As New ZipNode(ZipType.SimpleZip), folder As New FolderNode, inner As New ZipNode(ZipType.SimpleZip)
            root.ZipSettings.Compression.Level = CompressionLevel.BestCompression
            root.ZipSettings.Protection.Encryption = EncryptionAlgorithm.PkzipWeak
            root.ZipSettings.Protection.Password = "pw"
            Dim f As New FileNode(s.MakeFile("a.txt", "a")), g As New FileNode(s.MakeFile("b.txt", "b"))
            ' The comments are set before the nodes are added, which shows that inheriting archive
            ' settings leaves an entry's own comment alone.
            f.EntrySettings.Comment = "mine"
            inner.EntrySettings.Comment = "zip"
            root.AddFolderNode(folder)
            folder.AddFileNode(f)
            folder.AddZipNode(inner)
            inner.AddFileNode(g)
            Dim es = f.EntrySettings
            ' A plain file takes Deflate plus the root's level, encryption and password, and it
            ' keeps its own comment.
            Assert.Equal({CompressionMethod.Deflate, CompressionLevel.BestCompression, EncryptionAlgorithm.PkzipWeak, "pw", "mine"}, {es.Method, es.Level, es.Encryption, es.Password, es.Comment})
            es = inner.EntrySettings
            ' A zip inside is stored, so its method and level are None whatever the root says. Its
            ' encryption still comes from the root.
            Assert.Equal({CompressionMethod.None, CompressionLevel.None, EncryptionAlgorithm.PkzipWeak, "zip"}, {es.Method, es.Level, es.Encryption, es.Comment})
            ' A file in a zip takes that zip's archive settings, not its stored entry settings.
            Assert.Equal({CompressionMethod.Deflate, CompressionLevel.Default, EncryptionAlgorithm.None}, {g.EntrySettings.Method, g.EntrySettings.Level, g.EntrySettings.Encryption})
            ' Changing the root's archive settings reaches nothing until UpdateChildsEntrySettings
            ' runs. After that the folder and f take BestSpeed, but the inner zip stays at None.
            root.ZipSettings.Compression.Level = CompressionLevel.BestSpeed
            root.UpdateChildsEntrySettings()
            Assert.Equal({CompressionLevel.BestSpeed, CompressionLevel.BestSpeed, CompressionLevel.None}, {folder.EntrySettings.Level, f.EntrySettings.Level, inner.EntrySettings.Level})
        End Using
    End Sub

End Class
