''' <summary>
''' Runs the export, save and year-end screens against seeded data and checks the files and tables
''' they leave. Each test writes to one temporary path, which the constructor deletes before seeding
''' again. Written checks the success message and reads the file back without quotes. The save test
''' restores its dump into a second database, then breaks the password to see a failure.
''' </summary>
Public Class OutputTests
    Inherits TestDb
    Private ReadOnly pPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "gks_test.txt")

    Public Sub New()
        IO.File.Delete(pPath)
        Seed()
    End Sub

    Private Function Written(ByVal message As String) As String()
        Assert.Equal(pPath & " に出力しました。", message)
        Return IO.File.ReadAllLines(pPath).Select(Function(l) l.Replace("""", "")).ToArray()
    End Function

    <Fact>
    Public Sub ReportIsACsvWithIncomeExpensesAndTheBalanceCarriedOn()
        ' The 決算額 of 収入 is 1000 carried + 4300 + 500 = 5800, and 次期繰越金 is 5800 − 1500 = 4300.
        Assert.Equal({"収支報告書,テスト会,2026/04/01～2027/03/31", "収入の部,予算額,決算額,差異", "前期繰越金,1000,1000,0", "会費,5000,4300,700", "寄付,2000,500,1500",
                      "収入合計,8000,5800,2200", "支出の部,予算額,決算額,差異", "備品,3000,1500,1500", "支出合計,3000,1500,1500", "次期繰越金,5000,4300,700"},
                     Written(New GKS0100().Export(pPath)))
    End Sub

    <Fact>
    Public Sub MeisaiAreWrittenWithTheItemOrTheAccountingCode()
        Assert.Equal({"2026/04/10,10,会費,四月分,4000,0", "2026/05/01,20,備品,文具,0,1500", "2026/06/01,11,寄付,寄付金,500,0", "2026/08/01,10,会費,八月分,300,0"},
                     Written(New GKS0200().Export(pPath)))
        ' Only the second column changes: the 会計コード B20 appears in place of 項目コード 20.
        Assert.Equal("2026/05/01,B20,備品,文具,0,1500", Written(New GKS0210().Export(pPath))(1))
    End Sub

    <Fact>
    Public Sub APeriodWithNoMeisaiWritesNoFile()
        ExecSQL("DELETE FROM 現金出納帳明細")
        Assert.Equal("当期の明細がありません。", New GKS0200().Export(pPath))
        Assert.Equal("当期の明細がありません。", New GKS0210().Export(pPath))
        Assert.False(IO.File.Exists(pPath))
    End Sub

    <Fact>
    Public Sub SaveGivesBackEveryTableAndRowAndAFailureLeavesNoFile()
        Assert.Equal(pPath & " にセーブしました。", New GKS0500().Save(pPath))
        ExecSQL("DROP DATABASE IF EXISTS gks_test2; CREATE DATABASE gks_test2")
        Process.Start("bash", "-c ""mysql -ugks -pgks gks_test2 < " & pPath & """").WaitForExit()
        Set_REG("Zendavel", "DBName", "gks_test2")
        ' 4800 is the 収入 決算額 less the carried 1000, that is 4300 + 500, the same as in the report.
        Assert.Equal(4800D, GetTable(集計SQL).Compute("SUM(純額)", "収支区分 = 1"))
        Assert.Equal("1 3 5", String.Join(" ", From t In {"集約項目マスタ", "項目マスタ", "現金出納帳明細"} Select GetTable("SELECT COUNT(*) FROM " & t).Rows(0)(0)))
        Set_REG("Zendavel", "DBPass", "wrong")
        IO.File.Delete(pPath)
        ' A wrong password makes mysqldump fail, and Save removes the file.
        Assert.StartsWith("セーブできませんでした。", New GKS0500().Save(pPath))
        Assert.False(IO.File.Exists(pPath))
    End Sub

    <Fact>
    Public Sub YearEndCarriesTheClosingBalanceAndMovesThePeriodOn()
        Assert.Equal("決算更新処理が終わりました。", New GKS0900().Run())
        Assert.Equal({4300D, #4/1/2027#, #3/31/2028#}, {GetKihon()("前期繰越金"), GetKihon()("期首日"), GetKihon()("期末日")})
        ' The 明細 dated 2027/04/01, outside the old period, now opens the new one: 4300 + 100 =
        ' 4400.
        Assert.Equal({"繰越    4300", "2027/04/01 会費 翌期 100 0 4400"}, ReportTests.Lines(New GKS0030))
        Assert.Equal(5L, GetTable("SELECT COUNT(*) FROM 現金出納帳明細").Rows(0)(0))
    End Sub
End Class
