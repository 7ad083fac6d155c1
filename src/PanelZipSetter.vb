Public Class PanelZipSetter
    Inherits UserControl
    Public Property TargetNode As ZipNode
    Sub Apply()
    End Sub
    Sub Cancel()
    End Sub
    Sub Reset()
    End Sub
End Class
