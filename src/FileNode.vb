Imports System.IO
Imports System.Windows.Forms
Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' Represents a file in zippo
''' </summary>
Public Class FileNode
    Inherits KryptonTreeNode
    Implements ISettable

    'fields
    Private _Size As Long
    Private _SourcePath As String
    Private _EntrySettings As EntrySettings

    'CONSTRUCTOR
    ''' <summary>
    ''' Creates a new file node
    ''' </summary>
    ''' <param name="filepath">path of the file</param>
    Public Sub New(ByVal filepath As String)
        ' This is a shared flag, so it turns off cross-thread checks for every control in the
        ' process, not only this tree.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Size is read once here, so later changes to the file on disk are not reflected.
        ' FileInfo.Length throws if the file does not exist.
        _Size = (New FileInfo(filepath)).Length
        _SourcePath = filepath

        MyBase.Text = Path.GetFileName(_SourcePath)
        MyBase.LongText = Utilities.StringFromSize(_Size)

        Dim ext As String = Path.GetExtension(filepath)
        MyBase.ImageKey = ext
        MyBase.SelectedImageKey = ext

        _EntrySettings = New EntrySettings
    End Sub

    'PROPERTIES
    ''' <summary>
    ''' Gets the size of the file
    ''' </summary>
    Public ReadOnly Property Size As Long
        Get
            Return _Size
        End Get
    End Property

    ''' <summary>
    ''' Gets the original path of the file
    ''' </summary>
    Public ReadOnly Property SourcePath As String
        Get
            Return _SourcePath
        End Get
    End Property

    ''' <summary>
    ''' Gets the directory of the file on the archive
    ''' </summary>
    Public ReadOnly Property ZipPath As String
        Get
            Dim zipDir As String = ""
            ' Only FolderNode parents are walked, each name prepended. For zip > a > b this gives
            ' "a\b\", and a file directly under a ZipNode gives an empty string.
            If TypeOf MyBase.Parent Is ZipNode Then
                zipDir = ""
            Else
                Dim parentN As KryptonTreeNode = Me
                While TypeOf parentN.Parent Is FolderNode
                    zipDir = zipDir.Insert(0, parentN.Parent.Text & "\")
                    parentN = parentN.Parent
                End While
            End If
            Return zipDir
        End Get
    End Property

    ''' <summary>
    ''' Gets the full file path on the archive
    ''' </summary>
    Public ReadOnly Property FullZipPath As String
        Get
            Return Me.ZipPath & Path.GetFileName(_SourcePath)
        End Get
    End Property

    ''' <summary>
    ''' Deletes this node
    ''' </summary>
    Public Function Delete() As String
        Dim sp As String = Me.SourcePath

        If Not Me.Parent Is Nothing Then
            ' The size is subtracted before Remove because Parent is Nothing afterwards. The
            ' parent must implement IContainable.
            DirectCast(Me.Parent, IContainable).UpdateSize(-1 * Me.Size)
            MyBase.Remove()
        End If

        Return sp
    End Function

    'ISettable
    Public ReadOnly Property EntrySettings As EntrySettings Implements ISettable.EntrySettings
        Get
            Return _EntrySettings
        End Get
    End Property

    Public Sub InheritEntrySettings() Implements ISettable.InheritEntrySettings
        ' The comment belongs to this entry alone, so it is saved and restored around the copy.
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

End Class
