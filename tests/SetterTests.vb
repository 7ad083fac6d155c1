Imports ComponentFactory.Krypton.Toolkit
Imports Ionic.Zip
Imports Ionic.Zlib

''' <summary>
''' ZipperSetter's panels in a hosted ZipperDesigner, driven as a user would: select a node, set
''' the boxes, click the header's buttons.
''' </summary>
Public Class SetterTests

    Private Shared Function Find(Of T As Control)(c As Control, name As String) As T
        ' The search covers nested controls, and Single throws unless exactly one control has that
        ' name.
        Return DirectCast(c.Controls.Find(name, True).Single, T)
    End Function

    ''' <summary>
    ''' The ZipperSetter keeps its buttons on a KryptonHeaderGroup, while the panels inside it use
    ''' one KryptonHeader. A button is found by its tooltip title, so a changed title breaks these
    ''' tests.
    ''' </summary>
    Private Shared Sub Click(c As Control, title As String)
        Dim buttons As IEnumerable(Of ButtonSpec)
        If TypeOf c Is ZipperSetter Then
            buttons = c.Controls.OfType(Of KryptonHeaderGroup).Single.ButtonSpecs
        Else
            buttons = c.Controls.OfType(Of KryptonHeader).Single.ButtonSpecs
        End If
        buttons.Single(Function(b) b.ToolTipTitle = title).PerformClick()
    End Sub

    <Fact>
    Public Sub EntrySettingsAreShownAppliedAndPassedDownFromAFolder()
        Dim z As New ZipperDesigner
        Using s As New Sandbox(z)
            Dim d = z.Designer, esp = z.Setter.ESP
            d.NewZip(ZipType.SimpleZip)
            d.NewFolder()
            Dim folder = d.RootZipNode.FoldersNodes.Single
            ' The import goes into the selected node, which is why the folder is selected first
            ' and the file is then found in folder.FilesNodes.
            d.SelectNode(folder)
            DesignerTests.Import(d, s.MakeFile("a.txt", "aaa"))
            Dim file = folder.FilesNodes.Single
            d.SelectNode(file)
            Assert.True(esp.Visible)
            ' Choosing the method None also chooses the level None.
            esp.KCB_Entry_Method.SelectedIndex = 0
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, which Windows
            ' Forms raises only for a user's choice, so the event is raised by reflection.
            Sandbox.Raise(esp.KCB_Entry_Method, "OnSelectionChangeCommitted", EventArgs.Empty)
            Find(Of TextBox)(esp, "KTB_Entry_Comment").Text = "note"
            ' Nothing typed into the panel reaches the node until Accept is clicked.
            Click(z.Setter, "Accept / Apply Settings")
            Assert.Equal({CompressionMethod.None, CompressionLevel.None, "note"}, {file.EntrySettings.Method, file.EntrySettings.Level, file.EntrySettings.Comment})
            d.SelectNode(folder)
            Find(Of ComboBox)(esp, "KCB_Entry_Encryption").SelectedIndex = 1
            Find(Of TextBox)(esp, "KTB_Entry_Password").Text = "pw"
            Click(z.Setter, "Accept / Apply Settings")
            ' Applying on the folder passes its settings down: the file gets PkzipWeak and "pw"
            ' and goes back to Deflate even though it had None, but its own comment "note" is
            ' kept.
            Assert.Equal({CompressionMethod.Deflate, EncryptionAlgorithm.PkzipWeak, "pw", "note"}, {file.EntrySettings.Method, file.EntrySettings.Encryption, file.EntrySettings.Password, file.EntrySettings.Comment})
            d.SelectNode(file)
            ' Selecting the file again reloads the panel from the file's settings, so the values
            ' passed down now show in its boxes.
            Assert.Equal({"pw", "note"}, {Find(Of TextBox)(esp, "KTB_Entry_Password").Text, Find(Of TextBox)(esp, "KTB_Entry_Comment").Text})
        End Using
    End Sub

    <Fact>
    Public Sub EntryCancelDropsEditsAndResetTakesEffectOnApplyKeepingWhatCannotBeSet()
        Dim z As New ZipperDesigner
        Using New Sandbox(z)
            Dim d = z.Designer, esp = z.Setter.ESP
            d.NewZip(ZipType.SimpleZip)
            ' With a root already open, the second NewZip puts a zip inside it rather than
            ' replacing it.
            d.NewZip(ZipType.SimpleZip)
            Dim inner = d.RootZipNode.ZipNodes.Single, es = inner.EntrySettings
            d.SelectNode(inner)
            Dim encryption = Find(Of ComboBox)(esp, "KCB_Entry_Encryption"), comment = Find(Of TextBox)(esp, "KTB_Entry_Comment")
            ' A zip inside is stored, so its method and level boxes are locked.
            Assert.False(esp.KCB_Entry_Method.Enabled Or esp.KCB_Entry_Level.Enabled)
            encryption.SelectedIndex = 1
            Find(Of TextBox)(esp, "KTB_Entry_Password").Text = "pw"
            comment.Text = "kept"
            Click(z.Setter, "Accept / Apply Settings")
            comment.Text = "edit"
            encryption.SelectedIndex = 2
            ' Cancel reloads the boxes from the last applied settings: comment "kept" and
            ' encryption index 1.
            Click(z.Setter, "Cancel Settings")
            Assert.Equal({"kept", 1}, {comment.Text, encryption.SelectedIndex})
            Click(z.Setter, "Reset Settings")
            Assert.Equal({"", 0, 0, 0}, {comment.Text, encryption.SelectedIndex, esp.KCB_Entry_Method.SelectedIndex, esp.KCB_Entry_Level.SelectedIndex})
            ' Reset changes only the boxes; the node's settings stay as applied until Accept.
            Assert.Equal({EncryptionAlgorithm.PkzipWeak, "pw", "kept"}, {es.Encryption, es.Password, es.Comment})
            Click(z.Setter, "Accept / Apply Settings")
            ' After Accept the encryption, password and comment are cleared, but method and level
            ' stay None because a zip inside can't be compressed.
            Assert.Equal({CompressionMethod.None, CompressionLevel.None, EncryptionAlgorithm.None, Nothing, ""}, {es.Method, es.Level, es.Encryption, es.Password, es.Comment})
        End Using
    End Sub

    <Fact>
    Public Sub ArchiveSettingsReachTheZipAndItsEntriesOnApplyOnly()
        Dim z As New ZipperDesigner
        Using s As New Sandbox(z)
            Dim d = z.Designer, zsp = z.Setter.ZSP
            d.NewZip(ZipType.SplitZip)
            Dim root = d.RootZipNode, sp = root.ZipSettings.Splitting
            ' With no text, MakeFile writes 300000 random bytes, the content size behind the split
            ' numbers below.
            DesignerTests.Import(d, s.MakeFile("r.bin"))
            Dim es = root.FilesNodes.Single.EntrySettings
            Assert.True(zsp.Visible)
            Dim split = Find(Of NumericUpDown)(zsp, "KNUD_SplitSize"), encryption = Find(Of ComboBox)(zsp, "KCB_Encryption")
            ' 65536 is the smallest split size kept as set.
            split.Value = 65536
            Find(Of ComboBox)(zsp, "KCB_Method").SelectedIndex = 0
            encryption.SelectedIndex = 1
            Find(Of TextBox)(zsp, "KTB_Password").Text = "pw"
            Click(z.Setter, "Accept / Apply Settings")
            Assert.Equal(65536L, sp.SplitSize)
            ' The archive settings pass down to the file entry on Accept.
            Assert.Equal({CompressionMethod.None, EncryptionAlgorithm.PkzipWeak, "pw"}, {es.Method, es.Encryption, es.Password})
            split.Value = 131072
            Click(z.Setter, "Cancel Settings")
            ' Cancel puts back the 65536 last applied, dropping 131072.
            Assert.Equal(65536D, split.Value)
            ' Below 64 KB the split size goes back to the content size.
            split.Value = 1000
            Click(z.Setter, "Accept / Apply Settings")
            ' 300000 is the size of r.bin, and the box is updated to show the value that was
            ' actually kept.
            Assert.Equal({300000L, 300000D}, {sp.SplitSize, split.Value})
            Click(z.Setter, "Reset Settings")
            Assert.Equal(0, encryption.SelectedIndex)
            ' Reset clears the encryption box but leaves the stored password untouched until
            ' Accept.
            Assert.Equal("pw", root.ZipSettings.Protection.Password)
            Click(z.Setter, "Accept / Apply Settings")
            Assert.Equal({300000L, 300000L}, {sp.Size, sp.SplitSize})
            ' After the reset is applied the entry returns to Deflate with no encryption and no
            ' password.
            Assert.Equal({CompressionMethod.Deflate, EncryptionAlgorithm.None, Nothing}, {es.Method, es.Encryption, es.Password})
        End Using
    End Sub

    <Fact>
    Public Sub AnAddedFilterCatchesItsExtensionUntilDeleted()
        Dim z As New ZipperDesigner
        Using s As New Sandbox(z)
            Dim d = z.Designer, esp = z.Setter.ESP, pf = z.Setter.PF
            d.NewZip(ZipType.SimpleZip)
            DesignerTests.Import(d, s.MakeFile("a.txt", "aaa"))
            Dim file = d.RootZipNode.FilesNodes.Single
            Click(z.Setter, "Filters")
            Assert.True(pf.Visible)
            ' A new setter starts with only the default filter.
            Assert.Equal({Filter.DefaultFilter}, pf.Filters)
            Click(pf, "Add Filter")
            Find(Of TextBox)(pf, "KTB_Filter_Extension").Text = ".txt"
            Click(pf, "Add Ext")
            Dim f = pf.Filters.Last
            Assert.Equal({".txt"}, f.FilteredExtensions)
            ' A new filter starts with the method None.
            Assert.Equal(CompressionMethod.None, f.Method)
            d.SelectNode(file)
            ' a.txt matches ".txt", so the filter fixes its method and the entry panel locks
            ' method and level.
            Assert.False(esp.KCB_Entry_Method.Enabled Or esp.KCB_Entry_Level.Enabled)
            Click(z.Setter, "Filters")
            Click(pf, "Delete Filter")
            Assert.Equal({Filter.DefaultFilter}, pf.Filters)
            d.SelectNode(file)
            ' With the filter gone, a.txt is no longer caught and its method and level boxes
            ' unlock.
            Assert.True(esp.KCB_Entry_Method.Enabled And esp.KCB_Entry_Level.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ToggleCollapsesTheSetterToItsHeaderAndBack()
        Dim z As New ZipperDesigner
        Using New Sandbox(z)
            ' The toggle is the only button on the header group's primary header.
            Dim toggle = z.Setter.Controls.OfType(Of KryptonHeaderGroup).Single.ButtonSpecs.Single(Function(b) b.HeaderLocation = HeaderLocation.Primary)
            toggle.PerformClick()
            Dim collapsed = z.Setter.Height
            Assert.False(z.SettingsVisible)
            toggle.PerformClick()
            ' The setter is 26 pixels tall when collapsed to its header and 167 pixels tall when
            ' open.
            Assert.Equal({26, 167}, {collapsed, z.Setter.Height})
        End Using
    End Sub

End Class
