' Builds a zip archive from a ZipNode's files on one background worker, then saves it on a second
' worker into a temporary folder, reporting every stage through InnerZipMakerStateChanged as a
' text state plus a payload. MakeSaveZip starts the maker worker, which adds each file and applies
' entry settings and filters; its completion handler starts SaveZip only when adding succeeded.
' During saving, the library's SaveProgress events feed the byte counters and percentage, and the
' _CancelSaving flag is the shared signal that stops the save. The saver's completion handler
' turns that flag and _ZipSavingError into a Canceled, Error or Finished report.
Imports System.ComponentModel
Imports System.IO
Imports Ionic.Zip

Public Class InnerZipMaker
    Implements IDisposable
    Private _Filters As List(Of Filter)
    Private _ZipNode As ZipNode
    Private _ZipTotalSize As Long
    Private _ZipWrittenSize As Long
    Private _ZipPercent As Double
    ''' <summary>
    ''' Bytes of the current entry already added to _ZipWrittenSize, so each progress report adds
    ''' only the new part.
    ''' </summary>
    Private _LastEntryWrittenBytes As Long
    Public Sub New(zipnode As ZipNode)
        ' With the check off, Windows Forms does not throw when the handlers that run on worker
        ' threads, such as DoWork raising state events, touch controls.
        Control.CheckForIllegalCrossThreadCalls = False
        _ZipNode = zipnode
    End Sub
    ''' <summary>
    ''' CancelZip only sets the cancel flag, so a running save stops at its next SaveProgress event
    ''' rather than here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _BackMaker IsNot Nothing AndAlso _BackMaker.IsBusy Then _BackMaker.CancelAsync()
        If _BackSaver IsNot Nothing AndAlso _BackSaver.IsBusy Then CancelZip()
        If _ZipFile IsNot Nothing Then _ZipFile.Dispose()
    End Sub
#Region "Properties"
#Region "Zip Node"
    Public ReadOnly Property ZipNode As ZipNode
        Get
            Return _ZipNode
        End Get
    End Property
#End Region
#Region "Progress"
    Public ReadOnly Property ZipTotalSize As Long
        Get
            Return _ZipTotalSize
        End Get
    End Property
    Public ReadOnly Property ZipWrittenSize As Long
        Get
            Return _ZipWrittenSize
        End Get
    End Property
    Public ReadOnly Property ZipPercent As Double
        Get
            Return _ZipPercent
        End Get
    End Property
    Public ReadOnly Property TempZipLocation As String
        Get
            Return _ZipLocation
        End Get
    End Property
    Private Sub ResetProgressFields()
        _ZipTotalSize = 0
        _ZipWrittenSize = 0
        _ZipPercent = 0
        _LastEntryWrittenBytes = 0
    End Sub
    ''' <summary>
    ''' Example: an entry of 1000 bytes reported at 400 and then 1000 adds 400, then 600, and resets
    ''' the last count to 0 for the next entry; with a total of 4000 the percent becomes 0.25.
    ''' </summary>
    Private Sub UpdateBytes(entrywrittenbytes As Long, ByRef entrysize As Long)
        _ZipWrittenSize += (entrywrittenbytes - _LastEntryWrittenBytes)
        _ZipPercent = _ZipWrittenSize / _ZipTotalSize
        If entrywrittenbytes = entrysize Then
            _LastEntryWrittenBytes = 0
        Else
            _LastEntryWrittenBytes = entrywrittenbytes
        End If
    End Sub
#End Region
#Region "Zip File"
    Private WithEvents _ZipFile As ZipFile
    Public ReadOnly Property ZipFile As ZipFile
        Get
            Return _ZipFile
        End Get
    End Property
#End Region
#Region "Worker"
    Public ReadOnly Property IsWorking As Boolean
        Get
            Return _IsWorking
        End Get
    End Property
#End Region
#End Region
#Region "Members"
#Region "Zip Making"
    Private WithEvents _BackMaker As BackgroundWorker
    Private _IsWorking As Boolean = False
#End Region
#Region "Saving Background Worker"
    Private WithEvents _BackSaver As BackgroundWorker
#End Region
#Region "Saving Zip File Fields"
    Private _ZipPath As String
    Private _ZipLocation As String
    Private _CancelSaving As Boolean = False
    Private _ZipSavingError As Exception
#End Region
#End Region
#Region "Methods"
    ''' <summary>
    ''' True only when no worker is running and the node holds no nested zip nodes.
    ''' </summary>
    Public Function CanMakeZip() As Boolean
        If _IsWorking = False Then
            If _ZipNode.InnerZipNodes.Count = 0 Then Return True Else Return False
        Else
            Return False
        End If
    End Function
    Public Sub MakeSaveZip(filters As List(Of Filter))
        ResetProgressFields()
        _Filters = filters
        ' While files are added, zip errors go to the ZipError event; SaveZip switches this to
        ' Throw before saving.
        _BackMaker = New BackgroundWorker() With {.WorkerSupportsCancellation = True}
        If _ZipFile IsNot Nothing Then _ZipFile.Dispose()
        _ZipFile = New ZipFile
        _ZipFile.ZipErrorAction = ZipErrorAction.InvokeErrorEvent
        _ZipNode.ZipSettings.ApplyToZip(_ZipFile)
        ' Split settings apply only to split zips; general settings apply to every type.
        If _ZipNode.Type = ZipType.SplitZip Then _ZipNode.ZipSettings.Splitting.ApplyToZip(_ZipFile)
        _BackMaker.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Sets the flag only; the SaveProgress handler acts on it by cancelling the library's save and
    ''' the worker.
    ''' </summary>
    Public Sub CancelZip()
        If _CancelSaving = False Then _CancelSaving = True
    End Sub
    Private Sub _BackMaker_DoWork(sender As Object, e As DoWorkEventArgs) Handles _BackMaker.DoWork
        _IsWorking = True
        _ZipNode.Clean()
        Dim filesnodes As List(Of FileNode) = _ZipNode.InnerFilesNode
        ' The total for the percentage comes from the node's size, not from the entries added.
        _ZipTotalSize = _ZipNode.Size
        RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Loading", Nothing))
        For Each filenode In filesnodes
            ' The handler is attached before each AddFile and detaches itself after
            ' Adding_AfterAddEntry, giving one "Loading" report per file.
            AddHandler _ZipFile.AddProgress, AddressOf _Zip_AddProgress
            Dim ZipEntry = _ZipFile.AddFile(filenode.SourcePath, filenode.ZipPath)
            filenode.EntrySettings.ApplyToZipEntry(ZipEntry)
            ' Filters run after the entry's own settings, so a filter can override them.
            For Each Filter As Filter In _Filters
                Filter.ApplyToZipEntry(ZipEntry)
            Next
        Next
    End Sub
    Private Sub _Zip_AddProgress(sender As Object, e As AddProgressEventArgs)
        If e.EventType = ZipProgressEventType.Adding_AfterAddEntry Then
            RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Loading : " & e.EntriesTotal, Nothing))
            RemoveHandler _ZipFile.AddProgress, AddressOf _Zip_AddProgress
        End If
    End Sub
    Private Sub _BackMaker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _BackMaker.RunWorkerCompleted
        ' A file that could not be added fails the zip: the error is reported and nothing is saved.
        If e.Error IsNot Nothing Then
            ' _IsWorking stays True on success, because saving follows at once.
            _IsWorking = False
            RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Error", e.Error))
        Else
            RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Loaded : " & _ZipFile.Count, Nothing))
        End If
        ' The worker is released before saving starts, so Dispose no longer finds it busy.
        _BackMaker.Dispose()
        _BackMaker = Nothing
        If e.Error Is Nothing Then SaveZip(Utilities.ZipNodeTempFolder)
    End Sub
    Private Sub SaveZip(location As String)
        ResetProgressFields()
        _ZipTotalSize = _ZipNode.Size
        _CancelSaving = False
        _ZipSavingError = Nothing
        _ZipFile.TempFileFolder = My.Computer.FileSystem.SpecialDirectories.Temp 'temp directory
        ' With Throw, a failed save surfaces as an exception in the saver's DoWork, where it is
        ' recorded.
        _ZipFile.ZipErrorAction = ZipErrorAction.Throw
        _ZipLocation = location
        ' The archive is named after the node's text plus the extension for its zip type, inside
        ' the given folder.
        _ZipPath = Path.Combine(_ZipLocation, _ZipNode.Text & Utilities.Extension(_ZipNode.Type))
        _BackSaver = New BackgroundWorker() With {.WorkerSupportsCancellation = True}
        _BackSaver.RunWorkerAsync()
    End Sub
    Private Sub _BackSaver_DoWork(sender As Object, e As DoWorkEventArgs) Handles _BackSaver.DoWork
        If _BackSaver.CancellationPending = False Then
            _IsWorking = True
            Try
                If _ZipNode.Type = ZipType.SfxZip Then
                    _ZipFile.SaveSelfExtractor(_ZipPath, _ZipNode.ZipSettings.SfxOptions.SfxSaveOptions)
                Else
                    _ZipFile.Save(_ZipPath)
                End If
            Catch ex As Exception
                ' Recording the error and setting the cancel flag makes the completion handler
                ' report Error instead of Finished.
                _ZipSavingError = ex
                CancelZip()
            End Try
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub _BackSaver_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _BackSaver.RunWorkerCompleted
        ' The outcome comes from the cancel flag and stored error, not from the worker's own
        ' Cancelled or Error values.
        If _CancelSaving = True Then
            If _ZipSavingError Is Nothing Then
                ' After a cancel, progress reads zero written out of the node's full size.
                ResetProgressFields()
                _ZipTotalSize = _ZipNode.Size
                RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Canceled", Nothing))
            Else
                RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Error", _ZipSavingError))
            End If
        Else
            _Resultfilesnodes = New List(Of FileNode)
            If _ZipNode.Type = ZipType.SfxZip OrElse _ZipNode.Type = ZipType.SimpleZip Then
                _Resultfilesnodes.Add(New FileNode(_ZipPath))
            Else
                ' A split archive is found by scanning the folder: for node text "Backup", both
                ' "Backup.z01" and "Backup.zip" match, since each extension starts with ".z".
                Dim Dir = New DirectoryInfo(_ZipLocation)
                For Each fi In Dir.EnumerateFiles
                    If Path.GetFileNameWithoutExtension(fi.FullName) = _ZipNode.Text AndAlso Path.GetExtension(fi.FullName).StartsWith(".z") Then
                        _Resultfilesnodes.Add(New FileNode(fi.FullName))
                    End If
                Next
            End If
            RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Finished", _Resultfilesnodes))
        End If
        _BackSaver.Dispose()
        _BackSaver = Nothing
        _IsWorking = False
    End Sub
    ''' <summary>
    ''' False while bytes of the current entry must not be counted again.
    ''' </summary>
    Private _Update As Boolean = True
    ''' <summary>
    ''' Name of the previous entry, used to recognise a .zip entry being written again.
    ''' </summary>
    Private _ZipEntry As String = ""
    Private Sub _Zip_SaveProgress(sender As Object, e As SaveProgressEventArgs) Handles _ZipFile.SaveProgress
        If (_CancelSaving = False) Then
            Select Case e.EventType
                Case ZipProgressEventType.Saving_Started
                    RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged(String.Format("Saving : ({0:P02})", _ZipPercent), Nothing))
                Case ZipProgressEventType.Saving_BeforeWriteEntry
                    ' For .zip entries, a second write of the same name leaves counting off, so
                    ' its bytes are not added twice; any other entry turns counting back on.
                    If Path.GetExtension(e.CurrentEntry.FileName) = ".zip" Then
                        If _ZipEntry = e.CurrentEntry.FileName Then
                            _Update = False
                        Else
                            _Update = True
                        End If
                    Else
                        _Update = True
                    End If
                    _ZipEntry = e.CurrentEntry.FileName
                Case ZipProgressEventType.Saving_EntryBytesRead
                    If _Update = True Then
                        UpdateBytes(e.BytesTransferred, e.TotalBytesToTransfer)
                        RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged(String.Format("Saving : ({0:P02})", _ZipPercent), Nothing))
                    End If
                    ' An entry whose data does not shrink is read a second time from 0; only its first
                    ' run is counted.
                    If e.BytesTransferred = e.TotalBytesToTransfer Then _Update = False
                Case ZipProgressEventType.Error_Saving
                    ' A generic IO error replaces the library's details here, and the Error state
                    ' is raised at once.
                    _ZipSavingError = New IOException("In / Out Error Occured When Saving Zip File")
                    CancelZip()
                    RaiseEvent InnerZipMakerStateChanged(Me, New InnerZipMakerStateChanged("Error", _ZipSavingError))
            End Select
        Else
            ' Once cancelling, every progress event asks the library to stop and asks the worker
            ' to cancel.
            e.Cancel = True
            _BackSaver.CancelAsync()
        End If
    End Sub
    Private Sub _Zip_ZipError(sender As Object, e As ZipErrorEventArgs) Handles _ZipFile.ZipError
        ' Only save errors are kept; other error types reported here are ignored.
        If e.EventType = ZipProgressEventType.Error_Saving Then
            _ZipSavingError = e.Exception
            CancelZip()
        End If
    End Sub
#Region "Results Files Nodes"
    ''' <summary>
    ''' Files produced by a successful save, sent as the payload of the Finished state.
    ''' </summary>
    Private _Resultfilesnodes As List(Of FileNode)
#End Region
#End Region
#Region "Events"
    ''' <summary>
    ''' The payload is Nothing for progress and Canceled, the exception for Error, and the result
    ''' file list for Finished.
    ''' </summary>
    Public Event InnerZipMakerStateChanged As EventHandler(Of InnerZipMakerStateChanged)
#End Region
End Class
