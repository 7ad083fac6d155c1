Imports System.IO
Imports System.Windows.Forms
Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' Represents a folder in zippo
''' </summary>
Public Class FolderNode
    Inherits KryptonTreeNode
    Implements IContainable
    Implements ISettable

    'fields
    Private _Size As Long
    Private _EntrySettings As EntrySettings
    'CONSTRUCTOR
    ''' <summary>
    ''' Creates a new folder node
    ''' </summary>
    Public Sub New()
        Control.CheckForIllegalCrossThreadCalls = False
        MyBase.Text = "Folder"
        ' _Size is still 0 here, so a new folder shows a zero size until content is added.
        MyBase.LongText = Utilities.StringFromSize(_Size)
        MyBase.ImageKey = "folder"
        MyBase.SelectedImageKey = "folder"
        _EntrySettings = New EntrySettings
    End Sub

    ''' <summary>
    ''' Creates a new folder node, and imports the contents of the specified path
    ''' </summary>
    Public Sub New(ByVal folderpath As String)
        Me.New()

        Dim di As New DirectoryInfo(folderpath)
        MyBase.Text = di.Name

        Dim fn As FileNode
        ' This node has no parent yet, so sizes add up only locally. AddFolderNode later passes
        ' the total to the parent in one step. Children inherit default settings here and are
        ' updated once this node is attached.
        For Each fi As FileInfo In di.EnumerateFiles
            fn = New FileNode(fi.FullName)
            Me.AddFileNode(fn)
        Next
        Dim fon As FolderNode
        For Each filef As DirectoryInfo In di.EnumerateDirectories
            fon = New FolderNode(filef.FullName)
            Me.AddFolderNode(fon)
        Next

    End Sub

    'PROPERTIES
    ''' <summary>
    ''' Gets the size of the content of the node
    ''' </summary>
    Public ReadOnly Property Size As Long Implements IContainable.Size
        Get
            Return _Size
        End Get
    End Property

    Public Sub UpdateSize(ByVal sizediff As Long) Implements IContainable.UpdateSize
        ' Every ancestor receives the same difference, so a folder's size stays the sum of the
        ' files below it. Deleting a 10240-byte file under zip > a > b lowers b, a and zip by
        ' 10240 each.
        _Size += sizediff
        MyBase.LongText = Utilities.StringFromSize(_Size)
        If Not Me.Parent Is Nothing Then
            DirectCast(Me.Parent, IContainable).UpdateSize(sizediff)
        End If
    End Sub


    ''' <summary>
    ''' Returns a list of all the FileNodes contained in the current node
    ''' </summary>
    Public ReadOnly Property FilesNodes As List(Of FileNode) Implements IContainable.FilesNodes
        Get
            Dim lst As New List(Of FileNode)
            For Each node As KryptonTreeNode In Me.Nodes
                If TypeOf node Is FileNode Then
                    lst.Add(node)
                End If
            Next
            Return lst
        End Get
    End Property

    ''' <summary>
    ''' Returns a list of all the FolderNodes contained in the current node
    ''' </summary>
    Public ReadOnly Property FoldersNodes As List(Of FolderNode) Implements IContainable.FoldersNodes
        Get
            Dim lst As New List(Of FolderNode)
            For Each node As KryptonTreeNode In Me.Nodes
                If TypeOf node Is FolderNode Then
                    lst.Add(node)
                End If
            Next
            Return lst
        End Get
    End Property

    ''' <summary>
    ''' Returns a list of all the ZipNodes contained in the current node
    ''' </summary>
    Public ReadOnly Property ZipNodes As List(Of ZipNode) Implements IContainable.ZipNodes
        Get
            Dim lst As New List(Of ZipNode)
            For Each node As KryptonTreeNode In Me.Nodes
                If TypeOf node Is ZipNode Then
                    lst.Add(node)
                End If
            Next
            Return lst
        End Get
    End Property

    ''' <summary>
    ''' Gets a list of all the ZipNodes contained in the current node and their childs
    ''' </summary>
    Public ReadOnly Property InnerZipNodes As List(Of ZipNode) Implements IContainable.InnerZipNodes
        Get
            Dim lst As New List(Of ZipNode)
            lst.AddRange(Me.ZipNodes)
            ' This covers zips nested inside zips and inside folders, at any depth.
            For Each zn In Me.ZipNodes
                lst.AddRange(zn.InnerZipNodes)
            Next
            For Each fon In Me.FoldersNodes
                lst.AddRange(fon.InnerZipNodes)
            Next
            Return lst
        End Get
    End Property

    ''' <summary>
    ''' Gets a list of all the FileNode contained in the current node and inside childs
    ''' </summary>
    Public ReadOnly Property InnerFilesNode As List(Of FileNode) Implements IContainable.InnerFilesNode
        Get
            Dim lst As New List(Of FileNode)
            ' This does not descend into ZipNodes, so files inside nested zips are not listed.
            lst.AddRange(Me.FilesNodes)
            For Each fon In Me.FoldersNodes
                lst.AddRange(fon.InnerFilesNode)
            Next
            Return lst
        End Get
    End Property

    ''' <summary>
    ''' Gets the index of a new ZipNode inside
    ''' </summary>
    Private Function NewZipNodeIndex() As Integer
        ' Children are kept in the order ZipNodes, FolderNodes, FileNodes. With [z1, z2, f1,
        ' file], a new zip goes at 2 and a new folder at 3.
        If Me.ZipNodes.Count = 0 Then
            Return 0
        Else
            Return Me.Nodes.IndexOf(Me.ZipNodes.Last) + 1
        End If
    End Function

    ''' <summary>
    ''' Gets the index of a new FolderNode inside
    ''' </summary>
    Private Function NewFolderNodeIndex() As Integer
        If Me.ZipNodes.Count = 0 Then
            If Me.FoldersNodes.Count = 0 Then
                Return 0
            Else
                Return Me.Nodes.IndexOf(Me.FoldersNodes.Last) + 1
            End If
        Else
            If Me.FoldersNodes.Count = 0 Then
                Return Me.NewZipNodeIndex()
            End If
            Return Me.Nodes.IndexOf(Me.FoldersNodes.Last) + 1
        End If
    End Function

    ''' <summary>
    ''' Adds a FileNode to the current node
    ''' </summary>
    Public Sub AddFileNode(ByVal fn As FileNode) Implements IContainable.AddFileNode
        ' Add appends after zips and folders. InheritEntrySettings needs the parent set, so it
        ' must follow Add.
        Me.Nodes.Add(fn)
        Me.UpdateSize(fn.Size)
        fn.InheritEntrySettings()
    End Sub

    ''' <summary>
    ''' Adds a FolderNode to the current node
    ''' </summary>
    Public Sub AddFolderNode(ByVal fn As FolderNode) Implements IContainable.AddFolderNode
        Me.Nodes.Insert(Me.NewFolderNodeIndex, fn)
        Me.UpdateSize(fn.Size)
        fn.InheritEntrySettings()
        ' This pushes the settings just inherited down to content imported before this folder had
        ' a parent.
        fn.UpdateChildsEntrySettings()
    End Sub

    ''' <summary>
    ''' Adds a ZipNode to the current node
    ''' </summary>
    Public Sub AddZipNode(ByVal zn As ZipNode) Implements IContainable.AddZipNode
        Me.Nodes.Insert(Me.NewZipNodeIndex, zn)
        Me.UpdateSize(zn.Size)
        zn.InheritEntrySettings()
        zn.UpdateChildsEntrySettings()
    End Sub



    ''' <summary>
    ''' Deletes all the nodes contained on the current node that doesn't exists anymore
    ''' </summary>
    Public Function Clean() As List(Of String) Implements IContainable.Clean
        Dim L As New List(Of String)
        ' The child lists are new copies, so deleting nodes inside the loop does not disturb the
        ' enumeration.
        For Each fn As FileNode In Me.FilesNodes
            If Not File.Exists(fn.SourcePath) Then
                L.Add(fn.Delete)
            End If
        Next

        For Each fon As FolderNode In Me.FoldersNodes
            ' A zero-size subfolder is removed without being scanned, and its paths are added to
            ' the list.
            If fon.Size = 0 Then
                L.AddRange(fon.Delete())
            Else
                L.AddRange(fon.Clean())
            End If
        Next

        For Each zn As ZipNode In Me.ZipNodes
            If zn.Size = 0 Then
                L.AddRange(zn.Delete())
            Else
                L.AddRange(zn.Clean())
            End If
        Next

        ' This applies to the node Clean was called on as well, and the paths its Delete returns
        ' are kept.
        If Me.Size = 0 Then L.AddRange(Me.Delete())

        Return L
    End Function


    ''' <summary>
    ''' Clears the content of the current node
    ''' </summary>
    Public Function Clear() As List(Of String) Implements IContainable.Clear
        ' This node itself stays. Each removed file lowers this node's size and its ancestors'
        ' through UpdateSize.
        Dim L As New List(Of String)
        For Each fn As FileNode In Me.FilesNodes
            L.Add(fn.Delete)
        Next

        For Each fon As FolderNode In Me.FoldersNodes
            L.AddRange(fon.Delete())
        Next

        For Each zn As ZipNode In Me.ZipNodes
            L.AddRange(zn.Delete())
        Next

        Return L
    End Function

    ''' <summary>
    ''' Deletes contained nodes and the current node
    ''' </summary>
    Public Function Delete() As List(Of String) Implements IContainable.Delete
        ' Children are removed first, while this node is still attached, so their sizes reach
        ' every ancestor. This node never subtracts its own size.
        Dim L As New List(Of String)
        For Each fn As FileNode In Me.FilesNodes
            L.Add(fn.Delete())
        Next

        For Each fon As FolderNode In Me.FoldersNodes
            L.AddRange(fon.Delete())
        Next

        For Each zn As ZipNode In Me.ZipNodes
            L.AddRange(zn.Delete())
        Next

        Me.Remove()

        Return L

    End Function


    'ISettable
    Public ReadOnly Property EntrySettings As EntrySettings Implements ISettable.EntrySettings
        Get
            Return _EntrySettings
        End Get
    End Property

    Public Sub InheritEntrySettings() Implements ISettable.InheritEntrySettings
        ' The comment belongs to this entry alone, so it survives the copy from the parent.
        Dim oldcomment As String = Me.EntrySettings.Comment
        If Not Me.Parent Is Nothing Then
            If TypeOf MyBase.Parent Is FolderNode Then
                Me.EntrySettings.CopyFrom(DirectCast(Me.Parent, FolderNode).EntrySettings)
            ElseIf TypeOf MyBase.Parent Is ZipNode Then
                Me.EntrySettings.CopyFrom(DirectCast(Me.Parent, ZipNode).ZipSettings.MakeEntrySettings())
            End If
        End If
        Me.EntrySettings.Comment = oldcomment
    End Sub

    Public Sub UpdateChildsEntrySettings() Implements IContainable.UpdateChildsEntrySettings

        For Each fnode In Me.FilesNodes
            fnode.InheritEntrySettings()
        Next

        For Each fonode In Me.FoldersNodes
            ' Each folder inherits before updating its own children, so they copy the new values.
            ' ZipNodes only take their own settings here.
            fonode.InheritEntrySettings()
            fonode.UpdateChildsEntrySettings()
        Next

        For Each znode In Me.ZipNodes
            znode.InheritEntrySettings()
        Next

    End Sub

End Class
