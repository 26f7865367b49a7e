''' <summary>
''' 集計表印刷: 入金 and 出金 totals a 項目 (a 集約項目 where 集約管理区分 is '1'), with grand totals.
''' </summary>
Public Class GKS0040
    Inherits GKSReport(Of GKS0040)

    Public Sub New()
        Text = "集計表"
        Heads = {"項目", "入金", "出金"}
        Widths = {200, 110, 110}
    End Sub

    Protected Overrides Sub MakeLines(ByVal dateFrom As Date, ByVal dateTo As Date)
        Dim totalIn, totalOut As Decimal
        For Each row As DataRow In GetTable("SELECT MAX(v.集計名), SUM(m.入金), SUM(m.出金) FROM 集計項目 v JOIN 現金出納帳明細 m USING (項目コード) " _
                & "WHERE m.日付 BETWEEN @from AND @to GROUP BY v.集計コード ORDER BY MIN(v.項目コード)", "@from", dateFrom, "@to", dateTo).Rows
            Lines.Add(row.ItemArray)
            totalIn += row(1)
            totalOut += row(2)
        Next
        If Lines.Count > 0 Then Lines.Add({"合計", totalIn, totalOut})
    End Sub
End Class
