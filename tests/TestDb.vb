' Every test starts on a new gks_test database made from the schema that ships with the program.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TestDb
    Public Sub New()
        Set_REG("Zendavel", "DBServer", "localhost")
        Set_REG("Zendavel", "DBName", "gks_test")
        Set_REG("Zendavel", "DBUser", "gks")
        Set_REG("Zendavel", "DBPass", "gks")
        Using cn As New MySqlConnection("Server=localhost;User ID=gks;Password=gks")
            cn.Open()
            Dim cmd As New MySqlCommand("DROP DATABASE IF EXISTS gks_test; CREATE DATABASE gks_test; USE gks_test; " & IO.File.ReadAllText("GKS.sql"), cn)
            cmd.ExecuteNonQuery()
        End Using
        ExecSQL("UPDATE 基本情報 SET 団体名 = 'テスト会', 期首日 = '2026-04-01', 期末日 = '2027-03-31', 前期繰越金 = 1000")
    End Sub

    ' 会費 and 寄付 (収入, in 集約項目 会費等), 備品 (支出), four 明細 of the period and one after it.
    Public Shared Sub Seed()
        ExecSQL("INSERT INTO 集約項目マスタ VALUES (1, '会費等')")
        ExecSQL("INSERT INTO 項目マスタ VALUES (10, '会費', 1, 1, 'A10', 5000), (11, '寄付', 1, 1, 'A11', 2000), (20, '備品', 2, NULL, 'B20', 3000)")
        ExecSQL("INSERT INTO 現金出納帳明細 (日付, 項目コード, 摘要, 入金, 出金) VALUES ('2026-04-10', 10, '四月分', 4000, 0), " _
                & "('2026-06-01', 11, '寄付金', 500, 0), ('2026-05-01', 20, '文具', 0, 1500), ('2026-08-01', 10, '八月分', 300, 0), " _
                & "('2027-04-01', 10, '翌期', 100, 0)")
    End Sub
End Class
