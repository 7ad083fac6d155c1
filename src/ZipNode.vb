' Represents a zip archive as a node in a Krypton tree, holding file, folder and nested zip child
' nodes. Each add places the child, adds its byte size to this node and every ancestor through
' UpdateSize, then has the child inherit entry settings from its new parent. Clean, Clear and
' Delete work recursively and gather the strings returned by the children's Delete calls. An
' InnerZipMaker created with the node reports state changes, and on "Finished" the node raises
' InnerZipNodeCreated with the resulting file nodes.
Imports ComponentFactory.Krypton.Toolkit

Public Class ZipNode
    Inherits KryptonTreeNode
    Implements IContainable
    Implements ISettable
    ' ###############################################
    ' ### Obligatoire pour utilisation du InvokeRequired
    Sub New(ByVal type As ZipType)
        ' Turns off the cross-thread check for every control in the process, so the maker's state
        ' handler can set LongText and refresh the TreeView directly.
        Control.CheckForIllegalCrossThreadCalls = False
        Me.Type = type
        ' The shared counter gives each node a distinct default name: the first is "Zip File 0",
        ' the next "Zip File 1".
        Me.Text = "Zip File " & ZipsCount
        ZipsCount += 1
        Me.LongText = StringFromSize(_Size)
        ' A nested zip is itself stored with no compression, and InheritEntrySettings applies None
        ' again after each copy.
        _EntrySettings = New EntrySettings With {.Method = Ionic.Zip.CompressionMethod.None, .Level = Ionic.Zlib.CompressionLevel.None}
        _ZipSettings = New ZipSettings
        _Maker = New InnerZipMaker(Me)
    End Sub
    ' ################################################
    ' ############### Static parameters ##############
    ' ################################################
    Private Shared ZipsCount As Integer = 0
    Private _Type As ZipType
    Public Property Type() As ZipType
        Get
            Return _Type
        End Get
        Set(ByVal value As ZipType)
            _Type = value
            ' Setting Type keeps the icon in step with the zip type, for both the normal and the
            ' selected state.
            ImageKey = Utilities.ImageKey(_Type)
            SelectedImageKey = Utilities.ImageKey(_Type)
        End Set
    End Property
    Private _IsRootZipNode As Boolean
    Public Property IsRootZipNode() As Boolean
        Get
            Return Me._IsRootZipNode
        End Get
        Set(ByVal value As Boolean)
            Me._IsRootZipNode = value
        End Set
    End Property
    ' ################################################
    ' ######## IsContainable interface ###############
    ' ################################################
    Public Sub Replace(ByVal fnl As Generic.List(Of FileNode))
        ' Requires a parent that implements IContainable, because the files are moved up into that
        ' container.
        Dim container As IContainable = Me.Parent
        For Each fn In fnl
            container.AddFileNode(fn)
            ' The copy runs after AddFileNode, so this zip's settings replace whatever the file
            ' inherited from its new container.
            fn.EntrySettings.CopyFrom(EntrySettings)
        Next
        ' Removes this node and any children still attached to it.
        Delete()
    End Sub
    Private _Size As Long
    Public ReadOnly Property Size() As Long Implements IContainable.Size
        Get
            Return _Size
        End Get
    End Property
    Public Sub UpdateSize(ByVal sizediff As Long) Implements IContainable.UpdateSize
        ' sizediff may be negative, so removals shrink the size the same way.
        _Size = _Size + sizediff
        _ZipSettings.Splitting.Size = _Size
        Me.LongText = StringFromSize(_Size)
        ' Walks up the ancestors: adding a 100-byte file to a zip inside a folder raises both the
        ' zip and the folder by 100.
        If Me.Parent IsNot Nothing Then CType(Me.Parent, IContainable).UpdateSize(sizediff)
    End Sub
    Public ReadOnly Property FilesNodes() As Generic.List(Of FileNode) Implements IContainable.FilesNodes
        Get
            Dim result As New Generic.List(Of FileNode)
            ' Returns a new list on each call, so callers may delete nodes while iterating over
            ' the result.
            For Each fn As KryptonTreeNode In Nodes
                If TypeOf fn Is FileNode Then result.Add(fn)
            Next
            Return result
        End Get
    End Property
    Public ReadOnly Property FoldersNodes() As Generic.List(Of FolderNode) Implements IContainable.FoldersNodes
        Get
            Dim result As New Generic.List(Of FolderNode)
            For Each fn As KryptonTreeNode In Nodes
                If TypeOf fn Is FolderNode Then result.Add(fn)
            Next
            Return result
        End Get
    End Property
    Public ReadOnly Property ZipNodes() As Generic.List(Of ZipNode) Implements IContainable.ZipNodes
        Get
            Dim result As New Generic.List(Of ZipNode)
            For Each fn As KryptonTreeNode In Nodes
                If TypeOf fn Is ZipNode Then result.Add(fn)
            Next
            Return result
        End Get
    End Property
    ''' <summary>
    ''' Direct child zips come first, then their descendants, then zips found inside folders; a zip
    ''' nested two levels deep follows all the direct ones.
    ''' </summary>
    Public ReadOnly Property InnerZipNodes() As Generic.List(Of ZipNode) Implements IContainable.InnerZipNodes
        Get
            Dim l As New Generic.List(Of ZipNode)
            l.AddRange(ZipNodes)
            For Each zn In ZipNodes
                l.AddRange(zn.InnerZipNodes)
            Next
            For Each fn In FoldersNodes
                l.AddRange(fn.InnerZipNodes)
            Next
            Return l
        End Get
    End Property
    ''' <summary>
    ''' Descends only through folders, so files inside nested zips are not included.
    ''' </summary>
    Public ReadOnly Property InnerFilesNode() As Generic.List(Of FileNode) Implements IContainable.InnerFilesNode
        Get
            Dim l As New Generic.List(Of FileNode)
            l.AddRange(FilesNodes)
            For Each fn In FoldersNodes
                l.AddRange(fn.InnerFilesNode)
            Next
            Return l
        End Get
    End Property
    ''' <summary>
    ''' Children [Z1, F1, file] give index 1 for a new zip; with no zip children, new zips go to
    ''' index 0.
    ''' </summary>
    Private Function NewZipNodeIndex() As Integer
        If ZipNodes.Count = 0 Then
            Return 0
        Else
            Return Me.Nodes.IndexOf(ZipNodes.Last) + 1
        End If
    End Function
    ''' <summary>
    ''' For the same children this gives index 2; with no folder children a new folder goes to index
    ''' 0, ahead of any zips.
    ''' </summary>
    Private Function NewFolderNodeIndex() As Integer
        If FoldersNodes.Count = 0 Then
            Return 0
        Else
            Return Me.Nodes.IndexOf(FoldersNodes.Last) + 1
        End If
    End Function
    ''' <summary>
    ''' Adding comes before InheritEntrySettings because inheriting reads Parent.
    ''' </summary>
    Public Sub AddFileNode(ByVal fn As FileNode) Implements IContainable.AddFileNode
        Me.Nodes.Add(fn)
        UpdateSize(fn.Size)
        fn.InheritEntrySettings()
    End Sub
    Public Sub AddFolderNode(ByVal fn As FolderNode) Implements IContainable.AddFolderNode
        Me.Nodes.Insert(NewFolderNodeIndex(), fn)
        UpdateSize(fn.Size)
        fn.InheritEntrySettings()
        ' Folders and zips also push their settings down to their own children after inheriting.
        fn.UpdateChildsEntrySettings()
    End Sub
    Public Sub AddZipNode(ByVal zn As ZipNode) Implements IContainable.AddZipNode
        Me.Nodes.Insert(NewZipNodeIndex(), zn)
        UpdateSize(zn.Size)
        zn.InheritEntrySettings()
        zn.UpdateChildsEntrySettings()
    End Sub
    Public Function Clean() As Generic.List(Of String) Implements IContainable.Clean
        Dim result As New Generic.List(Of String)
        For Each fn In FilesNodes
            ' A file whose source path no longer exists on disk is deleted.
            If IO.File.Exists(fn.SourcePath) = False Then result.Add(fn.Delete())
        Next
        For Each fn In FoldersNodes
            ' Empty folders and zips are deleted, and their results added to the returned list.
            If fn.Size = 0 Then
                result.AddRange(fn.Delete())
            Else
                result.AddRange(fn.Clean)
            End If
        Next
        For Each zn In ZipNodes
            If zn.Size = 0 Then
                result.AddRange(zn.Delete())
            Else
                result.AddRange(zn.Clean)
            End If
        Next
        ' After pruning, a zip left with size 0 deletes itself as well.
        If Me.Size = 0 Then result.AddRange(Delete())
        Return result
    End Function
    ''' <summary>
    ''' Same removal as Delete, except this node stays in the tree.
    ''' </summary>
    Public Function Clear() As Generic.List(Of String) Implements IContainable.Clear
        Dim result As New Generic.List(Of String)
        For Each fn In FilesNodes
            result.Add(fn.Delete())
        Next
        For Each fn In FoldersNodes
            result.AddRange(fn.Delete())
        Next
        For Each zn In ZipNodes
            result.AddRange(zn.Delete)
        Next
        Return result
    End Function
    Public Function Delete() As Generic.List(Of String) Implements IContainable.Delete
        Dim result As New Generic.List(Of String)
        For Each fn In FilesNodes
            result.Add(fn.Delete())
        Next
        For Each fn In FoldersNodes
            result.AddRange(fn.Delete)
        Next
        For Each zn In ZipNodes
            result.AddRange(zn.Delete)
        Next
        ' Detaches this node only after all its children have been deleted.
        Me.Remove()
        Return result
    End Function
    Private _EntrySettings As EntrySettings
    Public ReadOnly Property EntrySettings() As EntrySettings Implements ISettable.EntrySettings
        Get
            Return _EntrySettings
        End Get
    End Property
    Public Sub InheritEntrySettings() Implements ISettable.InheritEntrySettings
        ' The comment is saved because CopyFrom would overwrite it; method and level are also
        ' forced back to None.
        Dim FileComment As String = EntrySettings.Comment
        If Parent IsNot Nothing Then
            If TypeOf Parent Is FolderNode Then
                EntrySettings.CopyFrom(DirectCast(Parent, FolderNode).EntrySettings)
            ElseIf TypeOf Parent Is ZipNode Then
                ' Under a zip parent, the settings come from its ZipSettings.MakeEntrySettings
                ' rather than from its EntrySettings.
                EntrySettings.CopyFrom(DirectCast(Parent, ZipNode).ZipSettings.MakeEntrySettings)
            End If
        End If
        EntrySettings.Method = Ionic.Zip.CompressionMethod.None
        EntrySettings.Level = Ionic.Zlib.CompressionLevel.None
        EntrySettings.Comment = FileComment
    End Sub
    Public Sub UpdateChildsEntrySettings() Implements IContainable.UpdateChildsEntrySettings
        For Each fn In FilesNodes
            fn.InheritEntrySettings()
        Next
        For Each fn In FoldersNodes
            fn.InheritEntrySettings()
            fn.UpdateChildsEntrySettings()
        Next
        ' Only the nested zip's own settings are refreshed here; its children keep theirs.
        For Each zn In ZipNodes
            zn.InheritEntrySettings()
        Next
    End Sub
    Private _ZipSettings As ZipSettings
    Public ReadOnly Property ZipSettings() As ZipSettings
        Get
            Return _ZipSettings
        End Get
    End Property
    Private WithEvents _Maker As InnerZipMaker
    Public ReadOnly Property Maker() As InnerZipMaker
        Get
            Return _Maker
        End Get
    End Property
    Private Sub _Maker_InnerZipMakerStateChanged(ByVal sender As Object, ByVal e As InnerZipMakerStateChanged) Handles _Maker.InnerZipMakerStateChanged
        ' The maker's state string is shown as the node's long text.
        Me.LongText = e.State
        TreeView.Refresh()
        If e.State = "Finished" Then
            ' On "Finished", the event data is read as the list of file nodes that the event
            ' passes on.
            Dim l As Generic.List(Of FileNode) = e.Data
            RaiseEvent InnerZipNodeCreated(Me, New ZipSavingFinishedEventArgs(Me, l))
        End If
    End Sub
    Public Event InnerZipNodeCreated As EventHandler(Of ZipSavingFinishedEventArgs)
End Class
