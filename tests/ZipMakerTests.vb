Imports Ionic.Zip

''' <summary>
''' ZipMaker and InnerZipMaker writing real archives, read back with Ionic.Zip.
''' </summary>
Public Class ZipMakerTests

    ''' <summary>
    ''' Makes, then saves on ZipMakeFinished, as the progress viewer does; returns the last event's
    ''' arguments, or "canceled".
    ''' </summary>
    Private Shared Function Save(m As ZipMaker, location As String) As Object
        Dim outcome As Object = Nothing
        ' Handlers are attached before MakeZip starts. SaveZip is only called once making has
        ' finished, in the order the progress viewer uses.
        AddHandler m.ZipMakeFinished, Sub() m.SaveZip(location)
        AddHandler m.ZipSavingFinished, Sub(s, e) outcome = e
        AddHandler m.ZipSavingErrorOccured, Sub(s, e) outcome = e
        AddHandler m.ZipSavingCanceled, Sub() outcome = "canceled"
        m.MakeZip()
        ' Finished, error and cancel each set the outcome, so the pump stops at the first one. If
        ' none is raised, Pump throws TimeoutException after its default 120 seconds.
        Sandbox.Pump(Function() outcome IsNot Nothing)
        Return outcome
    End Function

    Private Shared Function Read(e As ZipEntry) As Byte()
        ' Each entry is extracted to memory so it can be compared with the file written to disk.
        Using ms As New MemoryStream
            e.Extract(ms)
            Return ms.ToArray
        End Using
    End Function

    <Fact>
    Public Sub PlainArchiveHoldsTheDesignAndCountsEachEntryOnce()
        Using s As New Sandbox
            Dim r = s.MakeFile("r.bin"), gone = s.MakeFile("gone.txt", "gone")
            Dim root As New ZipNode(ZipType.SimpleZip) With {.Text = "plain"}, docs As New FolderNode With {.Text = "docs"}
            root.AddFolderNode(docs)
            docs.AddFileNode(New FileNode(s.MakeFile("a.txt", "some text")))
            root.AddFileNode(New FileNode(r))
            root.AddFileNode(New FileNode(gone))
            ' gone.txt is deleted after it has been added to the design, so the maker has to skip
            ' it.
            File.Delete(gone)
            Dim m As New ZipMaker(root, New List(Of Filter))
            Assert.IsType(Of ZipSavingFinishedEventArgs)(Save(m, s.Dir))
            ' Two entries are written. 300009 = 300000 random bytes of r.bin + 9 bytes of "some
            ' text"; the missing file adds nothing.
            Assert.Equal({2L, 300009L, 300009L}, {m.EntriesWritten, m.ZipTotalSize, m.ZipWrittenSize})
            ' The archive is named after the root's text, with the ".zip" extension of a
            ' SimpleZip.
            Using z = ZipFile.Read(Path.Combine(s.Dir, "plain.zip"))
                ' Entry names use "/" and include the folder's text. Ordinal order puts
                ' "docs/a.txt" before "r.bin".
                Assert.Equal({"docs/a.txt", "r.bin"}, z.EntryFileNames.OrderBy(Function(n) n, StringComparer.Ordinal))
                Assert.Equal("some text", Text.Encoding.UTF8.GetString(Read(z("docs/a.txt"))))
                Assert.Equal(File.ReadAllBytes(r), Read(z("r.bin")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SplitArchiveIsWrittenInVolumesOfTheSplitSize()
        Using s As New Sandbox
            Dim r = s.MakeFile("r.bin"), out = Directory.CreateDirectory(Path.Combine(s.Dir, "out")).FullName
            Dim root As New ZipNode(ZipType.SplitZip) With {.Text = "split"}
            root.AddFileNode(New FileNode(r))
            ' Random bytes barely compress, so 300000 bytes in volumes of 65536 need at least 5
            ' volumes, since 4 × 65536 = 262144.
            root.ZipSettings.Splitting.SplitSize = 65536
            Dim e As ZipSavingFinishedEventArgs = Save(New ZipMaker(root, New List(Of Filter)), out)
            ' The replacement nodes point at every file written to the output folder, and at
            ' nothing else.
            Assert.Equal(Directory.GetFiles(out).OrderBy(Function(f) f), e.ReplacementFilesNodes.Select(Function(f) f.SourcePath).OrderBy(Function(f) f))
            Assert.True(e.ReplacementFilesNodes.Count >= 5)
            Assert.All(e.ReplacementFilesNodes, Sub(f) Assert.True(f.Size <= 65536))
            Using z = ZipFile.Read(Path.Combine(out, "split.zip"))
                Assert.Equal(File.ReadAllBytes(r), Read(z("r.bin")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SfxArchiveIsAnExeHoldingTheFiles()
        Using s As New Sandbox
            Dim root As New ZipNode(ZipType.SfxZip) With {.Text = "sfx"}
            root.AddFileNode(New FileNode(s.MakeFile("a.txt", "sfx text")))
            Dim e As ZipSavingFinishedEventArgs = Save(New ZipMaker(root, New List(Of Filter)), s.Dir)
            Dim exe = Path.Combine(s.Dir, "sfx.exe")
            ' An SfxZip is saved with the ".exe" extension, and Ionic.Zip can still read its
            ' entries.
            Assert.Equal(exe, e.ReplacementFilesNodes.Single.SourcePath)
            Using z = ZipFile.Read(exe)
                Assert.Equal("sfx text", Text.Encoding.UTF8.GetString(Read(z("a.txt"))))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SavingErrorIsReportedAndCancelStopsTheSave()
        Using s As New Sandbox
            Dim root As New ZipNode(ZipType.SimpleZip) With {.Text = "z"}
            root.AddFileNode(New FileNode(s.MakeFile("r.bin")))
            ' Saving into a folder that doesn't exist ends with the error event.
            Assert.IsType(Of ZipSavingErrorOccuredEventArgs)(Save(New ZipMaker(root, New List(Of Filter)), Path.Combine(s.Dir, "missing")))
            ' Two files of one name in one folder of the archive: the second can't be added.
            Dim twice As New ZipNode(ZipType.SimpleZip) With {.Text = "twice"}
            twice.AddFileNode(New FileNode(s.MakeFile("x/a.txt", "x")))
            twice.AddFileNode(New FileNode(s.MakeFile("y/a.txt", "y")))
            Assert.IsType(Of ZipSavingErrorOccuredEventArgs)(Save(New ZipMaker(twice, New List(Of Filter)), s.Dir))
            ' When an entry can't be added, no archive file is left behind.
            Assert.False(File.Exists(Path.Combine(s.Dir, "twice.zip")))
            Dim m As New ZipMaker(root, New List(Of Filter))
            ' Cancelling as soon as saving starts raises the canceled event: nothing is written
            ' and no file is left, while the total size still counts the whole root.
            AddHandler m.ZipSavingStarted, Sub() m.CancelZip()
            Assert.Equal("canceled", Save(m, s.Dir))
            Assert.Equal({0L, root.Size}, {m.ZipWrittenSize, m.ZipTotalSize})
            Assert.False(File.Exists(Path.Combine(s.Dir, "z.zip")))
        End Using
    End Sub

    <Fact>
    Public Sub InnerZipMakerSavesTheInnerZipInATempFolder()
        ' The inner zip node is hosted in a TreeView shown on a Form.
        Dim tree As New TreeView
        Using s As New Sandbox(tree)
            Dim inner As New ZipNode(ZipType.SimpleZip) With {.Text = "inner"}
            tree.Nodes.Add(inner)
            inner.AddFileNode(New FileNode(s.MakeFile("r.bin")))
            inner.AddFileNode(New FileNode(s.MakeFile("a.txt", "text")))
            Dim states As New List(Of String), percents As New List(Of Double), result As List(Of FileNode) = Nothing
            AddHandler inner.Maker.InnerZipMakerStateChanged, Sub(x, e)
                                                                  states.Add(e.State)
                                                                  ' The percent is read at each state change, so the
                                                                  ' highest value shows whether progress reached 100%.
                                                                  percents.Add(inner.Maker.ZipPercent)
                                                                  If e.State = "Finished" Then result = e.Data
                                                              End Sub
            inner.Maker.MakeSaveZip(New List(Of Filter))
            ' The pump waits for one of the three final states.
            Sandbox.Pump(Function() states.Count > 0 AndAlso {"Finished", "Error", "Canceled"}.Contains(states.Last))
            Dim temp = inner.Maker.TempZipLocation
            Try
                Assert.Equal("Finished", states.Last)
                Assert.Equal(1.0, percents.Max)
                ' The inner zip is saved under its temp location with the node's text as its file
                ' name.
                Assert.Equal(Path.Combine(temp, "inner.zip"), result.Single.SourcePath)
                Using z = ZipFile.Read(result.Single.SourcePath)
                    Assert.Equal({"a.txt", "r.bin"}, z.EntryFileNames.OrderBy(Function(n) n, StringComparer.Ordinal))
                End Using
            Finally
                ' The Sandbox deletes only its own folder, so the maker's temp folder is removed
                ' here.
                Directory.Delete(temp, True)
            End Try
            ' An inner zip whose files can't all be added is not saved.
            Dim twice As New ZipNode(ZipType.SimpleZip) With {.Text = "twice"}
            tree.Nodes.Add(twice)
            twice.AddFileNode(New FileNode(s.MakeFile("x/a.txt", "x")))
            twice.AddFileNode(New FileNode(s.MakeFile("y/a.txt", "y")))
            states.Clear()
            AddHandler twice.Maker.InnerZipMakerStateChanged, Sub(x, e) states.Add(e.State)
            twice.Maker.MakeSaveZip(New List(Of Filter))
            Sandbox.Pump(Function() states.Count > 0 AndAlso {"Finished", "Error", "Canceled"}.Contains(states.Last))
            Assert.Equal("Error", states.Last)
            ' After an error no temp location is kept.
            Assert.Null(twice.Maker.TempZipLocation)
        End Using
    End Sub

End Class
