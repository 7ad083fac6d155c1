Imports ComponentFactory.Krypton.Toolkit
Imports Ionic.Zip
Imports Ionic.Zlib

''' <summary>
''' Shows and edits the EntrySettings of a file, folder or inner zip node.
''' </summary>
Public Class PanelEntrySetter

    Private _TargetNode As KryptonTreeNode
    ''' <summary>
    ''' The node must implement ISettable. Setting it shows the node's stored settings.
    ''' </summary>
    Public Property TargetNode As KryptonTreeNode
        Get
            Return _TargetNode
        End Get
        Set(ByVal value As KryptonTreeNode)
            _TargetNode = value
            ShowSettings(DirectCast(_TargetNode, ISettable).EntrySettings)
        End Set
    End Property

    Private Sub ShowSettings(ByVal es As EntrySettings)
        ' Method items follow ToIndex; level and encryption items follow their enum values, 0 to
        ' 9 and 0 to 3.
        KCB_Entry_Method.SelectedIndex = ToIndex(es.Method)
        KCB_Entry_Level.SelectedIndex = CInt(es.Level)
        KCB_Entry_Encryption.SelectedIndex = CInt(es.Encryption)
        KTB_Entry_Password.Text = es.Password
        KTB_Entry_Comment.Text = es.Comment
        KCK_Entry_EmbedInfos.Checked = es.EmbedEntrySettingsInfos
    End Sub

    Private Sub KCB_Entry_Method_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KCB_Entry_Method.SelectionChangeCommitted
        ' DotNetZip turns an entry back to Deflate when its level, set after the method, is not
        ' None; so the user choosing the method None also chooses the level None.
        If KCB_Entry_Method.SelectedIndex = 0 Then KCB_Entry_Level.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Writes the shown values into the node's settings; a container passes them on to its
    ''' children.
    ''' </summary>
    Sub Apply()
        Dim es As EntrySettings = DirectCast(_TargetNode, ISettable).EntrySettings

        es.Method = Methods(KCB_Entry_Method.SelectedIndex)
        es.Level = CType(KCB_Entry_Level.SelectedIndex, CompressionLevel)
        es.Encryption = CType(KCB_Entry_Encryption.SelectedIndex, EncryptionAlgorithm)
        ' An empty box means no password: any non-Nothing password, even "", makes the zip entry
        ' encrypted.
        If KTB_Entry_Password.Text = "" Then
            es.Password = Nothing
        Else
            es.Password = KTB_Entry_Password.Text
        End If
        es.Comment = KTB_Entry_Comment.Text
        es.EmbedEntrySettingsInfos = KCK_Entry_EmbedInfos.Checked

        If TypeOf _TargetNode Is IContainable Then
            DirectCast(_TargetNode, IContainable).UpdateChildsEntrySettings()
        End If
    End Sub

    ''' <summary>
    ''' Shows the node's stored settings again, dropping the edits not applied.
    ''' </summary>
    Sub Cancel()
        ShowSettings(DirectCast(_TargetNode, ISettable).EntrySettings)
    End Sub

    ''' <summary>
    ''' Shows the default settings; they are stored only on Apply.
    ''' </summary>
    Sub Reset()
        Dim method As Integer = KCB_Entry_Method.SelectedIndex
        Dim level As Integer = KCB_Entry_Level.SelectedIndex
        ShowSettings(EntrySettings.DefaultSettings)
        ' A disabled method or level (inner zip, filtered file) keeps its shown value, so Apply
        ' cannot change what the user cannot set.
        If Not KCB_Entry_Method.Enabled Then KCB_Entry_Method.SelectedIndex = method
        If Not KCB_Entry_Level.Enabled Then KCB_Entry_Level.SelectedIndex = level
    End Sub

End Class
