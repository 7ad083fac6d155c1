Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' PanelZipDesigner driven through its public methods and its tree's drag events, hosted in a
''' Form, as a host would.
''' </summary>
Public Class DesignerTests

    ''' <summary>
    ''' Imports run in the designer's worker, which disables the tree until it is done.
    ''' </summary>
    Friend Shared Sub Import(d As PanelZipDesigner, ParamArray paths As String())
        d.ImportFiles(paths)
        ' ImportFiles returns while the worker still runs; Sandbox.Pump is given the tree's
        ' Enabled as its condition, so the caller's asserts see the nodes the job added rather
        ' than the design as it was before the import.
        Sandbox.Pump(Function() d.ZipTreeView.Enabled)
    End Sub

    ''' <summary>
    ''' Clicks Accept or Cancel on the bar that Delete, Clear and Clean show, and waits for the job.
    ''' </summary>
    Private Shared Sub Answer(d As PanelZipDesigner, button As String)
        ' The bar is looked up as the one KryptonHeaderGroup in the designer's panel, so Single
        ' fails the test if the command showed no bar or more than one.
        Dim bar = d.KHG.Panel.Controls.OfType(Of KryptonHeaderGroup).Single
        Assert.True(bar.Visible)
        ' Buttons are found by their Text, so "Accept" and "Cancel" must match the bar's button
        ' text exactly.
        bar.ButtonSpecs.Single(Function(b) b.Text = button).PerformClick()
        ' The bar is expected to hide as soon as it is answered, before the job itself has
        ' finished; the pump below then waits for the tree to come back.
        Assert.False(bar.Visible)
        Sandbox.Pump(Function() d.ZipTreeView.Enabled)
    End Sub

    Private Shared Function Sources(c As IContainable) As String()
        ' Only the file name of each source path is kept, in the order of the node's FilesNodes,
        ' so asserts on it check order as well as content.
        Return c.FilesNodes.Select(Function(f) Path.GetFileName(f.SourcePath)).ToArray
    End Function

    ''' <summary>
    ''' Raises a drag event on the tree as Windows Forms does, at the screen point of the node's
    ''' centre; returns the effect the handler set.
    ''' </summary>
    Private Shared Function Drag(d As PanelZipDesigner, method As String, target As TreeNode, data As DataObject) As DragDropEffects
        ' EnsureVisible scrolls the node into view so that Bounds describes where it is drawn; the
        ' point is then turned into screen coordinates, which is how Windows Forms passes them in
        ' DragEventArgs.
        target.EnsureVisible()
        Dim b = target.Bounds, p = d.ZipTreeView.PointToScreen(New Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
        ' Copy and Move are both allowed and the effect starts at None, so a handler that refuses
        ' the drop by leaving Effect alone returns None here.
        Dim e As New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        Sandbox.Raise(d.ZipTreeView, method, e)
        Return e.Effect
    End Function

    <Fact>
    Public Sub NewZipMakesTheRootThenZipsInsideTheSelection()
        Dim d As New PanelZipDesigner, created As New List(Of ZipNode)
        AddHandler d.RootZipNodeCreated, Sub(s, e) created.Add(e.RootZipNode)
        Using New Sandbox(d)
            ' The first NewZip, made while there is no root, creates the root of the given type
            ' and raises RootZipNodeCreated for it.
            d.NewZip(ZipType.SplitZip)
            Dim root = d.RootZipNode
            Assert.Equal({root}, created)
            Assert.True(root.IsRootZipNode)
            Assert.Equal(ZipType.SplitZip, root.Type)
            Assert.Same(root, d.ZipTreeView.Nodes.Cast(Of TreeNode).Single)
            Assert.Equal(DesignerVisualState.ZipFileNodeEmptySelected, d.VisualState)
            ' With the new root selected, a second NewZip nests a zip inside it; created still
            ' holds one entry, so the event is raised for the root only.
            d.NewZip(ZipType.SfxZip)
            Dim inner = root.ZipNodes.Single
            Assert.Single(created)
            Assert.False(inner.IsRootZipNode)
            Assert.Equal(ZipType.SfxZip, inner.Type)
        End Using
    End Sub

    <Fact>
    Public Sub ImportFilesRefusesFilesAlreadyInTheDesign()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa"), b = s.MakeFile("b.txt", "bb"), c = s.MakeFile("c.txt", "c")
            d.NewZip(ZipType.SimpleZip)
            ' a.txt is passed twice in one call and b.txt again in the next, yet each file is
            ' added once: 3 + 2 + 1 bytes give the root's size of 6.
            Import(d, a, b, a)
            Import(d, b, c)
            Assert.Equal({"a.txt", "b.txt", "c.txt"}, Sources(d.RootZipNode))
            Assert.Equal(6L, d.RootZipNode.Size)
            ' A file gone before its import fails the job: it is shown, and the designer comes back.
            Assert.Equal("Zipper - Error", ProgressViewerTests.Answer("OK", Sub() Import(d, Path.Combine(s.Dir, "gone.txt"))))
            ' After the failed import the root is selected again and still has its three file
            ' nodes, so the error left the design as it was.
            Assert.Same(d.RootZipNode, d.SelectedNode)
            Assert.Equal(3, d.RootZipNode.Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ImportFolderTakesSubfoldersAndSkipsFilesAlreadyInTheDesign()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim x = s.MakeFile("src/x.txt", "xx"), y = s.MakeFile("src/sub/y.txt", "yyyy")
            d.NewZip(ZipType.SimpleZip)
            ' x.txt is imported into the root first, so the folder import that follows skips it
            ' and src ends up with no file nodes of its own.
            Import(d, x)
            d.ImportFolder(Path.Combine(s.Dir, "src"))
            Sandbox.Pump(Function() d.ZipTreeView.Enabled)
            Dim src = d.RootZipNode.FoldersNodes.Single, [sub] = src.FoldersNodes.Single
            Assert.Equal({"src", "sub"}, {src.Text, [sub].Text})
            Assert.Empty(src.FilesNodes)
            Assert.Equal({"y.txt"}, Sources([sub]))
            ' src counts only y.txt under sub, 4 bytes; the root adds x.txt's 2 for 6.
            Assert.Equal({4L, 6L}, {src.Size, d.RootZipNode.Size})
        End Using
    End Sub

    <Fact>
    Public Sub DeleteActsOnAcceptOnlyAndFreesTheFileForImport()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa"), b = s.MakeFile("b.txt", "bb")
            d.NewZip(ZipType.SimpleZip)
            Dim root = d.RootZipNode
            Import(d, a, b)
            d.SelectNode(root.FilesNodes(0))
            d.Delete()
            ' Cancel leaves the design untouched; only the second Delete, answered with Accept,
            ' removes a.txt.
            Answer(d, "Cancel")
            Assert.Equal({"a.txt", "b.txt"}, Sources(root))
            d.Delete()
            Answer(d, "Accept")
            Assert.Equal({"b.txt"}, Sources(root))
            ' The root's size falls from 5 to b.txt's 2, and the selection moves to b.txt, now the
            ' first file node.
            Assert.Equal(2L, root.Size)
            Assert.Same(root.FilesNodes(0), d.SelectedNode)
            d.SelectNode(root)
            ' Once deleted, a.txt can be imported again, and it is appended after b.txt.
            Import(d, a)
            Assert.Equal({"b.txt", "a.txt"}, Sources(root))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheNodeAndCleanDropsFilesGoneFromDisk()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa"), b = s.MakeFile("b.txt", "bb"), c = s.MakeFile("c.txt", "c")
            d.NewZip(ZipType.SimpleZip)
            Dim root = d.RootZipNode
            Import(d, a, b)
            d.NewZip(ZipType.SimpleZip)
            Dim inner = root.ZipNodes.Single
            d.SelectNode(inner)
            Import(d, c)
            ' Clear on the inner zip removes c.txt but keeps the inner zip node itself.
            d.Clear()
            Answer(d, "Accept")
            Assert.Same(inner, root.ZipNodes.Single)
            ' The inner zip drops to 0 and the root falls from 6 (a 3, b 2, c 1) to 5, so the
            ' root's size includes its inner zips.
            Assert.Equal({0L, 5L}, {inner.Size, root.Size})
            d.SelectNode(root)
            ' c.txt is no longer in the design after Clear, so it can be imported into the root,
            ' which then holds a, b and c for 6 bytes.
            Import(d, c)
            File.Delete(b)
            ' Clean drops b.txt, gone from disk, and the asserts expect it to remove the now-empty
            ' inner zip as well, leaving a and c for 4 bytes.
            d.Clean()
            Answer(d, "Accept")
            Assert.Equal({"a.txt", "c.txt"}, Sources(root))
            Assert.Empty(root.ZipNodes)
            Assert.Equal(4L, root.Size)
        End Using
    End Sub

    <Fact>
    Public Sub CleaningEveryFileOutOfTheRootLeavesTheDesignerConsistent()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa")
            d.NewZip(ZipType.SimpleZip)
            ' a.txt is the root's only content, so once it is deleted from disk Clean has nothing
            ' left to keep in the root.
            Import(d, a)
            File.Delete(a)
            d.Clean()
            Answer(d, "Accept")
            ' Either the root stays in the tree or the designer is reset, as after Delete.
            Assert.True(d.RootZipNode Is Nothing OrElse d.ZipTreeView.Nodes.Contains(d.RootZipNode))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingTheRootResetsTheDesigner()
        Dim d As New PanelZipDesigner, deleted As Boolean
        ' The host hears of it on the designer's own thread, where its handler may change controls.
        AddHandler d.RootZipNodeDeleted, Sub() deleted = Not d.InvokeRequired
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa")
            d.NewZip(ZipType.SimpleZip)
            Import(d, a)
            d.Delete()
            Answer(d, "Accept")
            Assert.True(deleted)
            ' After the reset there is no root, no tree node and the initial visual state.
            Assert.Null(d.RootZipNode)
            Assert.Empty(d.ZipTreeView.Nodes)
            Assert.Equal(DesignerVisualState.Initial, d.VisualState)
            d.NewZip(ZipType.SimpleZip)
            ' a.txt was in the deleted design; the reset forgets it, so it imports again into the
            ' new root.
            Import(d, a)
            Assert.Equal({"a.txt"}, Sources(d.RootZipNode))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertChangesTypeAndTurnsZipAndFolderIntoEachOtherKeepingSizes()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa")
            d.NewZip(ZipType.SimpleZip)
            Dim root = d.RootZipNode
            d.NewZip(ZipType.SimpleZip)
            d.SelectNode(root.ZipNodes.Single)
            Import(d, a)
            ' ConvertZip acts on the selected inner zip, changing its type in place.
            d.ConvertZip(ZipType.SfxZip)
            Assert.Equal(ZipType.SfxZip, root.ZipNodes.Single.Type)
            Dim name As String = root.ZipNodes.Single.Text
            ' Turning the zip into a folder keeps its text, its file and its 3 bytes, and selects
            ' the new folder.
            d.ConvertZipToFolder()
            Dim folder = root.FoldersNodes.Single
            Assert.Empty(root.ZipNodes)
            Assert.Equal(name, folder.Text)
            Assert.Same(folder, d.SelectedNode)
            Assert.Equal({"a.txt"}, Sources(folder))
            Assert.Equal({3L, 3L}, {folder.Size, root.Size})
            ' The folder selected by the previous step turns back into a zip of the requested
            ' type; the asserts expect its entry settings to use CompressionMethod.None and the
            ' sizes to stay at 3.
            d.ConvertFolderToZip(ZipType.SplitZip)
            Dim zip = root.ZipNodes.Single
            Assert.Equal(ZipType.SplitZip, zip.Type)
            Assert.Equal(Ionic.Zip.CompressionMethod.None, zip.EntrySettings.Method)
            Assert.Equal({"a.txt"}, Sources(zip))
            Assert.Equal({3L, 3L}, {zip.Size, root.Size})
        End Using
    End Sub

    <Fact>
    Public Sub RenamingTheRootIsReportedAndFilesKeepTheirNames()
        Dim d As New PanelZipDesigner, reported As New List(Of String)
        AddHandler d.RootZipNodeRenamed, Sub(s, e) reported.Add(e.NodeName)
        Using s As New Sandbox(d)
            d.NewZip(ZipType.SimpleZip)
            Import(d, s.MakeFile("a.txt", "aaa"))
            d.NewZip(ZipType.SimpleZip)
            Dim root = d.RootZipNode
            ' Each node is edited in turn: the root, the inner zip, then the imported file.
            For Each n As TreeNode In {root, root.ZipNodes(0), root.FilesNodes(0)}
                n.BeginEdit()
                ' The edit box is looked for among the tree's visible TextBox children; where none
                ' shows, no text is typed and the edit ends with the node's text unchanged.
                Dim box = d.ZipTreeView.Controls.OfType(Of TextBox).SingleOrDefault(Function(t) t.Visible)
                If box IsNot Nothing Then box.Text = "Backup"
                n.EndEdit(False)
            Next
            ' Only the root's rename is reported, though the inner zip takes the same name; the
            ' file node keeps a.txt.
            Assert.Equal({"Backup"}, reported)
            Assert.Equal({"Backup", "Backup", "a.txt"}, {root.Text, root.ZipNodes(0).Text, root.FilesNodes(0).Text})
        End Using
    End Sub

    <Fact>
    Public Sub FilesAndFoldersDroppedFromOutsideAreImportedIntoTheNodeUnderThePointer()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            Dim a = s.MakeFile("a.txt", "aaa"), b = s.MakeFile("b.txt", "bb")
            s.MakeFile("src/x.txt", "xx")
            d.NewZip(ZipType.SimpleZip)
            d.NewFolder()
            Dim root = d.RootZipNode, folder = root.FoldersNodes.Single
            Dim files As New DataObject(DataFormats.FileDrop, {a, b})
            ' Files from outside are offered as FileDrop, and entering a folder node with them
            ' gives Copy.
            Assert.Equal(DragDropEffects.Copy, Drag(d, "OnDragEnter", folder, files))
            Drag(d, "OnDragDrop", folder, files)
            Sandbox.Pump(Function() d.ZipTreeView.Enabled)
            Assert.Equal({"a.txt", "b.txt"}, Sources(folder))
            ' A file node is no target for a drop, so over it the effect is None.
            Assert.Equal(DragDropEffects.None, Drag(d, "OnDragOver", folder.FilesNodes(0), files))
            ' The folder is imported once the files are: a.txt is in the design already.
            Drag(d, "OnDragDrop", root, New DataObject(DataFormats.FileDrop, {Path.Combine(s.Dir, "src"), a}))
            Sandbox.Pump(Function() d.ZipTreeView.Enabled)
            Assert.Empty(root.FilesNodes)
            Dim src = root.FoldersNodes.Last
            Assert.Equal({"src", "x.txt"}, {src.Text, Sources(src).Single})
            ' The root's 7 bytes are a.txt's 3 and b.txt's 2 in the folder plus x.txt's 2 in src.
            Assert.Equal(7L, root.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ANodeMovedInTheTreeTakesItsSizeToTheTargetButNotIntoItself()
        Dim d As New PanelZipDesigner
        Using s As New Sandbox(d)
            d.NewZip(ZipType.SimpleZip)
            Dim root = d.RootZipNode
            d.NewFolder()
            d.NewZip(ZipType.SimpleZip)
            ' a is a folder and zip an inner zip, both directly under the root.
            Dim a = root.FoldersNodes.Single, zip = root.ZipNodes.Single
            d.SelectNode(a)
            d.NewFolder()
            Dim moved = a.FoldersNodes.Single
            d.SelectNode(moved)
            d.NewFolder()
            ' Whichever folder the import lands in, x.txt's 3 bytes belong to the subtree of
            ' moved.
            Import(d, s.MakeFile("x.txt", "xxx"))
            d.SelectNode(root)
            ' DoDragDrop blocks until the mouse button is released, which a test cannot do: the
            ' dragged node is set as ItemDrag sets it.
            GetType(PanelZipDesigner).GetField("_DraggedNode", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(d, moved)
            Dim data As New DataObject(moved)
            ' A node cannot be dropped on itself or on its own subfolder, so both give None; the
            ' zip beside its parent folder accepts it with Move.
            Assert.Equal(DragDropEffects.None, Drag(d, "OnDragOver", moved, data))
            Assert.Equal(DragDropEffects.None, Drag(d, "OnDragOver", moved.FoldersNodes.Single, data))
            Assert.Equal(DragDropEffects.Move, Drag(d, "OnDragOver", zip, data))
            Drag(d, "OnDragDrop", zip, data)
            Assert.Same(zip, moved.Parent)
            Assert.Same(moved, d.SelectedNode)
            ' a loses the 3 bytes it held through moved, zip gains them, and the root's total
            ' stays at 3.
            Assert.Equal({0L, 3L, 3L}, {a.Size, zip.Size, root.Size})
        End Using
    End Sub

End Class
