''' <summary>
''' 決算更新処理: carries the period's closing balance into 前期繰越金 and moves the period on a year.
''' </summary>
Public Class GKS0900
    Inherits GKSForm(Of GKS0900)

    Public Sub New()
        Text = "決算更新処理"
        AddButton("実行", Sub()
                            If MsgBox("決算更新処理を実行しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then ShowMsg(Run())
                        End Sub)
    End Sub

    ' One statement, so one transaction: 前期繰越金 is set first, from the period before it moves.
    Public Function Run() As String
        Try
            ExecSQL("UPDATE 基本情報 SET 前期繰越金 = 前期繰越金 + (SELECT IFNULL(SUM(入金 - 出金), 0) FROM 現金出納帳明細 " _
                & "WHERE 日付 BETWEEN 期首日 AND 期末日), 期首日 = 期首日 + INTERVAL 1 YEAR, 期末日 = 期末日 + INTERVAL 1 YEAR")
            Return "決算更新処理が終わりました。"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
