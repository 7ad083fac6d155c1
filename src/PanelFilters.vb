Imports System.IO
Imports Ionic.Zip
Imports Ionic.Zlib

''' <summary>
''' Lists the filters handed to the zip makers and edits the selected one. There is no apply:
''' every edit takes effect at once.
''' </summary>
Public Class PanelFilters

    ''' <summary>
    ''' The list box shows these filters' names, in the same order.
    ''' </summary>
    Public ReadOnly Property Filters As New List(Of Filter)({Filter.DefaultFilter})

    Private Sub PanelFilters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each f As Filter In Filters
            KLB_Filters.Items.Add(f.Name)
        Next
        KLB_Filters.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' True when a filter holds the file's extension, matched as Filter.ApplyToZipEntry matches
    ''' it: exactly and case-sensitively.
    ''' </summary>
    Function IsFileNodeFiltered(ByVal fn As FileNode) As Boolean
        Dim ext As String = Path.GetExtension(fn.SourcePath)
        For Each f As Filter In Filters
            If f.FilteredExtensions.Contains(ext) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Nothing when no filter is selected.
    ''' </summary>
    Private ReadOnly Property SelectedFilter As Filter
        Get
            If KLB_Filters.SelectedIndex = -1 Then Return Nothing
            Return Filters(KLB_Filters.SelectedIndex)
        End Get
    End Property

    Private Sub KLB_Filters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KLB_Filters.SelectedIndexChanged
        Dim f As Filter = SelectedFilter
        KLB_Filter_Extensions.Items.Clear()
        If f Is Nothing Then
            KTB_Filter_Name.Text = ""
            KCB_Filter_Method.SelectedIndex = -1
            KCB_Filter_Level.SelectedIndex = -1
        Else
            ' Method items follow ToIndex; level items follow the level values, 0 to 9.
            KTB_Filter_Name.Text = f.Name
            KCB_Filter_Method.SelectedIndex = ToIndex(f.Method)
            KCB_Filter_Level.SelectedIndex = CInt(f.Level)
            KLB_Filter_Extensions.Items.AddRange(f.FilteredExtensions.ToArray())
        End If
    End Sub

    Private Sub KTB_Filter_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KTB_Filter_Name.TextChanged
        Dim f As Filter = SelectedFilter
        If f Is Nothing Then Exit Sub
        f.Name = KTB_Filter_Name.Text
        KLB_Filters.Items(KLB_Filters.SelectedIndex) = f.Name
    End Sub

    Private Sub KCB_Filter_Method_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KCB_Filter_Method.SelectedIndexChanged
        Dim f As Filter = SelectedFilter
        If f Is Nothing Then Exit Sub
        f.Method = Methods(KCB_Filter_Method.SelectedIndex)
    End Sub

    Private Sub KCB_Filter_Method_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KCB_Filter_Method.SelectionChangeCommitted
        ' DotNetZip turns an entry back to Deflate when its level, set after the method, is not
        ' None; so the user choosing the method None also chooses the level None.
        If KCB_Filter_Method.SelectedIndex = 0 Then KCB_Filter_Level.SelectedIndex = 0
    End Sub

    Private Sub KCB_Filter_Level_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KCB_Filter_Level.SelectedIndexChanged
        Dim f As Filter = SelectedFilter
        If f Is Nothing Then Exit Sub
        f.Level = CType(KCB_Filter_Level.SelectedIndex, CompressionLevel)
    End Sub

    Private Sub BSA_FilterAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSA_FilterAdd.Click
        Dim f As New Filter
        Filters.Add(f)
        KLB_Filters.Items.Add(f.Name)
        KLB_Filters.SelectedIndex = KLB_Filters.Items.Count - 1
    End Sub

    Private Sub BSA_FilterDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSA_FilterDelete.Click
        Dim i As Integer = KLB_Filters.SelectedIndex
        If i = -1 Then Exit Sub
        ' Unselecting first keeps the shown filter and the list in step while both shrink.
        KLB_Filters.SelectedIndex = -1
        Filters.RemoveAt(i)
        KLB_Filters.Items.RemoveAt(i)
        ' The next filter is selected, or the new last one; none once the list is empty.
        KLB_Filters.SelectedIndex = Math.Min(i, KLB_Filters.Items.Count - 1)
    End Sub

    Private Sub BSA_FilterExtAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSA_FilterExtAdd.Click
        Dim f As Filter = SelectedFilter
        ' An empty extension would catch every file that has none.
        If f Is Nothing OrElse KTB_Filter_Extension.Text = "" Then Exit Sub
        f.FilteredExtensions.Add(KTB_Filter_Extension.Text)
        KLB_Filter_Extensions.Items.Add(KTB_Filter_Extension.Text)
        KTB_Filter_Extension.Text = ""
    End Sub

    Private Sub BSA_FilterExtRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSA_FilterExtRemove.Click
        ' The extensions list box holds the selected filter's extensions, in the same order.
        Dim i As Integer = KLB_Filter_Extensions.SelectedIndex
        If i = -1 Then Exit Sub
        SelectedFilter.FilteredExtensions.RemoveAt(i)
        KLB_Filter_Extensions.Items.RemoveAt(i)
    End Sub

End Class
