Imports System.Reflection
Imports Ionic.Zip

''' <summary>
''' The whole Create Zip flow of ZipperFormPanel, hosted in a Form.
''' </summary>
Public Class FormPanelTests

    <Fact>
    Public Sub CreateZipBuildsInnerZipsInnermostFirstThenTheArchive()
        Dim p As New ZipperFormPanel, finished As Boolean
        AddHandler p.ZipCreationFinished, Sub() finished = True
        Using s As New Sandbox(p)
            Dim d = p.ZD.Designer, out = Directory.CreateDirectory(Path.Combine(s.Dir, "out")).FullName
            d.NewZip(ZipType.SimpleZip)
            Dim root = d.RootZipNode
            d.ImportFiles({s.MakeFile("top.txt", "top")})
            Sandbox.Pump(Function() d.ZipTreeView.Enabled)
            d.NewZip(ZipType.SimpleZip)
            Dim mid = root.ZipNodes.Single
            ' A built inner zip's archive file keeps the zip's own entry settings.
            mid.EntrySettings.Comment = "mid"
            d.SelectNode(mid)
            d.ImportFiles({s.MakeFile("mid.txt", "mid")})
            Sandbox.Pump(Function() d.ZipTreeView.Enabled)
            d.NewZip(ZipType.SimpleZip)
            Dim deep = mid.ZipNodes.Single
            d.SelectNode(deep)
            d.ImportFiles({s.MakeFile("deep.txt", "deep")})
            Sandbox.Pump(Function() d.ZipTreeView.Enabled)
            ' Create Zip's folder dialog cannot be answered in a test: what follows it is done as it
            ' does, keeping the chosen folder and raising InnerZipsCreationRequested.
            Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
            GetType(PanelZipDesigner).GetField("_RootZipLocation", flags).SetValue(d, out)
            DirectCast(GetType(PanelZipDesigner).GetField("InnerZipsCreationRequestedEvent", flags).GetValue(d), EventHandler(Of EventArgs)).Invoke(d, EventArgs.Empty)
            Sandbox.Pump(Function() finished)
            Assert.Equal(2, d.TempsLocations.Count)
            Assert.All(d.TempsLocations, Sub(t) Assert.False(Directory.Exists(t)))
            Using z = ZipFile.Read(Path.Combine(out, root.Text & ".zip"))
                Assert.Equal({mid.Text & ".zip", "top.txt"}, z.EntryFileNames.OrderBy(Function(n) n, StringComparer.Ordinal))
                Dim inner = z(mid.Text & ".zip")
                Assert.Equal({"mid", CompressionMethod.None}, {inner.Comment, inner.CompressionMethod})
                Using ms As New MemoryStream
                    inner.Extract(ms)
                    ms.Position = 0
                    Using mz = ZipFile.Read(ms)
                        Assert.Equal({deep.Text & ".zip", "mid.txt"}, mz.EntryFileNames.OrderBy(Function(n) n, StringComparer.Ordinal))
                    End Using
                End Using
            End Using
        End Using
    End Sub

End Class
