''' <summary>
''' Key entry: a right key is stored and lets the menu open (cMenuKbn = 0); 終了 leaves it closed.
''' </summary>
Public Class GKS0000
    Inherits GKSForm(Of GKS0000)
    Public txtKey As TextBox = AddField("Key")

    Public Sub New()
        Text = "Key入力"
        AddButton("登録", Sub() ShowMsg(Register(txtKey.Text)))
    End Sub

    Public Function Register(ByVal key As String) As String
        If Trim(key) = "" Then Return "Keyを入力してください。"
        If Trim(key) <> KeyGenerator(Trim("LICENSE_KEY_SEED")) Then Return "Keyが正しくありません。"
        Set_REG("Zendavel", "GKSPass", Trim(key))
        cMenuKbn = 0
        Close()
        Return ""
    End Function
End Class
