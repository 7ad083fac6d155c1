' Builds a zip archive in memory from a ZipNode's files on one background worker, then saves it to
' disk on a second, reporting progress through events. MakeZip must finish (ZipMakeFinished)
' before SaveZip, since saving uses the ZipFile that making creates. Both phases share the
' progress fields, which ResetProgressFields clears at the start of each. DotNetZip's AddProgress
' and SaveProgress callbacks feed those fields. The shared _CancelSaving flag, set by CancelZip,
' by caught exceptions or by error events, is what the save progress handler checks to stop the
' save and what completion checks to choose between canceled, error and finished events.
Imports Ionic.Zip
Imports System.ComponentModel
Imports System.IO
Public Class ZipMaker
    Implements IDisposable
    Sub New(ByVal zipnode As ZipNode, ByVal filters As List(Of Filter))
        ' Events such as ZipMakeStarted are raised on worker threads, so the WinForms cross-thread
        ' check is turned off for handlers that touch controls.
        Control.CheckForIllegalCrossThreadCalls = False
        _ZipNode = zipnode
        _Filters = filters
    End Sub
    ''' <summary>
    ''' Cancellation is only requested here; neither worker is waited for before the ZipFile is
    ''' disposed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _BackMaker IsNot Nothing AndAlso _BackMaker.IsBusy = True Then
            _BackMaker.CancelAsync()
        End If
        If _BackSaver IsNot Nothing AndAlso _BackSaver.IsBusy = True Then
            Me.CancelZip()
        End If
        If _ZipFile IsNot Nothing Then
            _ZipFile.Dispose()
        End If
    End Sub
#Region "Zip Progress"
#Region "Progress State"
    Private _Filters As List(Of Filter)

    Private _ZipNode As ZipNode

    Private _ZipTotalSize As Long

    Private _ZipWrittenSize As Long

    Private _EntriesTotal As Long

    Private _EntriesWritten As Long

    Private _EntryTotalSize As Long

    Private _EntryWrittenSize As Long

    Private _StartTime As TimeSpan

    Private _EllapsedTime As TimeSpan

    Private _RemainingTime As TimeSpan

    Private _ProgressSpeed As Double

    'Extra Flag for updating progress
    Private _LastEntryWrittenBytes As Long

#Region "Public Properties"
    Public ReadOnly Property ZipNode As ZipNode
        Get
            Return _ZipNode
        End Get
    End Property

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

    ''' <summary>
    ''' This is Double division, so a total of 0 gives NaN or infinity rather than an exception;
    ''' EntryPercent behaves the same.
    ''' </summary>
    Public ReadOnly Property ZipPercent As Double
        Get
            Return _ZipWrittenSize / _ZipTotalSize
        End Get
    End Property

    Public ReadOnly Property EntriesTotal As Long
        Get
            Return _EntriesTotal
        End Get
    End Property

    Public ReadOnly Property EntriesWritten As Long
        Get
            Return _EntriesWritten
        End Get
    End Property

    Public ReadOnly Property EntryTotalSize As Long
        Get
            Return _EntryTotalSize
        End Get
    End Property

    Public ReadOnly Property EntryWrittenSize As Long
        Get
            Return _EntryWrittenSize
        End Get
    End Property

    Public ReadOnly Property EntryPercent As Double
        Get
            Return _EntryWrittenSize / _EntryTotalSize
        End Get
    End Property

    Public ReadOnly Property StartTime As TimeSpan
        Get
            Return _StartTime
        End Get
    End Property

    Public ReadOnly Property EllapsedTime As TimeSpan
        Get
            ' The start is a time of day: a save that runs past midnight gets that day back.
            Dim ellapsed As TimeSpan = Date.Now.TimeOfDay - _StartTime
            If ellapsed < TimeSpan.Zero Then ellapsed += TimeSpan.FromDays(1)
            Return ellapsed
        End Get
    End Property

    ''' <summary>
    ''' Derived from the average speed so far: total 1000, written 250 after 5 s gives 50 bytes/s,
    ''' so (1000 - 250) / 50 = 15 s remain.
    ''' </summary>
    Public ReadOnly Property RemainingTime As TimeSpan
        Get
            Return TimeSpan.FromSeconds((ZipTotalSize - ZipWrittenSize) / ProgressSpeed)
        End Get
    End Property

    Public ReadOnly Property ProgressSpeed As Double
        Get
            Return ZipWrittenSize / EllapsedTime.TotalSeconds
        End Get
    End Property
#End Region

#End Region

    ''' <summary>
    ''' Called at the start of making, of saving and after a canceled save, so each phase's numbers
    ''' start from zero.
    ''' </summary>
    Private Sub ResetProgressFields()
        _ZipTotalSize = 0
        _ZipWrittenSize = 0
        _EntriesTotal = 0
        _EntriesWritten = 0
        _EntryTotalSize = 0
        _EntryWrittenSize = 0
        _LastEntryWrittenBytes = 0
        _StartTime = TimeSpan.Zero
        _EllapsedTime = TimeSpan.Zero
        _RemainingTime = TimeSpan.Zero
        _ProgressSpeed = 0
    End Sub

    ''' <summary>
    ''' _LastEntryWrittenBytes holds the bytes of the current entry already added to the archive
    ''' total, so only the difference is added. For a 100-byte entry reported at 40 then 100: the
    ''' first call adds 40, the second adds 60, then the entry counts as written and the marker
    ''' returns to 0 for the next entry. entrysize is only read.
    ''' </summary>
    Private Sub UpdateBytes(ByVal entrywrittenbytes As Long, ByRef entrysize As Long)
        _EntryWrittenSize = entrywrittenbytes
        _EntryTotalSize = entrysize
        _ZipWrittenSize += (entrywrittenbytes - _LastEntryWrittenBytes)
        If entrywrittenbytes = entrysize Then
            _EntriesWritten += 1
            _LastEntryWrittenBytes = 0
        Else
            _LastEntryWrittenBytes = entrywrittenbytes
        End If
    End Sub
#End Region

#Region "Creating Zip Process"
    Private WithEvents _ZipFile As ZipFile

    Public ReadOnly Property ZipFile As ZipFile
        Get
            Return _ZipFile
        End Get
    End Property

    Private _IsWorking As Boolean = False

    Public ReadOnly Property IsWorking As Boolean
        Get
            Return _IsWorking
        End Get
    End Property

    Private WithEvents _BackMaker As BackgroundWorker

    Private WithEvents _BackSaver As BackgroundWorker
#Region "Synchronous Functions"
    ''' <summary>
    ''' True only when the node contains no nested zip nodes.
    ''' </summary>
    Public Function CanMakeZip() As Boolean
        If _ZipNode.InnerZipNodes.Count = 0 Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "Asynchronous Functions"
    ''' <summary>
    ''' Order matters: the old ZipFile is disposed before a new one is created, settings are applied
    ''' to the new one, and split settings only for SplitZip, all before the worker starts adding
    ''' files.
    ''' </summary>
    Public Sub MakeZip()
        ResetProgressFields()
        _BackMaker = New BackgroundWorker With {.WorkerSupportsCancellation = True}
        If _ZipFile IsNot Nothing Then _ZipFile.Dispose()
        _ZipFile = New ZipFile
        _ZipFile.ZipErrorAction = ZipErrorAction.InvokeErrorEvent ' Important if want to cancel progress
        _ZipNode.ZipSettings.ApplyToZip(_ZipFile)
        If _ZipNode.Type = ZipType.SplitZip Then
            _ZipNode.ZipSettings.Splitting.ApplyToZip(_ZipFile)
        End If
        _BackMaker.RunWorkerAsync()
    End Sub

    Private _AddedSize As Long

    Private _AddedEntries As Long

    ''' <summary>
    ''' Totals come from the node after Clean, and the start event reports zero added so far.
    ''' </summary>
    Private Sub _BackMaker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _BackMaker.DoWork
        _IsWorking = True
        _ZipNode.Clean()
        Dim files As List(Of FileNode) = _ZipNode.InnerFilesNode
        _ZipTotalSize = _ZipNode.Size
        _EntriesTotal = files.Count
        _AddedSize = 0
        _AddedEntries = 0
        RaiseEvent ZipMakeStarted(Me, New ZipMakingEventArgs(_AddedSize, _ZipTotalSize, _AddedEntries, _EntriesTotal))
        ' The counters are raised before AddFile, so the update for a file already includes that
        ' file.
        For Each _filenode As FileNode In files
            _AddedEntries += 1
            _AddedSize += _filenode.Size
            ' Add Progress Event As sender stopped adding file
            AddHandler _ZipFile.AddProgress, AddressOf _Zip_AddProgress
            ' While adding an entry
            Dim entry As ZipEntry = _ZipFile.AddFile(_filenode.SourcePath, _filenode.ZipPath)
            _filenode.EntrySettings.ApplyToZipEntry(entry)
            'Applying Filters
            For Each _filter As Filter In _Filters
                _filter.ApplyToZipEntry(entry)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Only Adding_AfterAddEntry is acted on; other add events pass through with the handler still
    ''' attached.
    ''' </summary>
    Private Sub _Zip_AddProgress(ByVal sender As Object, ByVal e As AddProgressEventArgs)
        ' As long the sender is working
        Select Case e.EventType
            Case ZipProgressEventType.Adding_AfterAddEntry
                RaiseEvent ZipMakeUpdated(Me, New ZipMakingEventArgs(_AddedSize, _ZipTotalSize, _AddedEntries, _EntriesTotal))
                RemoveHandler _ZipFile.AddProgress, AddressOf _Zip_AddProgress
        End Select
    End Sub

    Private Sub _BackMaker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _BackMaker.RunWorkerCompleted
        _IsWorking = False
        ' A file that could not be added fails the zip: the error is reported and nothing is saved.
        If e.Error Is Nothing Then
            RaiseEvent ZipMakeFinished(Me, New ZipMakingEventArgs(_AddedSize, _ZipTotalSize, _AddedEntries, _EntriesTotal))
        Else
            RaiseEvent ZipSavingErrorOccured(Me, New ZipSavingErrorOccuredEventArgs(e.Error))
        End If
        ' Clearing the worker lets Dispose see that no make is running.
        _BackMaker.Dispose()
        _BackMaker = Nothing
    End Sub
