''' <summary>
''' Swaps between ZD and ZPV while a zip is created. A creation request hides ZD and starts ZPV on
''' the requested location with the current filters. A cancel or a saving error brings ZD back with
''' its root node selected, and a finished save deletes the Designer's temp folders before
''' announcing completion. Abort requests are only passed on to this panel's listeners.
''' </summary>
Public Class ZipperFormPanel

#Region " Zip Creation "

    Private Sub ZD_ZipCreationRequested(ByVal sender As Object, ByVal e As ZippoLib.ZipCreationRequestedEventArgs) Handles ZD.ZipCreationRequested

        ' Layout is suspended while the two views swap and is resumed afterwards.
        Me.SuspendLayout()

        Me.ZD.Visible = False
        Me.ZPV.Visible = True
        Me.ZPV.BringToFront()

        Me.ZPV.CreateZip(e.Location, Me.ZD.Setter.PF.Filters)

        Me.ResumeLayout()

    End Sub

    Private Sub ZPV_ProgressAbortRequired(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZPV.ProgressAbortRequired

        RaiseEvent ZipCreationAbortRequested(Me, e)

    End Sub

    Private Sub ZPV_ProgressCancelRequired(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZPV.ProgressCancelRequired

        Me.SuspendLayout()

        Me.ZD.Visible = True
        ' Returns the Designer to its root node and clears the description, the same reset done
        ' after a saving error.
        Me.ZD.Designer.SelectNode(Me.ZD.Designer.RootZipNode)
        Me.ZD.Designer.KHG.ValuesPrimary.Description = ""
        Me.ZPV.Visible = False
        Me.ZD.BringToFront()

        Me.ResumeLayout()

    End Sub

    Private Sub ZPV_ProgressSavingError(ByVal sender As Object, ByVal e As ZippoLib.ZipSavingErrorOccuredEventArgs) Handles ZPV.ProgressSavingError

        Me.SuspendLayout()

        ' The modal message is shown before the views are restored, so ZD reappears only after the
        ' user closes it.
        Call ComponentFactory.Krypton.Toolkit.KryptonMessageBox.Show("Zip Creation Error Occured : " + vbCrLf + e.OccuredError.Message, _
                                                                     "Zipper - Error", _
                                                                     MessageBoxButtons.OK, _
                                                                     MessageBoxIcon.Error)

        Me.ZD.Designer.SelectNode(Me.ZD.Designer.RootZipNode)
        Me.ZD.Designer.KHG.ValuesPrimary.Description = ""
        Me.ZD.Visible = True
        Me.ZPV.Visible = False
        Me.ZD.BringToFront()
        Me.ResumeLayout()

    End Sub

    Private Sub ZPV_ProgressSavingFinished(ByVal sender As Object, ByVal e As ZippoLib.ZipSavingFinishedEventArgs) Handles ZPV.ProgressSavingFinished

        ' Each temp folder is deleted along with its contents; if one deletion throws,
        ' ZipCreationFinished is not raised. ZPV stays visible here, unlike in the cancel and
        ' error paths.
        For Each t As String In Me.ZD.Designer.TempsLocations
            System.IO.Directory.Delete(t, True)
        Next

        RaiseEvent ZipCreationFinished(Me, e)

    End Sub

    Public Event ZipCreationAbortRequested As EventHandler(Of EventArgs)
    Public Event ZipCreationFinished As EventHandler(Of EventArgs)

#End Region

    Public Property SettingsEnabled As Boolean
        Get
            Return Me.ZD.SettingsEnabled
        End Get
        Set(value As Boolean)
            Me.ZD.SettingsEnabled = value
        End Set
    End Property

    Public Property SettingsVisible As Boolean
        Get
            Return Me.ZD.SettingsVisible
        End Get
        Set(value As Boolean)
            Me.ZD.SettingsVisible = value
        End Set
    End Property

End Class
