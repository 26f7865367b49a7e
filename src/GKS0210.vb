''' <summary>
''' 会計連携データ出力: the current period's 明細 with each 項目's 会計コード, as a .txt file.
''' </summary>
Public Class GKS0210
    Inherits GKSForm(Of GKS0210)

    Public Sub New()
        Text = "会計連携データ出力"
        AddSaveButton("出力", "テキスト (*.txt)|*.txt", AddressOf Export)
    End Sub

    Public Function Export(ByVal path As String) As String
        Return Export明細(path, "k.会計コード")
    End Function
End Class
