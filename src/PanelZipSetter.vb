Imports ComponentFactory.Krypton.Toolkit
Imports Ionic.Zip

''' <summary>
''' Edits the ZipSettings of the target zip node, one part at a time as chosen in KCB_Part. The
''' values shown live in a working copy and reach the node only on Apply.
''' </summary>
Public Class PanelZipSetter

    Private Shared ReadOnly Encodings() As System.Text.EncodingInfo = System.Text.Encoding.GetEncodings()

    Private ReadOnly _Settings As New ZipSettings

    Sub New()
        InitializeComponent()
        For Each ei In Encodings
            KCB_Encoding.Items.Add(ei.Name)
        Next
        KCB_ExtractLocation.Items.AddRange([Enum].GetNames(GetType(Environment.SpecialFolder)))
        KCB_Part.SelectedIndex = 0
    End Sub

    Private _TargetNode As ZipNode
    Public Property TargetNode As ZipNode
        Get
            Return _TargetNode
        End Get
        Set(ByVal value As ZipNode)
            _TargetNode = value
            Cancel()
        End Set
    End Property

    ''' <summary>
    ''' The children take the new method, level, encryption and password again through
    ''' ZipSettings.MakeEntrySettings.
    ''' </summary>
    Sub Apply()
        ReadSettings()
        _TargetNode.ZipSettings.CopyFrom(_Settings)
        _TargetNode.UpdateChildsEntrySettings()
        ' Shows the split size as the Splitting setter has limited it.
        ShowSettings()
    End Sub

    Sub Cancel()
        _Settings.CopyFrom(_TargetNode.ZipSettings)
        ShowSettings()
    End Sub

    ''' <summary>
    ''' The defaults take effect on Apply. They have no content size, so the zip's own is kept.
    ''' </summary>
    Sub Reset()
        _Settings.CopyFrom(ZipSettings.Defaults)
        _Settings.Splitting.Size = _TargetNode.Size
        ShowSettings()
    End Sub

    Private Sub KCB_Part_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles KCB_Part.SelectedIndexChanged
        Dim pages() As KryptonGroup = {KG_Compression, KG_Buffering, KG_Protection, KG_Splitting, KG_SfxOptions, KG_Comment}
        For i As Integer = 0 To pages.Length - 1
            pages(i).Visible = (i = KCB_Part.SelectedIndex)
        Next
    End Sub

    Private Sub ShowSettings()
        Dim s As ZipSettings = _Settings
        KCB_Method.SelectedIndex = ToIndex(s.Compression.Method)
        KCB_Level.SelectedIndex = s.Compression.Level
        KCB_Strategy.SelectedIndex = s.Compression.Strategy
        KCB_Encoding.SelectedIndex = Array.FindIndex(Encodings, Function(ei) ei.CodePage = s.Compression.Encoding.CodePage)
        KCB_EncodingUsage.SelectedIndex = s.Compression.EncodingUsage
        KCB_Zip64Usage.SelectedIndex = s.Compression.Zip64Usage
        KNUD_IOBS.Value = s.Buffering.IOBS
        KNUD_ZCBS.Value = s.Buffering.ZCBS
        KNUD_PDT.Value = s.Buffering.PDT
        KNUD_PDMBP.Value = s.Buffering.PDMBP
        KCB_Encryption.SelectedIndex = s.Protection.Encryption
        KTB_Password.Text = s.Protection.Password
        KL_SizeValue.Values.Text = StringFromSize(s.Splitting.Size)
        KNUD_SplitSize.Value = s.Splitting.SplitSize
        KTB_Name.Text = s.SfxOptions.Name
        KTB_Version.Text = s.SfxOptions.Version
        KTB_Copyright.Text = s.SfxOptions.Copyright
        KTB_Description.Text = s.SfxOptions.Description
        KCB_Flavor.SelectedIndex = s.SfxOptions.Flavor
        KCHB_Quiet.Checked = s.SfxOptions.Quiet
        KTB_Title.Text = s.SfxOptions.Title
        KTB_IconFile.Text = s.SfxOptions.IconFile
        KCB_ExtractLocation.SelectedItem = s.SfxOptions.ExtractLocation.ToString
        KCB_ExtractExistingAction.SelectedIndex = s.SfxOptions.ExtractExistingAction
        KTB_CompilerSwitches.Text = s.SfxOptions.CompilerSwitches
        KTB_Command.Text = s.SfxOptions.Command
        KCHB_RemoveUnpacked.Checked = s.SfxOptions.RemoveUnpacked
        KTB_Comment.Text = s.Comment.Text
        KCHB_EmbedZipInfos.Checked = s.Comment.EmbedZipInfos
    End Sub

    Private Sub ReadSettings()
        Dim s As ZipSettings = _Settings
        s.Compression.Method = Methods(KCB_Method.SelectedIndex)
        s.Compression.Level = KCB_Level.SelectedIndex
        s.Compression.Strategy = KCB_Strategy.SelectedIndex
        s.Compression.Encoding = Encodings(KCB_Encoding.SelectedIndex).GetEncoding()
        s.Compression.EncodingUsage = KCB_EncodingUsage.SelectedIndex
        s.Compression.Zip64Usage = KCB_Zip64Usage.SelectedIndex
        s.Buffering.IOBS = KNUD_IOBS.Value
        s.Buffering.ZCBS = KNUD_ZCBS.Value
        s.Buffering.PDT = KNUD_PDT.Value
        s.Buffering.PDMBP = KNUD_PDMBP.Value
        s.Protection.Encryption = KCB_Encryption.SelectedIndex
        ' An empty password must stay Nothing: DotNetZip turns any other password on an
        ' unencrypted zip or entry into PkzipWeak encryption.
        s.Protection.Password = NothingIfEmpty(KTB_Password.Text)
        ' The setter keeps the split size between 64 KB and the content size.
        s.Splitting.SplitSize = KNUD_SplitSize.Value
        s.SfxOptions.Name = KTB_Name.Text
        s.SfxOptions.Version = KTB_Version.Text
        s.SfxOptions.Copyright = KTB_Copyright.Text
        s.SfxOptions.Description = KTB_Description.Text
        s.SfxOptions.Flavor = KCB_Flavor.SelectedIndex
        s.SfxOptions.Quiet = KCHB_Quiet.Checked
        s.SfxOptions.Title = NothingIfEmpty(KTB_Title.Text)
        s.SfxOptions.IconFile = KTB_IconFile.Text
        s.SfxOptions.ExtractLocation = [Enum].Parse(GetType(Environment.SpecialFolder), KCB_ExtractLocation.Text)
        s.SfxOptions.ExtractExistingAction = KCB_ExtractExistingAction.SelectedIndex
        s.SfxOptions.CompilerSwitches = NothingIfEmpty(KTB_CompilerSwitches.Text)
        s.SfxOptions.Command = NothingIfEmpty(KTB_Command.Text)
        s.SfxOptions.RemoveUnpacked = KCHB_RemoveUnpacked.Checked
        s.Comment.Text = NothingIfEmpty(KTB_Comment.Text)
        s.Comment.EmbedZipInfos = KCHB_EmbedZipInfos.Checked
    End Sub

    ''' <summary>
    ''' The text boxes show Nothing as an empty text; settings that default to Nothing get it back.
    ''' </summary>
    Private Shared Function NothingIfEmpty(ByVal text As String) As String
        Return If(text = "", Nothing, text)
    End Function

End Class
