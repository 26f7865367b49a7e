''' <summary>
''' 現金出納帳入力: the current period's 明細, by date. An unknown 項目コード is refused by the database.
''' </summary>
Public Class GKS0020
    Inherits GKSGrid(Of GKS0020)

    Public Sub New()
        Text = "現金出納帳入力"
        SelectSQL = "SELECT 番号, 日付, 項目コード, 摘要, 入金, 出金 FROM 現金出納帳明細 " _
            & "WHERE 日付 BETWEEN @期首日 AND @期末日 ORDER BY 日付, 番号"
    End Sub

    Protected Overrides Function Check(ByVal row As DataRow) As String
        If IsDBNull(row("日付")) OrElse row("日付") < Kihon("期首日") OrElse row("日付") > Kihon("期末日") Then
            Return "日付が当期（" & Format(Kihon("期首日"), "yyyy/MM/dd") & "～" & Format(Kihon("期末日"), "yyyy/MM/dd") & "）の外です。"
        End If
        If Val(row("入金") & "") = 0 AndAlso Val(row("出金") & "") = 0 Then Return "入金か出金を入力してください。"
        Return ""
    End Function
End Class
