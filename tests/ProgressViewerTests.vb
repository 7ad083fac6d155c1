Imports System.Reflection
Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' The progress viewer of ZipperFormPanel, hosted in a Form: its buttons during a save, and a save
''' that fails.
''' </summary>
Public Class ProgressViewerTests

    ''' <summary>
    ''' Makes a root zip of the files and starts Create Zip into the folder, as FormPanelTests does.
    ''' </summary>
    Private Shared Sub StartZip(p As ZipperFormPanel, out As String, ParamArray files As String())
        Dim d = p.ZD.Designer, flags = BindingFlags.Instance Or BindingFlags.NonPublic
        d.NewZip(ZipType.SimpleZip)
        DesignerTests.Import(d, files)
        GetType(PanelZipDesigner).GetField("_RootZipLocation", flags).SetValue(d, out)
        DirectCast(GetType(PanelZipDesigner).GetField("InnerZipsCreationRequestedEvent", flags).GetValue(d), EventHandler(Of EventArgs)).Invoke(d, EventArgs.Empty)
    End Sub

    Private Shared Function Spec(p As ZipperFormPanel, text As String) As ButtonSpec
        Return p.ZPV.Controls.OfType(Of KryptonHeader).SelectMany(Function(h) h.ButtonSpecs).Single(Function(b) b.Text = text)
    End Function

    ''' <summary>
    ''' Runs the action while a timer, ticking in the modal loop of the message box the action opens,
    ''' clicks the box's button; returns the box's caption.
    ''' </summary>
    Friend Shared Function Answer(reply As String, action As Action) As String
        Dim caption As String = Nothing
        Using t As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   Dim box = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.Modal)
                                   If box Is Nothing Then Exit Sub
                                   t.Stop()
                                   caption = box.Text
                                   box.Controls.OfType(Of Button).Single(Function(b) b.Text = reply).PerformClick()
                               End Sub
            action()
        End Using
        Return caption
    End Function

    ''' <summary>
    ''' The buttons are enabled once saving starts; a file of 40 MB keeps it going past the answer.
    ''' </summary>
    <Theory>
    <InlineData("Cancel", "Cancel Zip Operations")>
    <InlineData("Abort", "Abort Zip Operations")>
    Public Sub YesToCancelOrAbortStopsTheSaveAndBringsTheDesignerBack(button As String, caption As String)
        Dim p As New ZipperFormPanel, aborted As Boolean
        AddHandler p.ZipCreationAbortRequested, Sub() aborted = True
        Using s As New Sandbox(p)
            Dim out = Directory.CreateDirectory(Path.Combine(s.Dir, "out")).FullName, big(39999999) As Byte
            Call New Random(7).NextBytes(big)
            File.WriteAllBytes(Path.Combine(s.Dir, "big.bin"), big)
            StartZip(p, out, Path.Combine(s.Dir, "big.bin"))
            Dim bar = p.ZPV.Controls.OfType(Of KryptonHeader).Single(Function(h) h.ButtonSpecs.Any)
            Sandbox.Pump(Function() bar.Enabled)
            Dim asked = Answer("Yes", Sub() Spec(p, button).PerformClick())
            Sandbox.Pump(Function() p.ZD.Visible, 30)
            Assert.Equal(caption, asked)
            Assert.Equal(button = "Abort", aborted)
            Assert.False(p.ZPV.Visible)
            Assert.Same(p.ZD.Designer.RootZipNode, p.ZD.Designer.SelectedNode)
            Assert.Empty(Directory.GetFiles(out))
        End Using
    End Sub

    <Fact>
    Public Sub SavingErrorIsShownThenTheDesignerComesBack()
        Dim p As New ZipperFormPanel
        Using s As New Sandbox(p)
            StartZip(p, Path.Combine(s.Dir, "missing"), s.MakeFile("a.bin"))
            Assert.Equal("Zipper - Error", Answer("OK", Sub() Sandbox.Pump(Function() p.ZD.Visible)))
            Assert.False(p.ZPV.Visible)
            Assert.Same(p.ZD.Designer.RootZipNode, p.ZD.Designer.SelectedNode)
        End Using
    End Sub

    ''' <summary>
    ''' A fake explorer.exe, first on PATH, leaves the folder it was given in a marker file.
    ''' </summary>
    <Fact>
    Public Sub OpenZipLocationWhenFinishedOpensTheFolderAtTheFinish()
        Dim p As New ZipperFormPanel, finished As Boolean, oldPath = Environment.GetEnvironmentVariable("PATH")
        AddHandler p.ZipCreationFinished, Sub() finished = True
        Using s As New Sandbox(p)
            Dim out = Directory.CreateDirectory(Path.Combine(s.Dir, "out")).FullName, marker = Path.Combine(s.Dir, "opened")
            Dim fake = s.MakeFile(Path.Combine("bin", "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & marker & ".tmp"" && mv """ & marker & ".tmp"" """ & marker & """" & vbLf)
            Process.Start("chmod", "+x """ & fake & """").WaitForExit()
            Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(fake) & Path.PathSeparator & oldPath)
            Try
                Assert.Equal(ButtonCheckState.Checked, Spec(p, "Open Zip Location When Finished").Checked)
                StartZip(p, out, s.MakeFile("a.bin"))
                Sandbox.Pump(Function() finished AndAlso File.Exists(marker), 20)
            Finally
                Environment.SetEnvironmentVariable("PATH", oldPath)
            End Try
            Assert.Equal(out & vbLf, File.ReadAllText(marker))
        End Using
    End Sub

End Class
