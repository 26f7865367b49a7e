''' <summary>
''' What every screen shares: the licence state, the registry under HKEY_CURRENT_USER\Software,
''' the licence key and the database connection that 環境設定 points at.
''' </summary>
Public Module GKSCommon
    ' 0 once a right key is stored; the menu closes otherwise.
    Public cMenuKbn As Integer

    ' 集約管理区分 '1' totals by 集約項目 (see the view 集計項目 in GKS.sql).
    Public Const 集計SQL As String = "SELECT 収支区分, MAX(集計名) AS 名称, SUM(予算額) AS 予算額, SUM(当期純額) AS 純額 " _
        & "FROM 集計項目 GROUP BY 収支区分, 集計コード ORDER BY 収支区分, MIN(項目コード)"

    Public Function Get_REG(ByVal app As String, ByVal key As String) As String
        Using rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\" & app)
            If rk Is Nothing Then Return ""
            Return CStr(rk.GetValue(key, ""))
        End Using
    End Function

    Public Sub Set_REG(ByVal app As String, ByVal key As String, ByVal value As String)
        Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & app)
            rk.SetValue(key, value)
        End Using
    End Sub

    ' The same seed always gives the same key: XXXX-XXXX-XXXX-XXXX from its SHA-256.
    Public Function KeyGenerator(ByVal seed As String) As String
        Using sha As New Security.Cryptography.SHA256Managed
            Dim hex As String = BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(seed))).Replace("-", "")
            Return hex.Substring(0, 4) & "-" & hex.Substring(4, 4) & "-" & hex.Substring(8, 4) & "-" & hex.Substring(12, 4)
        End Using
    End Function

    Public Function GetConnection() As MySqlConnection
        Dim csb As New MySqlConnectionStringBuilder With {.Server = Get_REG("Zendavel", "DBServer"), .Database = Get_REG("Zendavel", "DBName"),
            .UserID = Get_REG("Zendavel", "DBUser"), .Password = Get_REG("Zendavel", "DBPass"), .IgnoreCommandTransaction = True}
        Return New MySqlConnection(csb.ConnectionString)
    End Function

    ' prm: parameter names and values, in pairs.
    Public Function NewCommand(ByVal sql As String, ByVal cn As MySqlConnection, ByVal prm() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, cn)
        For i As Integer = 0 To UBound(prm) - 1 Step 2
            cmd.Parameters.AddWithValue(CStr(prm(i)), prm(i + 1))
        Next
        Return cmd
    End Function

    Public Function GetTable(ByVal sql As String, ByVal ParamArray prm() As Object) As DataTable
        Dim tbl As New DataTable
        Using cn As MySqlConnection = GetConnection(), da As New MySqlDataAdapter(NewCommand(sql, cn, prm))
            da.Fill(tbl)
        End Using
        Return tbl
    End Function

    Public Function ExecSQL(ByVal sql As String, ByVal ParamArray prm() As Object) As Integer
        Using cn As MySqlConnection = GetConnection()
            cn.Open()
            Return NewCommand(sql, cn, prm).ExecuteNonQuery()
        End Using
    End Function

    Public Function GetKihon() As DataRow
        Return GetTable("SELECT * FROM 基本情報").Rows(0)
    End Function

    ' Writes the rows as a CSV file that Excel opens (UTF-8 with BOM), every field quoted.
    Public Function WriteCsv(ByVal path As String, ByVal rows As IEnumerable(Of Object())) As String
        Dim lines As New List(Of String)
        For Each row As Object() In rows
            lines.Add(String.Join(",", Array.ConvertAll(row, Function(v) """" & Replace(CStr(If(IsDBNull(v), "", v)), """", """""") & """")))
        Next
        IO.File.WriteAllLines(path, lines, Text.Encoding.UTF8)
        Return path & " に出力しました。"
    End Function

    ' 明細データ外部出力 and 会計連携データ出力: the current period's 明細 with the columns asked for.
    Public Function Export明細(ByVal path As String, ByVal columns As String) As String
        Try
            Dim tbl As DataTable = GetTable("SELECT DATE_FORMAT(m.日付, '%Y/%m/%d'), " & columns & ", k.項目名, m.摘要, m.入金, m.出金 " _
                & "FROM 現金出納帳明細 m JOIN 項目マスタ k USING (項目コード) JOIN 基本情報 b " _
                & "WHERE m.日付 BETWEEN b.期首日 AND b.期末日 ORDER BY m.日付, m.番号")
            If tbl.Rows.Count = 0 Then Return "当期の明細がありません。"
            Return WriteCsv(path, From r As DataRow In tbl.Rows Select r.ItemArray)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Module
