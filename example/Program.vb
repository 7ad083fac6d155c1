''' <summary>
''' The host's part: a Form holding ZipperFormPanel, closed when the archive is made or when the
''' user aborts.
''' </summary>
Module Program

    Sub Main()
        Application.EnableVisualStyles()
        Dim panel As New ZippoLib.ZipperFormPanel
        Dim form As New Form With {.Text = "Zippo", .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        form.Controls.Add(panel)
        AddHandler panel.ZipCreationFinished, Sub() form.Close()
        AddHandler panel.ZipCreationAbortRequested, Sub() form.Close()
        Application.Run(form)
    End Sub

End Module
