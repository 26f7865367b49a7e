''' <summary>
''' 項目マスタ入力: 収支区分 1 収入 / 2 支出; 集約項目コード from 集約項目マスタ; 会計コード for 会計連携データ.
''' </summary>
Public Class GKS0810
    Inherits GKSGrid(Of GKS0810)

    Public Sub New()
        Text = "項目マスタ入力"
        SelectSQL = "SELECT 項目コード, 項目名, 収支区分, 集約項目コード, 会計コード, 予算額 FROM 項目マスタ ORDER BY 項目コード"
        NameColumn = "項目名"
    End Sub
End Class
