''' <summary>
''' 集約項目マスタ入力: the 集約項目 that 項目マスタ rows refer to.
''' </summary>
Public Class GKS0820
    Inherits GKSGrid(Of GKS0820)

    Public Sub New()
        Text = "集約項目マスタ入力"
        SelectSQL = "SELECT 集約項目コード, 集約項目名 FROM 集約項目マスタ ORDER BY 集約項目コード"
        NameColumn = "集約項目名"
    End Sub
End Class
