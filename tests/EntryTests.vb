''' <summary>
''' Drives the entry screens without showing them, calling LoadData and Save directly and checking
''' both the returned message and what the database holds afterwards. The tests cover a 基本情報 round
''' trip, adding, changing and deleting master rows, and entering 明細 by date. The faulty-input cases
''' expect the message of the first fault and prove, by counting rows, that none of the batch was
''' saved, valid rows included.
''' </summary>
Public Class EntryTests
    Inherits TestDb

    <Fact>
    Public Sub KihonIsSavedAndShownAgain()
        Using kihon As New GKS0800
            Assert.Equal("", kihon.LoadData())
            Assert.Equal("2026/04/01", kihon.Fields(1).Text)
            kihon.Fields(0).Text = "町内会"
            kihon.Fields(1).Text = "2027/04/01"
            kihon.Fields(2).Text = "2028/03/31"
            kihon.Fields(3).Text = "2500"
            kihon.Fields(4).Text = "1"
            Assert.Equal("", kihon.Save())
        End Using
        Using kihon As New GKS0800
            kihon.LoadData()
            Assert.Equal({"町内会", "2027/04/01", "2028/03/31", "2500", "1"}, kihon.Fields.Select(Function(f) f.Text))
            ' February 30 is no date, so Save returns before its UPDATE and 期末日 stays 2028/03/31.
            kihon.Fields(2).Text = "2028/02/30"
            Assert.Equal("期首日と期末日は日付で入力してください。", kihon.Save())
        End Using
        Assert.Equal(#3/31/2028#, GetKihon()("期末日"))
    End Sub

    <Fact>
    Public Sub GroupsAndItemsAreAddedChangedAndDeleted()
        Using groups As New GKS0820
            groups.LoadData()
            groups.Table.Rows.Add(1, "会費等")
            groups.Table.Rows.Add(2, "雑")
            Assert.Equal("", groups.Save())
            groups.Table.Rows(1)("集約項目名") = "雑収入"
            Assert.Equal("", groups.Save())
        End Using
        Using items As New GKS0810
            items.LoadData()
            items.Table.Rows.Add(10, "会費", 1, 1, "A10", 5000)
            items.Table.Rows.Add(20, "備品", 2, Nothing, "B20", 3000)
            items.Table.Rows.Add(30, "消耗品", 2, Nothing, "B30", 100)
            Assert.Equal("", items.Save())
            items.Table.Rows(1)("集約項目コード") = 2
            items.Table.Rows(2).Delete()
            Assert.Equal("", items.Save())
            ' The earlier Save reloaded the table, so after the delete it holds codes 10 and 20
            ' and this new row is Rows(2); its blank 項目名 fails Check after Trim.
            items.Table.Rows.Add(40, " ", 1, Nothing, "", 0)
            Assert.Equal("項目名を入力してください。", items.Save())
            items.Table.Rows(2)("項目名") = "会費２"
            ' No 集約項目 9 exists, so the database refuses the row.
            items.Table.Rows(2)("集約項目コード") = 9
            Assert.Contains("foreign key", items.Save())
        End Using
        Assert.Equal("会費/会費等 備品/雑収入", String.Join(" ", From r In GetTable("SELECT 項目名, 集約項目名 FROM 項目マスタ JOIN 集約項目マスタ USING (集約項目コード) ORDER BY 項目コード").Rows.Cast(Of DataRow)() Select r(0) & "/" & r(1)))
    End Sub

    <Fact>
    Public Sub MeisaiAreEnteredChangedDeletedAndShownByDate()
        TestDb.Seed()
        Using entry As New GKS0020
            entry.LoadData()
            Assert.Equal(4, entry.Table.Rows.Count)
            ' 番号 is left empty for the database to assign, and after the reload this 04-05 row
            ' sorts before the 04-10 one.
            entry.Table.Rows.Add(Nothing, #2026-04-05#, 11, "前払", 300, 0)
            entry.Table.Rows(0)("摘要") = "四月会費"
            entry.Table.Rows(1).Delete()
            Assert.Equal("", entry.Save())
        End Using
        Using entry As New GKS0020
            entry.LoadData()
            Assert.Equal({"前払", "四月会費", "寄付金", "八月分"}, entry.Table.Rows.Cast(Of DataRow)().Select(Function(r) r("摘要")))
        End Using
    End Sub

    <Theory>
    <InlineData("2027-04-01", 10, 100, "日付が当期（2026/04/01～2027/03/31）の外です。")>
    <InlineData("2026-07-01", 10, 0, "入金か出金を入力してください。")>
    <InlineData("2026-07-01", 99, 100, "foreign key")>
    Public Sub AFaultyMeisaiIsRefusedAndNothingOfItIsSaved(day As String, code As Integer, amount As Decimal, message As String)
        TestDb.Seed()
        Using entry As New GKS0020
            entry.LoadData()
            entry.Table.Rows.Add(Nothing, #2026-07-02#, 10, "正しい行", 100, 0)
            entry.Table.Rows.Add(Nothing, CDate(day), code, "", amount, 0)
            ' Either Check refuses first, or the database refuses the second row and the
            ' transaction rolls back the first, so the count stays 5.
            Assert.Contains(message, entry.Save())
        End Using
        Assert.Equal(5L, GetTable("SELECT COUNT(*) FROM 現金出納帳明細").Rows(0)(0))
    End Sub
End Class