#End Region

#Region "Zip Making Events"
    Public Event ZipMakeStarted As EventHandler(Of ZipMakingEventArgs)

    Public Event ZipMakeUpdated As EventHandler(Of ZipMakingEventArgs)

    Public Event ZipMakeFinished As EventHandler(Of ZipMakingEventArgs)


#End Region

#End Region

#Region "Saving Zip Process"

    ''' <summary>
    ''' Full output path built by SaveZip; a simple or self-extracting zip is reported as this
    ''' single file.
    ''' </summary>
    Private _ZipPath As String

    ''' <summary>
    ''' Folder that is searched for split parts after a successful split save.
    ''' </summary>
    Private _ZipLocation As String

    Private _CancelSaving As Boolean = False

    Private _ZipSavingError As Exception

    Private _Resultfilesnodes As List(Of FileNode)

    Private _Update As Boolean = True

    Private _ZipEntry As String = ""
#Region "Synchronous Function"
    ''' <summary>
    ''' Requires a prior MakeZip, since the entry count and the save use _ZipFile. Errors now throw,
    ''' so they reach the Try in the save worker. The name is the node's text plus the extension
    ''' Utilities.Extension gives for its type.
    ''' </summary>
    Public Sub SaveZip(ByVal location As String)
        ResetProgressFields()
        _ZipTotalSize = _ZipNode.Size
        _EntriesTotal = _ZipFile.Count
        _CancelSaving = False
        _ZipSavingError = Nothing
        _ZipFile.TempFileFolder = My.Computer.FileSystem.SpecialDirectories.Temp
        _ZipFile.ZipErrorAction = ZipErrorAction.Throw
        _ZipLocation = location
        _ZipPath = Path.Combine(_ZipLocation, _ZipNode.Text & (Utilities.Extension(_ZipNode.Type)))
        _BackSaver = New BackgroundWorker() With {.WorkerSupportsCancellation = True}
        _BackSaver.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Only sets the flag; the save actually stops at the next SaveProgress callback.
    ''' </summary>
    Public Sub CancelZip()
        If _CancelSaving = False Then
            _CancelSaving = True
        End If
    End Sub
#End Region

#Region "Asynchronous Functions"
    Private Sub _BackSaver_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _BackSaver.DoWork
        If _BackSaver.CancellationPending = False Then
            _IsWorking = True
            Try
                If _ZipNode.Type = ZipType.SfxZip Then
                    _ZipFile.SaveSelfExtractor(_ZipPath, _ZipNode.ZipSettings.SfxOptions.SfxSaveOptions())
                Else
                    _ZipFile.Save(_ZipPath)
                End If
            Catch ex As Exception
                _ZipSavingError = ex
                Me.CancelZip()
            End Try
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub _BackSaver_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _BackSaver.RunWorkerCompleted
        ' A cancel without an error resets progress but restores the totals, so a retry shows the
        ' full archive size and entry count.
        If _CancelSaving = True Then
            If _ZipSavingError Is Nothing Then
                ResetProgressFields()
                _ZipTotalSize = _ZipNode.Size
                _EntriesTotal = _ZipFile.Count
                RaiseEvent ZipSavingCanceled(Me, Nothing)
            Else
                RaiseEvent ZipSavingErrorOccured(Me, New ZipSavingErrorOccuredEventArgs(_ZipSavingError))
            End If
        Else
            _Resultfilesnodes = New List(Of FileNode)
            If _ZipNode.Type = ZipType.SfxZip OrElse _ZipNode.Type = ZipType.SimpleZip Then
                _Resultfilesnodes.Add(New FileNode(_ZipPath))
            Else
                ' Split parts are found by name: for node text "Backup", "Backup.z01" and
                ' "Backup.zip" both match, since ".zip" also starts with ".z".
                Dim _di As New IO.DirectoryInfo(_ZipLocation)
                For Each _fi As FileInfo In _di.EnumerateFiles()
                    If Path.GetFileNameWithoutExtension(_fi.FullName) = _ZipNode.Text AndAlso Path.GetExtension(_fi.FullName).StartsWith(".z") Then
                        _Resultfilesnodes.Add(New FileNode(_fi.FullName))
                    End If
                Next
            End If
            RaiseEvent ZipSavingFinished(Me, New ZipSavingFinishedEventArgs(_ZipNode, _Resultfilesnodes))
        End If
        ' The worker is released before IsWorking is cleared, so a handler that sees IsWorking
        ' False finds no saver left.
        _BackSaver.Dispose()
        _BackSaver = Nothing
        _IsWorking = False
    End Sub

    Private Sub _Zip_SaveProgress(ByVal sender As Object, ByVal e As SaveProgressEventArgs) Handles _ZipFile.SaveProgress
        If _CancelSaving = False Then
            Select Case e.EventType
                Case ZipProgressEventType.Saving_Started
                    ' Only the time of day is kept, which EllapsedTime compares with the current
                    ' time of day.
                    _StartTime = DateTime.Now.TimeOfDay
                    RaiseEvent ZipSavingStarted(Me, Nothing)
                ' Re-arms counting for the entry about to be written.
                Case ZipProgressEventType.Saving_BeforeWriteEntry
                    _Update = True
                    RaiseEvent ZipEntryReady(Me, New ZipEntryReadyEventArgs(e.CurrentEntry.FileName))
                Case ZipProgressEventType.Saving_EntryBytesRead
                    ' An entry whose data does not shrink is read a second time from 0; only its first
                    ' run is counted.
                    If _Update Then
                        UpdateBytes(e.BytesTransferred, e.TotalBytesToTransfer)
                        RaiseEvent ZipSavingUpdated(Me, Nothing)
                    End If
                    ' Checked after the update, so the call that completes the entry is still
                    ' counted.
                    If e.BytesTransferred = e.TotalBytesToTransfer Then _Update = False
                Case ZipProgressEventType.Error_Saving  ' Executed But Not Raised By Ionic
                    _ZipSavingError = New IOException("In / Out Error Occured When Saving Zip File")
                    Me.CancelZip()
                Case Else

            End Select
        Else
            ' Setting Cancel makes DotNetZip abandon the save; CancelAsync marks the worker as
            ' canceled too.
            e.Cancel = True
            _BackSaver.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Records the library's exception and flags cancellation, so the next progress callback stops
    ''' the save and completion raises ZipSavingErrorOccured with it.
    ''' </summary>
    Private Sub _Zip_ZipError(ByVal sender As Object, ByVal e As Ionic.Zip.ZipErrorEventArgs) Handles _ZipFile.ZipError
        If e.EventType = ZipProgressEventType.Error_Saving Then ' Executed and raised by ionic
            _ZipSavingError = e.Exception
            Me.CancelZip()
        End If
    End Sub

#End Region

#Region "Save Zip Events"

    Public Event ZipSavingStarted As EventHandler(Of EventArgs)

    Public Event ZipSavingUpdated As EventHandler(Of EventArgs)

    Public Event ZipEntryReady As EventHandler(Of ZipEntryReadyEventArgs)

    Public Event ZipSavingCanceled As EventHandler(Of EventArgs)

    Public Event ZipSavingErrorOccured As EventHandler(Of ZipSavingErrorOccuredEventArgs)

    Public Event ZipSavingFinished As EventHandler(Of ZipSavingFinishedEventArgs)

#End Region

#End Region

End Class
