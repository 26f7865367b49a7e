''' <summary>
''' 予算計画書印刷: 予算額 a 項目 (a 集約項目 where 集約管理区分 is '1'), 収入 and 支出 apart, with totals.
''' </summary>
Public Class GKS0110
    Inherits GKSReport(Of GKS0110)

    Public Sub New()
        Text = "予算計画書"
        Heads = {"項目", "予算額"}
        Widths = {240, 120}
    End Sub

    Protected Overrides Sub MakeLines(ByVal dateFrom As Date, ByVal dateTo As Date)
        Dim tbl As DataTable = GetTable(集計SQL)
        If tbl.Rows.Count = 0 Then Exit Sub
        For kbn As Integer = 1 To 2
            Dim total As Decimal = 0
            Lines.Add({If(kbn = 1, "【収入】", "【支出】"), ""})
            For Each row As DataRow In tbl.Select("収支区分 = " & kbn)
                Lines.Add({row("名称"), row("予算額")})
                total += row("予算額")
            Next
            Lines.Add({If(kbn = 1, "収入合計", "支出合計"), total})
        Next
    End Sub
End Class
