' Defines the EventArgs types that carry data between the zip-building and tree-designer parts of
' the program. They cover state changes, node selection, root node creation and renaming, creation
' requests, entry readiness, progress, save errors and save completion. Each class takes its
' values in the constructor and exposes them only through read-only properties, so handlers cannot
' reassign what the raiser sent. Reference-typed values such as the nodes, the exception and the
' list are stored as given, not copied.
Imports ComponentFactory.Krypton

''' <summary>
''' Pairs a free-form state string with an untyped payload; a handler has to rely on State to know
''' which type to cast Data to.
''' </summary>
Public Class InnerZipMakerStateChanged : Inherits EventArgs
    Public Sub New(ByVal state As String, ByVal data As Object)
        _State = state
        _Data = data
    End Sub
    Private _State As String
    Public ReadOnly Property State As String
        Get
            Return _State
        End Get
    End Property
    Private _Data As Object
    Public ReadOnly Property Data As Object
        Get
            Return _Data
        End Get
    End Property
End Class

''' <summary>
''' Reports a node chosen in a Krypton tree view together with the DesignerVisualState value that
''' the raiser passes in.
''' </summary>
Public Class NodeSelectedEventArgs : Inherits EventArgs
    Public Sub New(ByVal selectednode As Toolkit.KryptonTreeNode, ByVal visualstate As DesignerVisualState)
        _SelectedNode = selectednode
        _VisualState = visualstate
    End Sub
    Private _SelectedNode As Toolkit.KryptonTreeNode
    Public ReadOnly Property SelectedNode As Toolkit.KryptonTreeNode
        Get
            Return _SelectedNode
        End Get
    End Property
    Private _VisualState As DesignerVisualState
    Public ReadOnly Property VisualState As DesignerVisualState
        Get
            Return _VisualState
        End Get
    End Property
End Class

Public Class RootZipNodeCreatedEventArgs : Inherits EventArgs
    Public Sub New(ByVal zipnode As ZipNode)
        _RootZipNode = zipnode
    End Sub
    Private _RootZipNode As ZipNode
    Public ReadOnly Property RootZipNode As ZipNode
        Get
            Return _RootZipNode
        End Get
    End Property
End Class

Public Class RootZipNodeRenamedEventArgs : Inherits EventArgs
    Public Sub New(ByVal nodename As String)
        _NodeName = nodename
    End Sub
    Private _NodeName As String
    Public ReadOnly Property NodeName As String
        Get
            Return _NodeName
        End Get
    End Property
End Class

''' <summary>
''' Bundles the root node of the tree to be zipped with the target path string; the path is kept
''' exactly as passed, without validation.
''' </summary>
Public Class ZipCreationRequestedEventArgs : Inherits EventArgs
    Public Sub New(ByVal rootzipnode As ZipNode, ByVal ziplocation As String)
        _RootZipNode = rootzipnode
        _Location = ziplocation
    End Sub
    Private _RootZipNode As ZipNode
    Public ReadOnly Property RootZipNode As ZipNode
        Get
            Return _RootZipNode
        End Get
    End Property
    Private _Location As String
    Public ReadOnly Property Location As String
        Get
            Return _Location
        End Get
    End Property
End Class

Public Class ZipEntryReadyEventArgs : Inherits EventArgs
    Public Sub New(ByVal entryfilename As String)
        _EntryFileName = entryfilename
    End Sub
    Private _EntryFileName As String
    Public ReadOnly Property EntryFileName As String
        Get
            Return _EntryFileName
        End Get
    End Property
End Class

''' <summary>
''' Carries progress counters for byte size and entry count, plus their ratio, which is computed
''' once at construction.
''' </summary>
Public Class ZipMakingEventArgs : Inherits EventArgs
    Public Sub New(ByVal addedsize As Long, ByVal totalsize As Long, ByVal addedentries As Long, ByVal totalentries As Long)
        _AddedSize = addedsize
        _TotalSize = totalsize
        _AddedEntries = addedentries
        _TotalEntries = totalentries
        ' VB's / on two Longs yields a Double, so this is a fraction, not a percentage: 250 of
        ' 1000 gives 0.25. A TotalSize of 0 produces Infinity, or NaN when AddedSize is also 0,
        ' instead of an exception.
        _MakePercent = addedsize / totalsize
    End Sub
    Private _AddedSize As Long
    Public ReadOnly Property AddedSize As Long
        Get
            Return _AddedSize
        End Get
    End Property
    Private _TotalSize As Long
    Public ReadOnly Property TotalSize As Long
        Get
            Return _TotalSize
        End Get
    End Property
    Private _AddedEntries As Long
    Public ReadOnly Property AddedEntries As Long
        Get
            Return _AddedEntries
        End Get
    End Property
    Private _TotalEntries As Long
    Public ReadOnly Property TotalEntries As Long
        Get
            Return _TotalEntries
        End Get
    End Property
    Private _MakePercent As Double
    Public ReadOnly Property MakePercent As Double
        Get
            Return _MakePercent
        End Get
    End Property
End Class

''' <summary>
''' Carries the exception from a failed save to handlers.
''' </summary>
Public Class ZipSavingErrorOccuredEventArgs : Inherits EventArgs
    Public Sub New(ByVal occurederror As Exception)
        _OccuredError = occurederror
    End Sub
    Private _OccuredError As Exception
    Public ReadOnly Property OccuredError As Exception
        Get
            Return _OccuredError
        End Get
    End Property
End Class

Public Class ZipSavingFinishedEventArgs : Inherits EventArgs
    ''' <summary>
    ''' The list reference is kept, so later changes to it by the sender are visible through
    ''' ReplacementFilesNodes.
    ''' </summary>
    Public Sub New(ByVal zipnode As ZipNode, ByVal replacementnodes As List(Of FileNode))
        _ZipFileNode = zipnode
        _ReplacementFilesNodes = replacementnodes
    End Sub
    Private _ZipFileNode As ZipNode
    Public ReadOnly Property ZipFileNode As ZipNode
        Get
            Return _ZipFileNode
        End Get
    End Property
    Private _ReplacementFilesNodes As List(Of FileNode)
    Public ReadOnly Property ReplacementFilesNodes As List(Of FileNode)
        Get
            Return _ReplacementFilesNodes
        End Get
    End Property
End Class
