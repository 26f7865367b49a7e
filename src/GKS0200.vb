''' <summary>
''' 明細データ外部出力: the current period's 明細 as a text file.
''' </summary>
Public Class GKS0200
    Inherits GKSForm(Of GKS0200)

    Public Sub New()
        Text = "明細データ外部出力"
        AddSaveButton("出力", "テキスト (*.txt;*.csv)|*.txt;*.csv", AddressOf Export)
    End Sub

    Public Function Export(ByVal path As String) As String
        Return Export明細(path, "m.項目コード")
    End Function
End Class
