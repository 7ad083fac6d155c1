''' <summary>
''' Lets the user build a tree of zips, folders and files in ZipTreeView, then turns the selected
''' node and a chosen action into either a direct tree change or a job for one BackgroundWorker.
''' Imports build their FileNode and FolderNode objects in DoWork and hand them to ProgressChanged,
''' which attaches them. RunWorkerCompleted then reselects the result node, and AfterSelect picks a
''' DesignerVisualState that decides which buttons are enabled. _FilesList records the source paths
''' already in the design so a path is not imported twice, and _ImagesList holds icons keyed by
''' extension. Creating the zip starts the inner zip nodes whose makers can make them, replaces each
''' finished one by its files, and raises ZipCreationRequested once the root has no inner zips left.
''' </summary>
Public Class PanelZipDesigner
    ''' <summary>
    ''' Source paths of the files in the design. Imports add to it and skip any path it already
    ''' holds; Delete, Clear and Clean remove the paths their nodes return, so those files can be
    ''' imported again.
    ''' </summary>
    Private _FilesList As List(Of String)
    ''' <summary>
    ''' Set by Delete, Clear, Clean and their buttons before the confirmation panel opens. The
    ''' accept handler reads it to choose the worker's job.
    ''' </summary>
    Private _RequestedAction As DesignAction
    ''' <summary>
    ''' One worker runs every import, Delete, Clear and Clean job. RunWorkerAsync throws while it is
    ''' busy, which is why DropEffect refuses drops during a job and dropped folders wait in a
    ''' queue.
    ''' </summary>
    Private WithEvents _DesignWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Images are keyed either by a fixed name for zip kinds and folders or by a file extension
    ''' with its dot, the form IO.Path.GetExtension returns.
    ''' </summary>
    Private _ImagesList As ImageList
    ''' <summary>
    ''' Written only by AfterSelect, so it keeps the last node selected while no job was running and
    ''' the designer was not creating. Every action uses it as its target.
    ''' </summary>
    Private _SelectedNode As ComponentFactory.Krypton.Toolkit.KryptonTreeNode
    ''' <summary>
    ''' Nothing until the first NewZip and again after ResetDesign. Whether it is set decides if
    ''' NewZip makes the root or an inner zip.
    ''' </summary>
    Private _RootZipNode As ZipNode
    ''' <summary>
    ''' Written at the end of SetVisualState, so it always matches the controls last set.
    ''' </summary>
    Private _VisualState As DesignerVisualState

    Public ReadOnly Property ImagesList As ImageList
        Get
            Return _ImagesList
        End Get
    End Property
    Public ReadOnly Property SelectedNode As ComponentFactory.Krypton.Toolkit.KryptonTreeNode
        Get
            Return _SelectedNode
        End Get
    End Property
    Public ReadOnly Property RootZipNode As ZipNode
        Get
            Return _RootZipNode
        End Get
    End Property
    ''' <summary>
    ''' The state passed to NodeSelected subscribers with each accepted selection.
    ''' </summary>
    Public ReadOnly Property VisualState As DesignerVisualState
        Get
            Return _VisualState
        End Get
    End Property

    Public Event NodeSelected As EventHandler(Of NodeSelectedEventArgs)
    ''' <summary>
    ''' Raised only when NewZip creates the root, after the root is selected.
    ''' </summary>
    Public Event RootZipNodeCreated As EventHandler(Of RootZipNodeCreatedEventArgs)
    Public Event RootZipNodeRenamed As EventHandler(Of RootZipNodeRenamedEventArgs)
    ''' <summary>
    ''' Raised by ResetDesign with Nothing as its arguments, so handlers must not read e.
    ''' </summary>
    Public Event RootZipNodeDeleted As EventHandler(Of EventArgs)
    ''' <summary>
    ''' Raised from StartReadyInnerZipNodes when the root has no inner zips left, carrying the root
    ''' and the folder chosen with the CreateZip button.
    ''' </summary>
    Public Event ZipCreationRequested As EventHandler(Of ZipCreationRequestedEventArgs)

    ''' <summary>
    ''' True only in the Creating state. It makes AfterSelect ignore selections and DropEffect
    ''' refuse drops. SetVisualState clears it for every other state, and so does SelectNode.
    ''' </summary>
    Private _IsCreating As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The inner zips' makers show their state beside their nodes from their workers'
        ' threads. This setting switches off the check that would otherwise make those calls throw
        ' InvalidOperationException while debugging.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        ' Must follow InitializeComponent, since it assigns ZipTreeView.ImageList.
        InitializeDesign()
    End Sub
    Private Sub PanelZipDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no root yet, the Initial state leaves only NewZip enabled.
        SetVisualState(DesignerVisualState.Initial)
    End Sub
    Private Sub PanelZipDesigner_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Releases what InitializeDesign created.
        DisposeDesign()
    End Sub

    Private Sub InitializeDesign()
        _FilesList = New List(Of String)
        _ImagesList = New ImageList
        ' Icons extracted later are scaled to this size and depth.
        _ImagesList.ImageSize = New Drawing.Size(18, 18)
        _ImagesList.ColorDepth = ColorDepth.Depth32Bit
        ' The tree and ShowActionDialog look images up by a node's ImageKey, so nodes must use
        ' these exact keys.
        _ImagesList.Images.Add("simplezip", My.Resources.Img_SimpleZip)
        _ImagesList.Images.Add("splitzip", My.Resources.Img_SplitZip)
        _ImagesList.Images.Add("sfxzip", My.Resources.Img_SfxZip)
        _ImagesList.Images.Add("folder", My.Resources.Img_Folder)
        _ImagesList.Images.Add("", My.Resources.Img_NoExt)
        ' These extensions get fixed images. UpdateImagesList skips keys already present, so it
        ' never replaces them with icons taken from the files.
        _ImagesList.Images.Add(".exe", My.Resources.Img_Exe)
        _ImagesList.Images.Add(".ico", My.Resources.Img_Ico)
        _ImagesList.Images.Add(".lnk", My.Resources.Img_Lnk)
        ZipTreeView.ImageList = _ImagesList
        ' Progress reporting is what lets imports hand finished nodes to the UI thread.
        _DesignWorker = New System.ComponentModel.BackgroundWorker With {
            .WorkerReportsProgress = True,
            .WorkerSupportsCancellation = True
        }
    End Sub
    Private Sub DisposeDesign()
        _FilesList.Clear()
        _FilesList = Nothing
        _ImagesList.Images.Clear()
        _ImagesList.Dispose()
        _ImagesList = Nothing
        _DesignWorker.Dispose()
        _DesignWorker = Nothing
    End Sub

    ''' <summary>
    ''' Turns the KHG_Dialog panel into a confirmation for _RequestedAction. The primary heading
    ''' names the action, and the secondary one shows the selected node's image and text. The tree
    ''' stays disabled until accept starts the worker or cancel reselects the node.
    ''' </summary>
    Private Sub ShowActionDialog()
        ' Suspends layout so the panel's several changes cause a single layout pass.
        Me.SuspendLayout()
        ZipTreeView.Enabled = False
        Select Case _RequestedAction
            Case DesignAction.Delete
                KHG_Dialog.ValuesPrimary.Image = My.Resources.Img_Remove
                KHG_Dialog.ValuesPrimary.Heading = "Delete This Item ?"
            Case DesignAction.Clear
                KHG_Dialog.ValuesPrimary.Image = My.Resources.Img_Clear
                KHG_Dialog.ValuesPrimary.Heading = "Clear This Item ?"
            Case DesignAction.Clean
                KHG_Dialog.ValuesPrimary.Image = My.Resources.Img_Clean
                KHG_Dialog.ValuesPrimary.Heading = "Clean This Item ?"
        End Select
        ' The image appears only if the node's ImageKey is a key in _ImagesList.
        KHG_Dialog.ValuesSecondary.Image = _ImagesList.Images(_SelectedNode.ImageKey)
        KHG_Dialog.ValuesSecondary.Heading = _SelectedNode.Text
        KHG_Dialog.Visible = True
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Question)
        Me.ResumeLayout()
    End Sub
    Private Sub HideActionDialog()
        Me.SuspendLayout()
        KHG_Dialog.Visible = False
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Every branch passes an Object array that DoWork unpacks by position: 0 is the action, 1 is
    ''' the node, and 2 holds paths for the imports only.
    ''' </summary>
    Private Sub BSHG_DialogAccept_Click(sender As Object, e As EventArgs) Handles BSHG_DialogAccept.Click
        Select Case _RequestedAction
            Case DesignAction.Delete
                _DesignWorker.RunWorkerAsync(New Object() {DesignAction.Delete, _SelectedNode})
            Case DesignAction.Clear
                _DesignWorker.RunWorkerAsync(New Object() {DesignAction.Clear, _SelectedNode})
            Case DesignAction.Clean
                _DesignWorker.RunWorkerAsync(New Object() {DesignAction.Clean, _SelectedNode})
        End Select
        ' The tree stays disabled after the panel is hidden; SelectNode in RunWorkerCompleted
        ' turns it back on.
        HideActionDialog()
    End Sub
    Private Sub BSHG_DialogCancel_Click(sender As Object, e As EventArgs) Handles BSHG_DialogCancel.Click
        ' SelectNode re-enables the tree and makes AfterSelect run again, so the buttons match the
        ' node once more.
        HideActionDialog()
        SelectNode(_SelectedNode)
    End Sub

    ''' <summary>
    ''' The first call creates a root of the given type as the tree's only top node. Later calls add
    ''' a new zip inside the selected node, which must be an IContainable, or the DirectCast throws.
    ''' For example, NewZip(SplitZip) with no root makes a split root, selects it and raises
    ''' RootZipNodeCreated. A later NewZip(SfxZip) with a folder selected adds an SfxZip node into
    ''' that folder and leaves the selection as it was.
    ''' </summary>
    Public Sub NewZip(ByVal type As ZipType)
        Dim zn As ZipNode
        Select Case type
            Case ZipType.SimpleZip
                If _RootZipNode Is Nothing Then
                    _RootZipNode = New ZipNode(ZipType.SimpleZip)
                    ' AfterSelect reads this flag to pick the ZipFile states, in which CreateZip
                    ' can be enabled and converting to a folder is hidden.
                    _RootZipNode.IsRootZipNode = True
                    ZipTreeView.Nodes.Add(_RootZipNode)
                    ' Selecting before raising the event lets listeners see the root's state
                    ' already applied.
                    SelectNode(_RootZipNode)
                    RaiseEvent RootZipNodeCreated(Me, New RootZipNodeCreatedEventArgs(_RootZipNode))
                Else
                    zn = New ZipNode(type)
                    DirectCast(_SelectedNode, IContainable).AddZipNode(zn)
                End If
            ' Same steps as for SimpleZip, only with the split type.
            Case ZipType.SplitZip
                If _RootZipNode Is Nothing Then
                    _RootZipNode = New ZipNode(ZipType.SplitZip)
                    _RootZipNode.IsRootZipNode = True
                    ZipTreeView.Nodes.Add(_RootZipNode)
                    SelectNode(_RootZipNode)
                    RaiseEvent RootZipNodeCreated(Me, New RootZipNodeCreatedEventArgs(_RootZipNode))
                Else
                    zn = New ZipNode(type)
                    DirectCast(_SelectedNode, IContainable).AddZipNode(zn)
                End If
            ' Same steps as for SimpleZip, only with the SFX type.
            Case ZipType.SfxZip
                If _RootZipNode Is Nothing Then
                    _RootZipNode = New ZipNode(ZipType.SfxZip)
                    _RootZipNode.IsRootZipNode = True
                    ZipTreeView.Nodes.Add(_RootZipNode)
                    SelectNode(_RootZipNode)
                    RaiseEvent RootZipNodeCreated(Me, New RootZipNodeCreatedEventArgs(_RootZipNode))
                Else
                    zn = New ZipNode(type)
                    DirectCast(_SelectedNode, IContainable).AddZipNode(zn)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Changes only the selected zip's type and keeps its children. Reselecting refreshes the state
    ''' and informs NodeSelected subscribers. The menu handlers call it only when a ZipNode is
    ''' selected.
    ''' </summary>
    Public Sub ConvertZip(ByVal type As ZipType)
        DirectCast(_SelectedNode, ZipNode).Type = type
        SelectNode(_SelectedNode)
    End Sub
    ''' <summary>
    ''' The folder is added to the selected container, and the selection does not change.
    ''' </summary>
    Public Sub NewFolder()
        Dim fn As New FolderNode
        DirectCast(_SelectedNode, IContainable).AddFolderNode(fn)
    End Sub
    ''' <summary>
    ''' Disables the tree, then hands the paths and the current selection to the worker. The tree
    ''' comes back when RunWorkerCompleted reselects. It must not be called while a job runs,
    ''' because RunWorkerAsync throws InvalidOperationException then.
    ''' </summary>
    Public Sub ImportFiles(ByVal filespaths As String())
        ZipTreeView.Enabled = False
        _DesignWorker.RunWorkerAsync(New Object() {DesignAction.ImportFiles, _SelectedNode, filespaths})
    End Sub
    ''' <summary>
    ''' Imports one folder per job. DragDrop and RunWorkerCompleted feed queued folders through here
    ''' one at a time.
    ''' </summary>
    Public Sub ImportFolder(ByVal folderpath As String)
        ZipTreeView.Enabled = False
        _DesignWorker.RunWorkerAsync(New Object() {DesignAction.ImportFolder, _SelectedNode, folderpath})
    End Sub
    ''' <summary>
    ''' The job starts only once the confirmation panel is accepted.
    ''' </summary>
    Public Sub Delete()
        ZipTreeView.Enabled = False
        _RequestedAction = DesignAction.Delete
        ShowActionDialog()
    End Sub
    Public Sub Clear()
        ZipTreeView.Enabled = False
        _RequestedAction = DesignAction.Clear
        ShowActionDialog()
    End Sub
    Public Sub Clean()
        ZipTreeView.Enabled = False
        _RequestedAction = DesignAction.Clean
        ShowActionDialog()
    End Sub
    ''' <summary>
    ''' Clearing the selection first makes the next assignment a change even when ktn is already
    ''' selected, so AfterSelect runs and the state is worked out again.
    ''' </summary>
    Public Sub SelectNode(ktn As ComponentFactory.Krypton.Toolkit.KryptonTreeNode)
        ' Cleared first so AfterSelect does not skip this selection.
        _IsCreating = False
        ZipTreeView.Enabled = True
        ZipTreeView.SelectedNode = Nothing
        ZipTreeView.SelectedNode = ktn
    End Sub
    ''' <summary>
    ''' Builds a FolderNode with the zip's text and moves the zip's folders, zips and files into it
    ''' in that order, then puts it in the zip's place under the same parent. The zip needs a parent
    ''' that is an IContainable, so the root cannot come here; SetVisualState hides the Folder item
    ''' whenever the root is selected.
    ''' </summary>
    Public Sub ConvertZipToFolder()
        ' Holds the buttons off during the reshuffle; SelectNode at the end brings them back
        ' through AfterSelect.
        SetVisualState(DesignerVisualState.Suspended)
        Dim _parent As ComponentFactory.Krypton.Toolkit.KryptonTreeNode = DirectCast(Me.SelectedNode.Parent, ComponentFactory.Krypton.Toolkit.KryptonTreeNode)
        Dim oldzipnode As ZipNode = DirectCast(Me.SelectedNode, ZipNode)
        Dim newfoldernode As New FolderNode With {.Text = oldzipnode.Text}
        For Each fn As FolderNode In oldzipnode.FoldersNodes
            ' Each child leaves the old node before it is added, because a TreeNode can belong to
            ' only one parent at a time.
            oldzipnode.Nodes.Remove(fn)
            newfoldernode.AddFolderNode(fn)
        Next
        For Each zn As ZipNode In oldzipnode.ZipNodes
            oldzipnode.Nodes.Remove(zn)
            newfoldernode.AddZipNode(zn)
        Next
        For Each fn As FileNode In oldzipnode.FilesNodes
            oldzipnode.Nodes.Remove(fn)
            newfoldernode.AddFileNode(fn)
        Next
        ' The new folder takes only the old node's text and children, and the parent's
        ' AddFolderNode decides where it goes. The old node's size leaves the parent first, since
        ' AddFolderNode adds the new one's.
        DirectCast(_parent, IContainable).UpdateSize(-oldzipnode.Size)
        ' Removal comes after the size change, while the old node still counts in the parent's
        ' total.
        _parent.Nodes.Remove(oldzipnode)
        DirectCast(_parent, IContainable).AddFolderNode(newfoldernode)
        SelectNode(newfoldernode)

    End Sub
    ''' <summary>
    ''' The mirror of ConvertZipToFolder: a zip of the given type takes the folder's text and
    ''' children and the folder's place under its parent. The menu handlers call it only when a
    ''' FolderNode is selected.
    ''' </summary>
    Public Sub ConvertFolderToZip(ByVal type As ZipType)
        SetVisualState(DesignerVisualState.Suspended)
        Dim _parent As ComponentFactory.Krypton.Toolkit.KryptonTreeNode = DirectCast(Me.SelectedNode.Parent, ComponentFactory.Krypton.Toolkit.KryptonTreeNode)
        Dim oldfoldernode As FolderNode = DirectCast(Me.SelectedNode, FolderNode)
        Dim newzipnode As New ZipNode(type) With {.Text = oldfoldernode.Text}
        For Each fn As FolderNode In oldfoldernode.FoldersNodes
            ' Each child is detached before it is added to the new zip, for the same single-parent
            ' reason.
            oldfoldernode.Nodes.Remove(fn)
            newzipnode.AddFolderNode(fn)
        Next
        For Each zn As ZipNode In oldfoldernode.ZipNodes
            oldfoldernode.Nodes.Remove(zn)
            newzipnode.AddZipNode(zn)
        Next
        For Each fn As FileNode In oldfoldernode.FilesNodes
            oldfoldernode.Nodes.Remove(fn)
            newzipnode.AddFileNode(fn)
        Next
        ' The folder's size leaves the parent before AddZipNode counts the new zip.
        DirectCast(_parent, IContainable).UpdateSize(-oldfoldernode.Size)
        _parent.Nodes.Remove(oldfoldernode)
        DirectCast(_parent, IContainable).AddZipNode(newzipnode)
        SelectNode(newzipnode)
    End Sub

    ''' <summary>
    ''' Returns only paths that are not yet in _FilesList and records them. Repeats within one array
    ''' are kept once, because the first copy is recorded before the second is tested. For example,
    ''' with _FilesList holding {a}, the input {a, b, b} returns {b} and leaves {a, b}.
    ''' </summary>
    Private Function UpdateFilesList(ByVal filespaths As String()) As String()
        Dim fs As New List(Of String)
        For Each f As String In filespaths
            If Not _FilesList.Contains(f) Then
                fs.Add(f)
                _FilesList.Add(f)
            End If
        Next
        Return fs.ToArray
    End Function
    Private Sub UpdateImagesList(ByVal filespaths As String())
        ' The tree draws from this list, so it is changed on the tree's thread.
        If InvokeRequired Then Invoke(New Action(Of String())(AddressOf UpdateImagesList), New Object() {filespaths}) : Exit Sub
        ' Adds one icon for each new extension, taken from the first file seen with it. Later
        ' files with that extension share that icon.
        Dim ext As String
        For Each f As String In filespaths
            ext = IO.Path.GetExtension(f)
            If Not _ImagesList.Images.Keys.Contains(ext) Then
                ' ExtractAssociatedIcon throws for a file that no longer exists. From the worker,
                ' that reaches RunWorkerCompleted as e.Error.
                _ImagesList.Images.Add(ext, Icon.ExtractAssociatedIcon(f))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a newly built folder tree depth first. Files whose source path is new are recorded and
    ''' get icons. Files already in the design are taken out of the new folder, and its size drops
    ''' by theirs. For example, a file of size 40 imported earlier elsewhere is dropped, and its
    ''' folder's size falls by 40.
    ''' </summary>
    Private Sub CheckNewFolderNode(ByVal fn As FolderNode)
        For Each f As FileNode In fn.FilesNodes
            If Not _FilesList.Contains(f.SourcePath) Then
                _FilesList.Add(f.SourcePath)
                UpdateImagesList(New String() {f.SourcePath})
            Else
                f.Remove()
                ' Multiplying by 1L keeps the negative size in Long arithmetic.
                fn.UpdateSize(-1L * f.Size)
            End If
        Next
        For Each d As FolderNode In fn.FoldersNodes
            ' Subfolders are checked in the same way, so duplicates at any depth of folders are
            ' pruned before the tree sees them.
            CheckNewFolderNode(d)
        Next
    End Sub

    Private Sub _DesignWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _DesignWorker.DoWork
        Dim args As Object() = e.Argument, _type As DesignAction = args(0), _node As ComponentFactory.Krypton.Toolkit.KryptonTreeNode = args(1)
        ' Delete, Clear and Clean change nodes in the tree, so they run on the tree's thread. The
        ' imports build their nodes here, off the tree, and ProgressChanged attaches them.
        If InvokeRequired AndAlso _type <> DesignAction.ImportFiles AndAlso _type <> DesignAction.ImportFolder Then Invoke(New System.ComponentModel.DoWorkEventHandler(AddressOf _DesignWorker_DoWork), sender, e) : Exit Sub
        ' Runs for every job. For imports it runs on the worker thread, and SetVisualState
        ' marshals itself.
        SetVisualState(DesignerVisualState.Suspended)
        Select Case _type
            Case DesignAction.ImportFiles
                ' newfilespaths leaves out paths already in the design, so files imported a second
                ' time produce no nodes.
                Dim filespaths As String() = args(2), newfilespaths As String() = UpdateFilesList(filespaths), newfilenode As FileNode
                UpdateImagesList(newfilespaths)
                For Each f As String In newfilespaths
                    newfilenode = New FileNode(f)
                    ' Each node crosses to the UI thread through ReportProgress with a percent of
                    ' 0, and ProgressChanged attaches it.
                    _DesignWorker.ReportProgress(0, New Object() {DesignAction.ImportFiles, _node, newfilenode})
                Next
                ' The target node is the result, so completion reselects where the files went.
                e.Result = _node
            Case DesignAction.ImportFolder
                ' The folder tree is built from disk here and pruned before it is attached, so the
                ' visible tree does not change until ProgressChanged.
                Dim folderpath As String = args(2), newfoldernode As New FolderNode(folderpath)
                CheckNewFolderNode(newfoldernode)
                _DesignWorker.ReportProgress(0, New Object() {DesignAction.ImportFolder, _node, newfoldernode})
                e.Result = _node
            Case DesignAction.Delete
                Dim tn As System.Windows.Forms.TreeNode
                ' Chooses the next selection: the next sibling, else the previous one, else the
                ' parent. Deleting the only child of a folder selects that folder.
                If _node.NextNode IsNot Nothing Then
                    tn = _node.NextNode
                ElseIf _node.PrevNode IsNot Nothing Then
                    tn = _node.PrevNode
                Else
                    tn = _node.Parent
                End If
                If TypeOf _node Is FileNode Then
                    ' The returned source path leaves _FilesList, so the same file can be imported
                    ' again.
                    Dim sp As String = DirectCast(_node, FileNode).Delete
                    _FilesList.Remove(sp)
                ElseIf TypeOf _node Is IContainable Then
                    If Not _RootZipNode Is _node Then
                        ' A non-root container returns the source paths of the files it held, and
                        ' each one is released.
                        Dim sps As List(Of String) = DirectCast(_node, IContainable).Delete
                        For Each s As String In sps
                            _FilesList.Remove(s)
                        Next
                    Else
                        ' The root's files are not released one by one; ResetDesign replaces
                        ' _FilesList with a new list.
                        _RootZipNode.Delete()
                        ResetDesign()
                    End If
                End If
                ' For the root, tn is its Parent, which is Nothing for a top-level node, so
                ' completion selects nothing.
                e.Result = tn
            Case DesignAction.Clear
                ' Clear returns the paths it removed, and they are released from _FilesList.
                Dim l As List(Of String) = DirectCast(_node, IContainable).Clear
                For Each f As String In l
                    _FilesList.Remove(f)
                Next
                e.Result = _node
            Case DesignAction.Clean
                ' Clean also returns the paths it removed.
                Dim l As List(Of String) = DirectCast(_node, IContainable).Clean
                For Each f As String In l
                    _FilesList.Remove(f)
                Next
                e.Result = _node
                ' A root left empty deletes itself, and the designer is reset as for a deleted root.
                If _RootZipNode.TreeView Is Nothing Then
                    ResetDesign()
                    ' Nothing is left to select, so the result is Nothing.
                    e.Result = Nothing
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Once the root has left the tree, the design starts again from the Initial state.
    ''' </summary>
    Private Sub ResetDesign()
        ' After this, NewZip creates a new root again.
        _RootZipNode = Nothing
        _FilesList = Nothing
        _FilesList = New List(Of String)
        ' Stays disabled until a new root is selected; the Initial state leaves only NewZip
        ' enabled.
        ZipTreeView.Enabled = False
        RaiseEvent RootZipNodeDeleted(Me, Nothing)
        SetVisualState(DesignerVisualState.Initial)
    End Sub
    ''' <summary>
    ''' BackgroundWorker raises this on the thread that called RunWorkerAsync, here the UI thread,
    ''' so new nodes join the tree on its own thread.
    ''' </summary>
    Private Sub _DesignWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _DesignWorker.ProgressChanged
        Dim args As Object() = e.UserState
        Dim _type As DesignAction = args(0), _node As ComponentFactory.Krypton.Toolkit.KryptonTreeNode = args(1)
        Select Case _type
            Case DesignAction.ImportFiles
                Dim filenode As FileNode = args(2)
                DirectCast(_node, IContainable).AddFileNode(filenode)
            Case DesignAction.ImportFolder
                Dim foldernode As FolderNode = args(2)
                DirectCast(_node, IContainable).AddFolderNode(foldernode)
        End Select
    End Sub
    Private Sub _DesignWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _DesignWorker.RunWorkerCompleted
        ' Reading e.Result would rethrow an exception raised in DoWork: a failed job is shown, and
        ' the node it was given is selected again. SelectNode also re-enables the tree that the
        ' callers disabled.
        If e.Error IsNot Nothing Then ComponentFactory.Krypton.Toolkit.KryptonMessageBox.Show(e.Error.Message, "Zipper - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        SelectNode(DirectCast(If(e.Error Is Nothing, e.Result, _SelectedNode), ComponentFactory.Krypton.Toolkit.KryptonTreeNode))
        ' Queued folders start only after the previous job ends. An import's result is its target
        ' node, so the SelectNode above leaves the drop target selected, and the next folder goes
        ' into the same node.
        If _DroppedFolders.Count > 0 Then ImportFolder(_DroppedFolders.Dequeue)
    End Sub

    Private Sub ZipTreeView_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles ZipTreeView.BeforeLabelEdit
        ' File names can't be edited; zip and folder names can.
        If TypeOf e.Node Is FileNode Then
            e.CancelEdit = True
        End If
    End Sub
    Private Sub ZipTreeView_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles ZipTreeView.AfterLabelEdit
        ' Only a rename of the root is reported. The node's Text still holds the old name at this
        ' point, so the new one is sent from e.Label.
        If RootZipNode Is e.Node Then
            RaiseEvent RootZipNodeRenamed(Me, New RootZipNodeRenamedEventArgs(e.Label))
        End If
    End Sub
    ''' <summary>
    ''' Maps the node's kind, root flag and Size to a state: a file, a full or empty folder, a full
    ''' or empty inner zip, or a full or empty root. For example, a root of Size 0 gets
    ''' ZipFileNodeEmptySelected, which leaves CreateZip, Clear and Clean disabled.
    ''' </summary>
    Private Sub ZipTreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles ZipTreeView.AfterSelect
        ' Ignored while creating or while a job runs, so _SelectedNode keeps the job's node for
        ' RunWorkerCompleted's error path.
        If _IsCreating Then Exit Sub
        If _DesignWorker.IsBusy Then Exit Sub
        ZipTreeView.Enabled = True
        _SelectedNode = e.Node
        If TypeOf _SelectedNode Is FileNode Then
            SetVisualState(DesignerVisualState.FileNodeSelected)
        ElseIf TypeOf _SelectedNode Is FolderNode Then
            If DirectCast(_SelectedNode, FolderNode).Size > 0 Then
                SetVisualState(DesignerVisualState.FolderNodeFullSelected)
            Else
                SetVisualState(DesignerVisualState.FolderNodeEmptySelected)
            End If
        ElseIf TypeOf _SelectedNode Is ZipNode Then
            If DirectCast(_SelectedNode, ZipNode).IsRootZipNode Then
                If DirectCast(_SelectedNode, ZipNode).Size > 0 Then
                    SetVisualState(DesignerVisualState.ZipFileNodeFullSelected)
                Else
                    SetVisualState(DesignerVisualState.ZipFileNodeEmptySelected)
                End If
            Else
                If DirectCast(_SelectedNode, ZipNode).Size > 0 Then
                    SetVisualState(DesignerVisualState.ZipNodeFullSelected)
                Else
                    SetVisualState(DesignerVisualState.ZipNodeEmptySelected)
                End If
            End If
        End If
        ' Raised for every selection that gets this far, after the state is applied.
        RaiseEvent NodeSelected(Me, New NodeSelectedEventArgs(_SelectedNode, _VisualState))
    End Sub
    ''' <summary>
    ''' The node dragged inside the tree while DoDragDrop runs; Nothing for files dragged in from
    ''' outside.
    ''' </summary>
    Private _DraggedNode As ComponentFactory.Krypton.Toolkit.KryptonTreeNode
    ''' <summary>
    ''' Folders dropped together are imported one after another, since the worker takes one job at
    ''' a time.
    ''' </summary>
    Private _DroppedFolders As New Queue(Of String)
    ''' <summary>
    ''' DoDragDrop returns only when the drag ends, so _DraggedNode is set just for this drag.
    ''' DropEffect uses it to tell moves inside the tree from files dropped in from outside.
    ''' </summary>
    Private Sub ZipTreeView_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles ZipTreeView.ItemDrag
        ' The root can't be moved.
        If e.Item Is _RootZipNode Then Exit Sub
        _DraggedNode = e.Item
        ZipTreeView.DoDragDrop(e.Item, DragDropEffects.Move)
        _DraggedNode = Nothing
    End Sub
    Private Sub ZipTreeView_DragEnter(sender As Object, e As DragEventArgs) Handles ZipTreeView.DragEnter
        ' Worked out again at each pointer position, so the cursor reflects the node under it.
        e.Effect = DropEffect(e)
    End Sub
    Private Sub ZipTreeView_DragOver(sender As Object, e As DragEventArgs) Handles ZipTreeView.DragOver
        e.Effect = DropEffect(e)
    End Sub
    Private Sub ZipTreeView_DragDrop(sender As Object, e As DragEventArgs) Handles ZipTreeView.DragDrop
        ' The effect is checked again at the drop, since the target may have changed since the
        ' last DragOver.
        Dim effect As DragDropEffects = DropEffect(e), target As ComponentFactory.Krypton.Toolkit.KryptonTreeNode = DropTarget(e)
        If effect = DragDropEffects.Move Then
            MoveNode(_DraggedNode, target)
        ElseIf effect = DragDropEffects.Copy Then
            ' Dropped files and folders go through Import Files and Import Folder, into the node
            ' under the pointer.
            Dim paths As String() = e.Data.GetData(DataFormats.FileDrop)
            For Each p As String In paths
                ' Folders are queued while files go first. For example, dropping {a.txt, D1, D2}
                ' imports a.txt, then D1 and D2 on the next two completions.
                If IO.Directory.Exists(p) Then _DroppedFolders.Enqueue(p)
            Next
            ' Paths that are neither existing files nor existing folders are ignored.
            Dim filespaths As String() = paths.Where(AddressOf IO.File.Exists).ToArray
            ' Selects the target first, because ImportFiles and ImportFolder send their work to
            ' _SelectedNode.
            SelectNode(target)
            If filespaths.Length > 0 Then
                ImportFiles(filespaths)
            ElseIf _DroppedFolders.Count > 0 Then
                ' Starts a folder at once only when the drop had no files to import first.
                ImportFolder(_DroppedFolders.Dequeue)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only a zip or a folder node takes a drop, and nothing is taken while the designer is busy
    ''' or creating. A node can't go into itself or below itself.
    ''' </summary>
    Private Function DropEffect(e As DragEventArgs) As DragDropEffects
        Dim target As ComponentFactory.Krypton.Toolkit.KryptonTreeNode = DropTarget(e)
        ' TypeOf on Nothing is False, so a pointer over empty space gets None.
        If _DesignWorker.IsBusy OrElse _IsCreating OrElse Not TypeOf target Is IContainable Then Return DragDropEffects.None
        If _DraggedNode IsNot Nothing Then
            ' Walks up from the target through its ancestors. Dragging folder F over F's own child
            ' G finds F and returns None.
            Dim p As TreeNode = target
            While p IsNot Nothing
                If p Is _DraggedNode Then Return DragDropEffects.None
                p = p.Parent
            End While
            Return DragDropEffects.Move
        End If
        ' Copy is the effect for file lists dragged in from outside.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then Return DragDropEffects.Copy
        Return DragDropEffects.None
    End Function
    Private Function DropTarget(e As DragEventArgs) As ComponentFactory.Krypton.Toolkit.KryptonTreeNode
        ' e.X and e.Y are screen coordinates, so they are converted before GetNodeAt, which
        ' returns Nothing over empty space.
        Return ZipTreeView.GetNodeAt(ZipTreeView.PointToClient(New Point(e.X, e.Y)))
    End Function
    ''' <summary>
    ''' The node's size leaves its old branch, then the target adds it as the Add... methods do:
    ''' the size goes up the new branch and the node inherits the target's settings.
    ''' </summary>
    Private Sub MoveNode(ByVal node As ComponentFactory.Krypton.Toolkit.KryptonTreeNode, ByVal target As IContainable)
        If TypeOf node Is FileNode Then
            ' The path that Delete returns is ignored here, so the file keeps its entry in
            ' _FilesList while it moves.
            DirectCast(node, FileNode).Delete()
            target.AddFileNode(node)
        Else
            ' The size is taken from the old parent before Remove, since the node's Parent is lost
            ' afterwards.
            DirectCast(node.Parent, IContainable).UpdateSize(-DirectCast(node, IContainable).Size)
            node.Remove()
            If TypeOf node Is FolderNode Then target.AddFolderNode(node) Else target.AddZipNode(node)
        End If
        ' Reselecting the moved node re-enables the tree and refreshes the buttons for its new
        ' place.
        SelectNode(node)
    End Sub

    Private Sub SetVisualState(ByVal state As DesignerVisualState)
        ' The designer's worker calls this too: the controls are changed on their own thread.
        If InvokeRequired Then Invoke(New Action(Of DesignerVisualState)(AddressOf SetVisualState), state) : Exit Sub
        Me.SuspendLayout()
        ' Every state sets the tree and every button explicitly, so no state depends on the one
        ' before. Only these two defaults are reset first.
        _IsCreating = False
        KCM_ConvertZip_Folder.Visible = True
        Select Case state
            Case DesignerVisualState.Initial
                ZipTreeView.Enabled = False

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
            Case DesignerVisualState.Suspended
                ZipTreeView.Enabled = False

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
            Case DesignerVisualState.FileNodeSelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
            Case DesignerVisualState.FolderNodeFullSelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
            Case DesignerVisualState.FolderNodeEmptySelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
            Case DesignerVisualState.ZipNodeFullSelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
            Case DesignerVisualState.ZipNodeEmptySelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
            Case DesignerVisualState.ZipFileNodeFullSelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                ' The root has no parent to take a folder, so converting it to a folder is hidden.
                KCM_ConvertZip_Folder.Visible = False
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
            Case DesignerVisualState.ZipFileNodeEmptySelected
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                KCM_ConvertZip_Folder.Visible = False
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.True
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
            Case DesignerVisualState.Creating
                ' The tree stays enabled so it can be browsed, but AfterSelect ignores selections
                ' and DropEffect refuses drops while this flag is set.
                _IsCreating = True
                ZipTreeView.Enabled = True

                BSHG_CreateZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_NewZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ConvertZip.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_NewFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFolder.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_ImportFiles.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False

                BSHG_Delete.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clear.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
                BSHG_Clean.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.False
        End Select
        Me.ResumeLayout()
        ' Set after the controls, so NodeSelected and callers read the state just applied.
        _VisualState = state
    End Sub
    Private Sub KCM_NewZip_SimpleZip_Click(sender As Object, e As EventArgs) Handles KCM_NewZip_SimpleZip.Click
        NewZip(ZipType.SimpleZip)
    End Sub
    Private Sub KCM_NewZip_SplitZip_Click(sender As Object, e As EventArgs) Handles KCM_NewZip_SplitZip.Click
        NewZip(ZipType.SplitZip)
    End Sub
    Private Sub KCM_NewZip_SfxZip_Click(sender As Object, e As EventArgs) Handles KCM_NewZip_SfxZip.Click
        NewZip(ZipType.SfxZip)
    End Sub
    ''' <summary>
    ''' A selected zip only changes its type, while a selected folder becomes a zip of that type.
    ''' </summary>
    Private Sub KCM_ConvertZip_SimpleZip_Click(sender As Object, e As EventArgs) Handles KCM_ConvertZip_SimpleZip.Click
        If TypeOf Me.SelectedNode Is ZipNode Then
            ConvertZip(ZipType.SimpleZip)
        ElseIf TypeOf Me.SelectedNode Is FolderNode Then
            ConvertFolderToZip(ZipType.SimpleZip)
        End If
    End Sub
    Private Sub KCM_ConvertZip_SplitZip_Click(sender As Object, e As EventArgs) Handles KCM_ConvertZip_SplitZip.Click
        If TypeOf Me.SelectedNode Is ZipNode Then
            ConvertZip(ZipType.SplitZip)
        ElseIf TypeOf Me.SelectedNode Is FolderNode Then
            ConvertFolderToZip(ZipType.SplitZip)
        End If
    End Sub
    Private Sub KCM_ConvertZip_SfxZip_Click(sender As Object, e As EventArgs) Handles KCM_ConvertZip_SfxZip.Click
        If TypeOf Me.SelectedNode Is ZipNode Then
            ConvertZip(ZipType.SfxZip)
        ElseIf TypeOf Me.SelectedNode Is FolderNode Then
            ConvertFolderToZip(ZipType.SfxZip)
        End If
    End Sub
    Private Sub KCM_ConvertZip_Folder_Click(sender As Object, e As EventArgs) Handles KCM_ConvertZip_Folder.Click
        ' Only zips can become folders; for the root this item is hidden.
        If TypeOf Me.SelectedNode Is ZipNode Then
            ConvertZipToFolder()
        End If
    End Sub
    Private Sub BSHG_NewFolder_Click(sender As Object, e As EventArgs) Handles BSHG_NewFolder.Click
        NewFolder()
    End Sub
    Private Sub BSHG_ImportFolder_Click(sender As Object, e As EventArgs) Handles BSHG_ImportFolder.Click
        Me.FBD.RootFolder = Environment.SpecialFolder.Desktop
        Me.FBD.Description = "Zipper" & vbNewLine & "Choose The Folder You Want To Import."
        Dim result As DialogResult = Me.FBD.ShowDialog
        ' Cancelling the chooser leaves the design unchanged.
        If result = DialogResult.OK Then ImportFolder(FBD.SelectedPath)
    End Sub
    Private Sub BSHG_ImportFiles_Click(sender As Object, e As EventArgs) Handles BSHG_ImportFiles.Click
        Dim result As DialogResult = OFD.ShowDialog
        ' Every selected file goes to one import job.
        If result = DialogResult.OK Then ImportFiles(OFD.FileNames)
    End Sub
    Private Sub BSHG_Delete_Click(sender As Object, e As EventArgs) Handles BSHG_Delete.Click
        Me._RequestedAction = DesignAction.Delete
        Me.ShowActionDialog()
    End Sub
    Private Sub BSHG_Clear_Click(sender As Object, e As EventArgs) Handles BSHG_Clear.Click
        Me._RequestedAction = DesignAction.Clear
        Me.ShowActionDialog()
    End Sub
    Private Sub BSHG_Clean_Click(sender As Object, e As EventArgs) Handles BSHG_Clean.Click
        Me._RequestedAction = DesignAction.Clean
        Me.ShowActionDialog()
    End Sub
    ''' <summary>
    ''' Only records the folder and raises InnerZipsCreationRequested. CreateInnerZips starts the
    ''' work, and _RootZipLocation reaches ZipCreationRequested once no inner zips remain.
    ''' </summary>
    Private Sub BSHG_CreateZip_Click(sender As Object, e As EventArgs) Handles BSHG_CreateZip.Click
        Me.FBD.RootFolder = Environment.SpecialFolder.Desktop
        Me.FBD.Description = "Zipper" & vbNewLine & "Choose The Location Where To Save Your Zip File."
        Dim result As DialogResult = Me.FBD.ShowDialog
        If result = DialogResult.OK Then
            _RootZipLocation = Me.FBD.SelectedPath
            RaiseEvent InnerZipsCreationRequested(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Empty until the CreateZip button's folder choice is accepted.
    ''' </summary>
    Private _RootZipLocation As String = ""

    Public Event InnerZipsCreationRequested As EventHandler(Of EventArgs)

    ''' <summary>
    ''' A new list for each CreateInnerZips call; each finished inner zip adds its TempZipLocation.
    ''' </summary>
    Private _TempsLocations As List(Of String)

    Public ReadOnly Property TempsLocations As List(Of String)
        Get
            Return _TempsLocations
        End Get
    End Property

    Private _Filters As List(Of Filter)
    ''' <summary>
    ''' The counts shown as (saved / total) while inner zips are made.
    ''' </summary>
    Private _InnersCount As Integer
    Private _InnersSaved As Integer

    ''' <summary>
    ''' Counts the inner zips up front for progress, keeps the filters for every maker, enters
    ''' Creating so the tree can't be changed, and starts the makers. With 3 inner zips the heading
    ''' first reads (0 / 3).
    ''' </summary>
    Public Sub CreateInnerZips(ByVal filters As List(Of Filter))
        _TempsLocations = New List(Of String)
        _InnersSaved = 0
        _InnersCount = Me.RootZipNode.InnerZipNodes.Count
        Me.ShowInnerZipsStats()
        _Filters = filters
        Me.SetVisualState(DesignerVisualState.Creating)
        Me.StartReadyInnerZipNodes()
    End Sub
    ''' <summary>
    ''' Called again after each inner zip finishes. That zip has been replaced by its files, so the
    ''' list shrinks. Once it is empty, the root itself is requested. A node whose maker can't make
    ''' yet is passed over until a later call.
    ''' </summary>
    Private Sub StartReadyInnerZipNodes()
        Dim izns As List(Of ZipNode) = Me.RootZipNode.InnerZipNodes
        If izns.Count > 0 Then
            For Each izn As ZipNode In izns
                If izn.Maker.CanMakeZip Then
                    ' The handler removes itself in SomeInnerZipNodeCreated once that node's zip
                    ' is saved.
                    AddHandler izn.InnerZipNodeCreated, AddressOf SomeInnerZipNodeCreated
                    If izn.Maker.CanMakeZip Then
                        izn.Maker.MakeSaveZip(_Filters)
                        ' The node is collapsed as its making starts.
                        izn.Collapse(False)
                    End If
                End If
            Next
        Else
            RaiseEvent ZipCreationRequested(Me, New ZipCreationRequestedEventArgs(Me.RootZipNode, _RootZipLocation))
        End If
    End Sub
    ''' <summary>
    ''' Runs when an inner zip's maker finishes. It detaches, adds icons for the replacement files,
    ''' records the temp file, replaces the node, counts it, and starts the next round.
    ''' </summary>
    Private Sub SomeInnerZipNodeCreated(ByVal sender As Object, ByVal e As ZipSavingFinishedEventArgs)
        RemoveHandler DirectCast(sender, ZipNode).InnerZipNodeCreated, AddressOf SomeInnerZipNodeCreated
        Dim replacementfilespaths As New List(Of String)
        For Each x As FileNode In e.ReplacementFilesNodes
            replacementfilespaths.Add(x.SourcePath)
        Next
        ' Icons are added before Replace puts the replacement files into the tree.
        Me.UpdateImagesList(replacementfilespaths.ToArray)
        ' The temp location is read while the node still exists, before Replace deletes it.
        _TempsLocations.Add(DirectCast(sender, ZipNode).Maker.TempZipLocation)
        ' Replace adds the files to the zip's parent with the zip's own entry settings, then
        ' deletes the zip node.
        DirectCast(sender, ZipNode).Replace(e.ReplacementFilesNodes)
        ' With 3 inner zips, the first finish shows (1 / 3).
        _InnersSaved += 1
        ShowInnerZipsStats()
        StartReadyInnerZipNodes()
    End Sub

    Private Sub ShowInnerZipsStats()
        ' For example, 2 saved of 3 reads (2 / 3).
        Me.KHG.ValuesPrimary.Description = String.Format("({0} / {1})", _InnersSaved, _InnersCount)
    End Sub
End Class
