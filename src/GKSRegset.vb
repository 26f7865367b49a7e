''' <summary>
''' 環境設定: where the database is. Every database call connects with these values (GetConnection).
''' </summary>
Public Class GKSRegset
    Inherits GKSForm(Of GKSRegset)
    Private Shared ReadOnly pKeys As String() = {"DBServer", "DBName", "DBUser", "DBPass"}
    ''' <summary>
    ''' The captions follow the order of pKeys: サーバー is DBServer, and so on through パスワード for
    ''' DBPass.
    ''' </summary>
    Public Fields As TextBox() = {AddField("サーバー"), AddField("データベース"), AddField("ユーザー"), AddField("パスワード")}

    Public Sub New()
        Text = "環境設定"
        Fields(3).PasswordChar = "*"c
        AddButton("登録", Sub() ShowMsg(Save()))
    End Sub

    Public Overrides Function LoadData() As String
        For i As Integer = 0 To pKeys.Length - 1
            Fields(i).Text = Get_REG("Zendavel", pKeys(i))
        Next
        Return ""
    End Function

    Public Function Save() As String
        For i As Integer = 0 To pKeys.Length - 1
            ' Values are trimmed, and because GetConnection reads the registry on each call, the
            ' next database call already uses them.
            Set_REG("Zendavel", pKeys(i), Trim(Fields(i).Text))
        Next
        Close()
        Return ""
    End Function
End Class
