''' <summary>
''' Hosts a Setter and a Designer and links the two when loaded. It passes the Designer's zip
''' creation requests upward and exposes the Setter's enabled and visible state.
''' </summary>
Public Class ZipperDesigner

    Private Sub ZipperDesigner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Links the Setter to this control's Designer once, when the control loads.
        Me.Setter.Designer = Designer

    End Sub

#Region " Zip Creation "

    Private Sub Designer_InnerZipsCreationRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles Designer.InnerZipsCreationRequested

        ' Settings are switched off before the inner zips are built from the current filters, and
        ' nothing here turns them back on; callers do that through SettingsEnabled.
        Me.Setter.SettingsEnabled = False
        Me.Designer.CreateInnerZips(Me.Setter.PF.Filters)

    End Sub

    Private Sub Designer_ZipCreationRequested(ByVal sender As Object, ByVal e As ZippoLib.ZipCreationRequestedEventArgs) Handles Designer.ZipCreationRequested

        ' Forwards the same arguments, with this control as the sender.
        RaiseEvent ZipCreationRequested(Me, e)

    End Sub

    Public Event ZipCreationRequested As EventHandler(Of ZipCreationRequestedEventArgs)

#End Region

    Public Property SettingsEnabled As Boolean
        Get
            Return Me.Setter.SettingsEnabled
        End Get
        Set(value As Boolean)
            Me.Setter.SettingsEnabled = value
        End Set
    End Property

    Public Property SettingsVisible As Boolean
        Get
            Return Me.Setter.SettingsVisible
        End Get
        Set(value As Boolean)
            Me.Setter.SettingsVisible = value
        End Set
    End Property

End Class
