''' <summary>
''' The base of the master and 明細 entry screens: the rows of SelectSQL in a grid, where rows are
''' added, changed and deleted; 登録 checks every row and saves all of them in one transaction.
''' </summary>
Public Class GKSGrid(Of T As {Form, New})
    Inherits GKSForm(Of T)
    Public Grid As New DataGridView With {.Dock = DockStyle.Fill}
    Public Table As DataTable
    Protected Kihon As DataRow
    Protected SelectSQL As String
    Protected NameColumn As String
    Private pAdapter As MySqlDataAdapter

    Public Sub New()
        ClientSize = New Size(720, 480)
        Controls.Add(Grid)
        ' Bringing the grid to the front makes it docked last, so it fills the space left above
        ' the button panel.
        Grid.BringToFront()
        ' A value the cell's type rejects, such as text in a date column, is shown as a message.
        AddHandler Grid.DataError, Sub(s, e) ShowMsg(e.Exception.Message)
        AddButton("登録", Sub() ShowMsg(Save()))
    End Sub

    ' A row's fault, or "": by default an empty NameColumn.
    Protected Overridable Function Check(ByVal row As DataRow) As String
        If NameColumn <> "" AndAlso Trim(row(NameColumn) & "") = "" Then Return NameColumn & "を入力してください。"
        Return ""
    End Function

    Public Overrides Function LoadData() As String
        Try
            Kihon = GetKihon()
            ' Every SelectSQL gets the current period as @期首日 and @期末日; the master screens' SQL
            ' simply does not use them.
            pAdapter = New MySqlDataAdapter(NewCommand(SelectSQL, GetConnection(), {"@期首日", Kihon("期首日"), "@期末日", Kihon("期末日")}))
            ' Rows keep their states after Update, so a rolled-back save leaves every change
            ' pending for another try.
            pAdapter.AcceptChangesDuringUpdate = False
            Dim builder As New MySqlCommandBuilder(pAdapter)
            Table = New DataTable
            pAdapter.Fill(Table)
            For Each col As String In {"入金", "出金", "予算額"}
                If Table.Columns.Contains(col) Then Table.Columns(col).DefaultValue = 0
            Next
            Grid.DataSource = Table
            For Each col As DataGridViewColumn In Grid.Columns
                If col.ValueType Is GetType(Date) Then col.DefaultCellStyle.Format = "yyyy/MM/dd"
            Next
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function Save() As String
        If Table Is Nothing Then Return LoadData()
        Grid.EndEdit()
        For Each row As DataRow In Table.Rows
            If row.RowState = DataRowState.Added OrElse row.RowState = DataRowState.Modified Then
                Dim msg As String = Check(row)
                ' The first faulty row stops the save before anything is written; deleted rows are
                ' not checked.
                If msg <> "" Then Return msg
            End If
        Next
        Dim cn As MySqlConnection = pAdapter.SelectCommand.Connection
        Try
            cn.Open()
            Using tr As MySqlTransaction = cn.BeginTransaction()
                ' All commands run on this one connection, so if any insert, update or delete
                ' fails, Commit is skipped and disposing tr rolls back the rest.
                pAdapter.Update(Table)
                tr.Commit()
            End Using
        Catch ex As Exception
            Return ex.Message
        Finally
            cn.Close()
        End Try
        Return LoadData()
    End Function
End Class
