' A progress form that runs a ZipMaker over the designer's root node and shows its events on
' Krypton headers, labels and progress bars. CreateZip resets the display, builds the ZipMaker and
' calls MakeZip; when making finishes, that handler calls SaveZip, so loading and saving run as
' one chain. Saving events fill in the start fields, the current entry's heading and the progress
' values. Finish, cancel and error are passed to the owner as this form's own Progress events. The
' Cancel and Abort buttons both go through CancelZip after the user confirms.
Imports ComponentFactory.Krypton.Toolkit
Imports Ionic.Zip

Public Class ZipperProgressViewer
#Region "Previews"
    Private Sub ZipperProgressViewer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Turns off the cross-thread check for this form's controls, so handlers that run without
        ' Invoke, such as the making- and saving-finished ones, don't throw when raised from
        ' another thread.
        CheckForIllegalCrossThreadCalls = False
        Call ResetProgressFields()
        ' The Cancel/Abort panel stays disabled until ZipSavingStarted, so neither button can
        ' reach _ZipMaker before CreateZip has assigned it.
        KH_Controls.Enabled = False
    End Sub
    ''' <summary>
    ''' Expects CreateZip to have run, since _ZipMaker is only assigned there; the ZipMaker is
    ''' disposed before the form that listens to it.
    ''' </summary>
    Public Sub DisposeFromAll()
        _ZipMaker.Dispose()
        Dispose()
    End Sub
    Public Property ZDesigner As ZipperDesigner
    ''' <summary>
    ''' WithEvents makes the Handles clauses below follow whatever instance is assigned; the
    ''' assignment in CreateZip unhooks the previous ZipMaker and hooks the new one.
    ''' </summary>
    Private WithEvents _ZipMaker As ZipMaker
    Private _SourceZipNode As ZipNode
    Private _ZipLocation As String
    ''' <summary>
    ''' Starts empty so ZipPath returns "" until CreateZip has built a path.
    ''' </summary>
    Private _ZipPath As String = ""
#End Region
#Region "Properties UI"
    ''' <summary>
    ''' Blanks every header, bar and label; used on load, at the start of each CreateZip and after a
    ''' cancel.
    ''' </summary>
    Private Sub ResetProgressFields()
        ZipHeader.Values.Image = Nothing
        ZipHeader.Values.Heading = ""
        ZipHeader.Values.Description = ""
        ZipPB.Value = 0

        EntryHeader.Values.Image = Nothing
        EntryHeader.Values.Heading = ""
        EntryHeader.Values.Description = ""
        EntryPB.Value = 0

        KL_StartTime.Text = ValueString(TimeSpan.Zero)
        KL_EllapsedTime.Text = ValueString(TimeSpan.Zero)
        KL_RemainingTime.Text = ValueString(TimeSpan.Zero)

        ' The integer is converted implicitly, so the label shows "0".
        KL_SavedEntries.Text = 0
        KL_TotalEntries.Text = 0

        KL_ProgressSpeed.Text = StringFromSize(0) + " / S"
        KL_SavedSize.Text = StringFromSize(0)
        KL_TotalSize.Text = StringFromSize(0)
    End Sub
    Private Sub ShowZipHeading()
        ZipHeader.Values.Image = ZipImage(_SourceZipNode.Type)
        ZipHeader.Values.Heading = _SourceZipNode.Text
    End Sub
    Private Sub ShowZipProgress()
        Dim _Percent As Double = _ZipMaker.ZipPercent
        ' P02 turns the fraction into a percentage with two decimals, padded to at least four
        ' characters; for example, 0.4567 shows as 45.67 with the culture's percent sign.
        ZipHeader.Values.Description = String.Format("{0,4:P02}", _Percent)
        ' The fraction is scaled to 0–100 and rounded up, so 0.4512 sets the bar to 46, and any
        ' value above 0.99 fills it.
        ZipPB.Value = Math.Ceiling(_Percent * 100)
    End Sub
    Private Sub ShowEntryHeading(img As Image, text As String)
        EntryHeader.Values.Image = img
        EntryHeader.Values.Heading = text
    End Sub
    Private Sub ShowEntryProgress()
        Dim _Percent As Double = _ZipMaker.EntryPercent
        EntryHeader.Values.Description = String.Format("{0,4:P02}", _Percent)
        EntryPB.Value = Math.Ceiling(_Percent * 100)
    End Sub
    Private Sub ShowStartingFields()
        KL_StartTime.Text = ValueString(_ZipMaker.StartTime)
        KL_TotalEntries.Text = _ZipMaker.EntriesTotal
        KL_TotalSize.Text = StringFromSize(_ZipMaker.ZipTotalSize)
    End Sub
    Private Sub ShowProgressFields()
        KL_EllapsedTime.Text = ValueString(_ZipMaker.EllapsedTime)
        KL_RemainingTime.Text = ValueString(_ZipMaker.RemainingTime)

        KL_ProgressSpeed.Text = StringFromSize(_ZipMaker.ProgressSpeed) + "/S"
        KL_SavedEntries.Text = _ZipMaker.EntriesWritten
        KL_SavedSize.Text = StringFromSize(_ZipMaker.ZipWrittenSize)
    End Sub
#End Region
#Region "Properties ZipMaker"
    ''' <summary>
    ''' The zip path is the chosen folder joined with the root node's text plus the extension for
    ''' its type; for example, folder C:\Out and text Backup give C:\Out\Backup followed by that
    ''' extension.
    ''' </summary>
    Public Sub CreateZip(location As String, filters As List(Of Filter))
        Call ResetProgressFields()

        _SourceZipNode = ZDesigner.Designer.RootZipNode
        _ZipLocation = location
        _ZipPath = IO.Path.Combine(_ZipLocation, _SourceZipNode.Text + Extension(_SourceZipNode.Type))

        ' _SourceZipNode must be set before ShowZipHeading reads it; MakeZip then starts the
        ' loading phase whose events come next.
        _ZipMaker = New ZipMaker(_SourceZipNode, filters)
        Call ShowZipHeading()
        _ZipMaker.MakeZip()
    End Sub
    Public ReadOnly Property ZipPath As String
        Get
            Return _ZipPath
        End Get
    End Property
    Private Sub _ZipMaker_ZipMakeStarted(sender As Object, e As ZipMakingEventArgs) Handles _ZipMaker.ZipMakeStarted
        ' ZipMaker raises this and the next events on its workers' threads: the controls are changed
        ' on their own thread.
        If InvokeRequired Then Invoke(New EventHandler(Of ZipMakingEventArgs)(AddressOf _ZipMaker_ZipMakeStarted), sender, e) : Exit Sub
        ' MakePercent is a fraction shown as a two-decimal percentage, followed by entries and
        ' sizes added so far against their totals.
        Dim _MakeString As String = String.Format("Loading ({0:P02})", e.MakePercent)
        KL_Status.Text = String.Format("{0} : {1}/{2} - {3}/{4}", _
                                      _MakeString, _
                                      e.AddedEntries, _
                                      e.TotalEntries, _
                                      StringFromSize(e.AddedSize, 2), _
                                      StringFromSize(e.TotalSize, 2))
    End Sub
    Private Sub _ZipMaker_ZipMakeUpdated(sender As Object, e As ZipMakingEventArgs) Handles _ZipMaker.ZipMakeUpdated
        If InvokeRequired Then Invoke(New EventHandler(Of ZipMakingEventArgs)(AddressOf _ZipMaker_ZipMakeUpdated), sender, e) : Exit Sub
        Dim _MakeString As String = String.Format("Loading ({0:P02})", e.MakePercent)
        KL_Status.Text = String.Format("{0} : {1}/{2} - {3}/{4}", _
                                      _MakeString, _
                                      e.AddedEntries, _
                                      e.TotalEntries, _
                                      StringFromSize(e.AddedSize, 2), _
                                      StringFromSize(e.TotalSize, 2))
    End Sub
    Private Sub _ZipMaker_ZipMakeFinished(sender As Object, e As ZipMakingEventArgs) Handles _ZipMaker.ZipMakeFinished
        ' Loading is done, so the final totals are written to the labels before saving begins.
        Dim _MakeString As String = String.Format("Loaded ({0:P02})", e.MakePercent)
        KL_Status.Text = String.Format("{0} : Total Entries ({1}) - Total Size ({2}) ", _
                                       _MakeString, _
                                       e.AddedEntries, _
                                       StringFromSize(e.AddedSize, 2))
        KL_TotalEntries.Text = e.TotalEntries
        KL_TotalSize.Text = StringFromSize(e.TotalSize)

        ' Saving goes to the folder rather than to _ZipPath, and its events drive the handlers
        ' below.
        _ZipMaker.SaveZip(_ZipLocation)
    End Sub
    Private Sub _ZipMaker_ZipSavingStarted(sender As Object, e As EventArgs) Handles _ZipMaker.ZipSavingStarted
        If InvokeRequired Then Invoke(New EventHandler(Of EventArgs)(AddressOf _ZipMaker_ZipSavingStarted), sender, e) : Exit Sub
        Call ShowStartingFields()
        KH_Controls.Enabled = True
        ' ShowStartingFields reads StartTime and the totals, which the saving phase supplies from
        ' this point on.
        KL_Status.Text = String.Format("Saving...({0:P02})", _ZipMaker.ZipPercent)
    End Sub
    Private Sub _ZipMaker_ZipEntryReady(sender As Object, e As ZipEntryReadyEventArgs) Handles _ZipMaker.ZipEntryReady
        If InvokeRequired Then Invoke(New EventHandler(Of ZipEntryReadyEventArgs)(AddressOf _ZipMaker_ZipEntryReady), sender, e) : Exit Sub
        ' The entry's extension is used as the ImageList key; an unknown key returns Nothing, so
        ' the heading then shows no image.
        ShowEntryHeading(ZDesigner.Designer.ImagesList.Images(IO.Path.GetExtension(e.EntryFileName)), IO.Path.GetFileName(e.EntryFileName))
        KL_Status.Text = String.Format("Saving...({0:P02})", _ZipMaker.ZipPercent)
    End Sub
    Private Sub _ZipMaker_ZipSavingUpdated(sender As Object, e As EventArgs) Handles _ZipMaker.ZipSavingUpdated
        If InvokeRequired Then Invoke(New EventHandler(Of EventArgs)(AddressOf _ZipMaker_ZipSavingUpdated), sender, e) : Exit Sub
        ' Layout is suspended while several labels and both bars change, so the form lays out once
        ' per update.
        Me.SuspendLayout()
        Call ShowZipProgress()
        Call ShowEntryProgress()
        Call ShowProgressFields()
        KL_Status.Text = String.Format("Saving...({0:P02})", _ZipMaker.ZipPercent)

        Me.ResumeLayout()
    End Sub
    Private Sub _ZipMaker_ZipSavingFinished(sender As Object, e As ZipSavingFinishedEventArgs) Handles _ZipMaker.ZipSavingFinished
        KH_Controls.Enabled = True
        Dim _Bytes As Int64 = 0

        ' Adds up the sizes of the replacement file nodes; the rate below is that sum over the
        ' zip's total size, so 30 MB of 120 MB shows 25.00%.
        For Each _Node As FileNode In e.ReplacementFilesNodes
            _Bytes += _Node.Size
        Next

        Dim _SaveString As String = String.Format("Saved ({0:P02})", _ZipMaker.ZipPercent)
        KL_Status.Text = _SaveString
        KL_Status.Text = String.Format("{0} - Size ({1}) - Size ({2}) - Rate ({3:P02})", _SaveString, StringFromSize(_ZipMaker.ZipTotalSize), StringFromSize(_Bytes), _Bytes / _ZipMaker.ZipTotalSize)
        ' The owner is told before Explorer opens on the output folder, if the user asked for
        ' that.
        RaiseEvent ProgressSavingFinished(Me, e)
        If BSA_OpenWhenFinished.Checked = ButtonCheckState.Checked Then
            Process.Start(New ProcessStartInfo("explorer.exe", _ZipLocation))
        End If
    End Sub
    ''' <summary>
    ''' The display goes back to its empty state and the owner gets ProgressCancelRequired with no
    ''' event data; the Cancel dialog says this returns the user to the designer.
    ''' </summary>
    Private Sub _ZipMaker_ZipSavingCanceled(sender As Object, e As EventArgs) Handles _ZipMaker.ZipSavingCanceled
        Call ResetProgressFields()
        KH_Controls.Enabled = False
        RaiseEvent ProgressCancelRequired(Me, Nothing)
    End Sub
    Private Sub _ZipMaker_ZipSavingErrorOccured(sender As Object, e As ZipSavingErrorOccuredEventArgs) Handles _ZipMaker.ZipSavingErrorOccured
        RaiseEvent ProgressSavingError(Me, e)
    End Sub
    ''' <summary>
    ''' These events are how the owner learns the outcome; this form raises them and does not close
    ''' itself.
    ''' </summary>
    Public Event ProgressSavingError As EventHandler(Of ZipSavingErrorOccuredEventArgs)
    Public Event ProgressSavingFinished As EventHandler(Of ZipSavingFinishedEventArgs)
    Public Event ProgressCancelRequired As EventHandler(Of EventArgs)
    Public Event ProgressAbortRequired As EventHandler(Of EventArgs)
#End Region
#Region "Controls"
    Private Sub BSA_Cancel_Click(sender As Object, e As EventArgs) Handles BSA_Cancel.Click
        Dim _Reply As DialogResult = KryptonMessageBox.Show("Are You Sure You Want To Cancel Zip Operations ?" & vbCrLf & "You Will Be Redirected To Zip Designer If Yes.", "Cancel Zip Operations", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' This only asks ZipMaker to cancel; the reset happens when ZipSavingCanceled arrives.
        If _Reply = Windows.Forms.DialogResult.Yes Then _ZipMaker.CancelZip()
    End Sub
    Private Sub BSA_Abort_Click(sender As Object, e As EventArgs) Handles BSA_Abort.Click
        Dim _Reply As DialogResult = KryptonMessageBox.Show("Are You Sure You Want To Abort Zip Operations ?" & vbCrLf & "This Will Close Zipper.", "Abort Zip Operations", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If _Reply = Windows.Forms.DialogResult.Yes Then
            _ZipMaker.CancelZip()
            ' Raised right after CancelZip; per the dialog text, the owner is expected to close
            ' Zipper.
            RaiseEvent ProgressAbortRequired(Me, Nothing)
        End If
    End Sub
#End Region
End Class
