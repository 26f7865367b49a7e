''' <summary>
''' 収支報告書出力: the current period's report as a CSV file for Excel.
''' </summary>
Public Class GKS0100
    Inherits GKSForm(Of GKS0100)

    Public Sub New()
        Text = "収支報告書出力"
        AddSaveButton("出力", "CSV (*.csv)|*.csv", AddressOf Export)
    End Sub

    Public Function Export(ByVal path As String) As String
        Try
            Dim kihon As DataRow = GetKihon()
            Dim tbl As DataTable = GetTable(集計SQL)
            Dim carried As Decimal = kihon("前期繰越金")
            ' Indexed by 収支区分, 1 for 収入 and 2 for 支出; index 0 is not used.
            Dim budget(2), result(2) As Decimal
            Dim rows As New List(Of Object()) From {
                New Object() {"収支報告書", kihon("団体名"), Format(kihon("期首日"), "yyyy/MM/dd") & "～" & Format(kihon("期末日"), "yyyy/MM/dd")}}
            For kbn As Integer = 1 To 2
                rows.Add({If(kbn = 1, "収入の部", "支出の部"), "予算額", "決算額", "差異"})
                If kbn = 1 Then
                    ' 前期繰越金 counts as both the 予算額 and the 決算額 of 収入, so 収入合計 includes it.
                    rows.Add({"前期繰越金", carried, carried, 0})
                    budget(1) = carried
                    result(1) = carried
                End If
                For Each row As DataRow In tbl.Select("収支区分 = " & kbn)
                    ' 純額 is 入金 − 出金: a 支出 項目's 決算額 is its opposite.
                    Dim amount As Decimal = If(kbn = 1, row("純額"), -row("純額"))
                    rows.Add({row("名称"), row("予算額"), amount, row("予算額") - amount})
                    budget(kbn) += row("予算額")
                    result(kbn) += amount
                Next
                rows.Add({If(kbn = 1, "収入合計", "支出合計"), budget(kbn), result(kbn), budget(kbn) - result(kbn)})
            Next
            ' Each column is 収入合計 minus 支出合計: with 収入 8000/5800 and 支出 3000/1500 this gives 5000
            ' and 4300, with a 差異 of 700.
            rows.Add({"次期繰越金", budget(1) - budget(2), result(1) - result(2), budget(1) - budget(2) - result(1) + result(2)})
            Return WriteCsv(path, rows)
        Catch ex As Exception
            ' Any failure, in a query or in writing the file, comes back as text for the 出力 button
            ' to show instead of as an exception.
            Return ex.Message
        End Try
    End Function
End Class
