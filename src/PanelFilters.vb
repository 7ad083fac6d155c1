Public Class PanelFilters
    Inherits UserControl
    Public Property Filters As New List(Of Filter)
    Function IsFileNodeFiltered(fn As FileNode) As Boolean
        Return False
    End Function
End Class
