''' <summary>
''' 現金出納帳印刷: each 明細 by date with the running 残高, opened by the balance brought forward.
''' </summary>
Public Class GKS0030
    Inherits GKSReport(Of GKS0030)

    Public Sub New()
        Text = "現金出納帳"
        Heads = {"日付", "項目名", "摘要", "入金", "出金", "残高"}
        Widths = {100, 100, 150, 85, 85, 95}
    End Sub

    Protected Overrides Sub MakeLines(ByVal dateFrom As Date, ByVal dateTo As Date)
        Dim tbl As DataTable = GetTable("SELECT m.日付, k.項目名, m.摘要, m.入金, m.出金 FROM 現金出納帳明細 m JOIN 項目マスタ k USING (項目コード) " _
            & "WHERE m.日付 BETWEEN @from AND @to ORDER BY m.日付, m.番号", "@from", dateFrom, "@to", dateTo)
        If tbl.Rows.Count = 0 Then Exit Sub
        ' 前期繰越金 and the period's 明細 before the from-date.
        Dim balance As Decimal = GetTable("SELECT b.前期繰越金 + IFNULL(SUM(m.入金 - m.出金), 0) FROM 基本情報 b " _
            & "LEFT JOIN 現金出納帳明細 m ON m.日付 >= b.期首日 AND m.日付 < @from GROUP BY b.前期繰越金", "@from", dateFrom).Rows(0)(0)
        Lines.Add({"", "繰越", "", "", "", balance})
        For Each row As DataRow In tbl.Rows
            balance += row("入金") - row("出金")
            Lines.Add({Format(row("日付"), "yyyy/MM/dd"), row("項目名"), row("摘要"), row("入金"), row("出金"), balance})
        Next
    End Sub
End Class
