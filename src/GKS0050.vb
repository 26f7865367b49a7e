''' <summary>
''' 項目別明細書印刷: the 明細 grouped by 項目, each 項目 with its subtotal.
''' </summary>
Public Class GKS0050
    Inherits GKSReport(Of GKS0050)

    ''' <summary>
    ''' Rows arrive sorted by 項目コード, so each 項目's rows are consecutive; only the first row of a run
    ''' shows 項目名.
    ''' </summary>
    Public Sub New()
        Text = "項目別明細書"
        Heads = {"項目名", "日付", "摘要", "入金", "出金"}
        Widths = {110, 100, 180, 110, 110}
    End Sub

    Protected Overrides Sub MakeLines(ByVal dateFrom As Date, ByVal dateTo As Date)
        Dim tbl As DataTable = GetTable("SELECT m.項目コード, k.項目名, m.日付, m.摘要, m.入金, m.出金 FROM 現金出納帳明細 m JOIN 項目マスタ k USING (項目コード) " _
            & "WHERE m.日付 BETWEEN @from AND @to ORDER BY m.項目コード, m.日付, m.番号", "@from", dateFrom, "@to", dateTo)
        Dim subIn, subOut As Decimal
        For i As Integer = 0 To tbl.Rows.Count - 1
            Dim row As DataRow = tbl.Rows(i)
            ' The last row of a run, at the end of the table or before a new code, adds the 小計 and
            ' resets the sums: codes 10, 10, 20 give two rows and a 小計, then one row and a 小計.
            Dim first As Boolean = i = 0 OrElse tbl.Rows(i - 1)("項目コード") <> row("項目コード")
            Lines.Add({If(first, row("項目名"), ""), Format(row("日付"), "yyyy/MM/dd"), row("摘要"), row("入金"), row("出金")})
            subIn += row("入金")
            subOut += row("出金")
            If i = tbl.Rows.Count - 1 OrElse tbl.Rows(i + 1)("項目コード") <> row("項目コード") Then
                Lines.Add({"", "", "小計", subIn, subOut})
                subIn = 0
                subOut = 0
            End If
        Next
    End Sub
End Class
