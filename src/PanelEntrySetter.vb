Public Class PanelEntrySetter
    Inherits UserControl
    Public WithEvents KCB_Entry_Method As New ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Public WithEvents KCB_Entry_Level As New ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Public Property TargetNode As ComponentFactory.Krypton.Toolkit.KryptonTreeNode
    Sub Apply()
    End Sub
    Sub Cancel()
    End Sub
    Sub Reset()
    End Sub
End Class
