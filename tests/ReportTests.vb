''' <summary>
''' Runs the report screens against the seeded test database and checks the lines they prepare,
''' their refusal messages and their page count. The constructor seeds after the base constructor
''' has rebuilt gks_test, so each test starts from the same four period entries and one later entry.
''' Lines is the common path: it loads a report, optionally moves its start date, requires Prepare
''' to succeed, and flattens each line to text.
''' </summary>
Public Class ReportTests
    Inherits TestDb

    Public Sub New()
        Seed()
    End Sub

    ' The report's lines for the current period, or from dateFrom, a line each, its values joined by spaces.
    Public Shared Function Lines(Of T As {Form, New})(report As GKSReport(Of T), Optional dateFrom As String = "") As String()
        report.LoadData()
        If dateFrom <> "" Then report.txtFrom.Text = dateFrom
        ' Prepare returns an empty string on success and a message otherwise, as the refusal test
        ' shows.
        Assert.Equal("", report.Prepare())
        Return report.Lines.Select(Function(l) String.Join(" ", l).Trim()).ToArray()
    End Function

    <Fact>
    Public Sub CashBookRunsTheBalanceFromTheOneBroughtForward()
        ' The brought-forward 5000 is the 1000 carried in plus the 4000 of 2026/04/10, which falls
        ' before dateFrom; each line then adds 入金 and subtracts 出金, and the 2027/04/01 entry lies
        ' past 期末日.
        Assert.Equal({"繰越    5000", "2026/05/01 備品 文具 0 1500 3500", "2026/06/01 寄付 寄付金 500 0 4000", "2026/08/01 会費 八月分 300 0 4300"},
                     Lines(New GKS0030, "2026/05/01"))
    End Sub

    <Fact>
    Public Sub TotalsAndBudgetsGoByItemOrByGroup()
        Assert.Equal({"会費 4300 0", "寄付 500 0", "備品 0 1500", "合計 4800 1500"}, Lines(New GKS0040))
        Assert.Equal({"【収入】", "会費 5000", "寄付 2000", "収入合計 7000", "【支出】", "備品 3000", "支出合計 3000"}, Lines(New GKS0110))
        ' With 集約管理区分 set, 会費 and 寄付 merge under their 集約項目 会費等, giving 4300+500 = 4800 and
        ' 5000+2000 = 7000, while 備品, which has no group, stays apart.
        ExecSQL("UPDATE 基本情報 SET 集約管理区分 = '1'")
        Assert.Equal({"会費等 4800 0", "備品 0 1500", "合計 4800 1500"}, Lines(New GKS0040))
        Assert.Equal({"【収入】", "会費等 7000", "収入合計 7000", "【支出】", "備品 3000", "支出合計 3000"}, Lines(New GKS0110))
    End Sub

    <Fact>
    Public Sub ItemDetailsHaveASubtotalEach()
        Assert.Equal({"会費 2026/04/10 四月分 4000 0", "2026/08/01 八月分 300 0", "小計 4300 0", "寄付 2026/06/01 寄付金 500 0", "小計 500 0",
                      "備品 2026/05/01 文具 0 1500", "小計 0 1500"}, Lines(New GKS0050))
    End Sub

    <Fact>
    Public Sub AWrongRangeOrOneWithNoMeisaiIsRefused()
        Using report As New GKS0050
            report.LoadData()
            report.txtFrom.Text = "2027/01/01"
            report.txtTo.Text = "2026/12/31"
            Assert.Equal("日付（自）が日付（至）の後です。", report.Prepare())
            report.txtTo.Text = "2027/03/31"
            ' This range is in the right order and inside the period, but no seeded entry falls in
            ' it.
            Assert.Equal("対象の明細がありません。", report.Prepare())
        End Using
    End Sub

    <Fact>
    Public Sub ALongReportGoesOnToMorePages()
        ' Eighty extra lines dated 2026/09/01 must push the cash book onto exactly one more page.
        For i As Integer = 1 To 80
            ExecSQL("INSERT INTO 現金出納帳明細 (日付, 項目コード, 入金) VALUES ('2026-09-01', 11, @i)", "@i", i)
        Next
        Using report As New GKS0030
            Lines(report)
            Dim preview As New PreviewPrintController
            report.Document.PrintController = preview
            report.Document.Print()
            Assert.Equal(2, preview.GetPreviewPageInfo().Length)
        End Using
    End Sub
End Class
