''' <summary>
''' 基本情報入力: the one 基本情報 row, the current period among it.
''' </summary>
Public Class GKS0800
    Inherits GKSForm(Of GKS0800)
    Private Shared ReadOnly pColumns As String() = {"団体名", "期首日", "期末日", "前期繰越金", "集約管理区分"}
    ''' <summary>
    ''' AddField runs once per column, in order, so Fields(i) holds pColumns(i): 1 and 2 are the
    ''' dates and 3 is the carried amount.
    ''' </summary>
    Public Fields As TextBox() = Array.ConvertAll(pColumns, AddressOf AddField)

    Public Sub New()
        Text = "基本情報入力"
        AddButton("登録", Sub() ShowMsg(Save()))
    End Sub

    Public Overrides Function LoadData() As String
        Try
            Dim row As DataRow = GetKihon()
            For i As Integer = 0 To pColumns.Length - 1
                Dim value As Object = row(pColumns(i))
                ' Dates are shown as yyyy/MM/dd, the same text that Save accepts, so a form saved
                ' unchanged stores the same values.
                Fields(i).Text = If(TypeOf value Is Date, Format(value, "yyyy/MM/dd"), value.ToString())
            Next
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function Save() As String
        ' Both checks come before any write, so a bad date such as 2028/02/30 leaves the stored
        ' row as it was.
        If Not IsDate(Fields(1).Text) OrElse Not IsDate(Fields(2).Text) Then Return "期首日と期末日は日付で入力してください。"
        If Not IsNumeric(Fields(3).Text) Then Return "前期繰越金は数値で入力してください。"
        Try
            ' There is no WHERE, so every 基本情報 row takes these values.
            ExecSQL("UPDATE 基本情報 SET 団体名 = @団体名, 期首日 = @期首日, 期末日 = @期末日, 前期繰越金 = @前期繰越金, 集約管理区分 = @集約管理区分",
                    "@団体名", Fields(0).Text, "@期首日", CDate(Fields(1).Text), "@期末日", CDate(Fields(2).Text),
                    "@前期繰越金", CDec(Fields(3).Text), "@集約管理区分", Trim(Fields(4).Text))
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
