''' <summary>
''' Acts as the application's main menu: on load it runs a trial-or-key licence check, then fills in
''' today's date and the computer name, and each button opens another screen. The check reads a
''' stored expiry date and key and compares them with today's date or with KeyGenerator's output. On
''' failure it shows the key-entry dialog GKS0000 and keeps the menu open only if that dialog leaves
''' the shared cMenuKbn at 0. Screens with an Instance member open modelessly and are brought to the
''' front; the others open as modal dialogs and are disposed afterwards.
''' </summary>
Public Class GKS0010
    Private ReadOnly FormID As String = "GKS0010"
    Private ReadOnly FormNM As String = "メニュー画面"
    Private pPassWord As String
    Private pPassDate As String

    Private Sub GKS0010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Set to 1 before any check so that each failing branch below closes the menu unless
            ' GKS0000 sets it back to 0.
            cMenuKbn = 1

            pPassDate = Get_REG("Zendavel", "GKSDate")
            pPassWord = Get_REG("Zendavel", "GKSPass")

            ' An empty key means trial mode, judged by the stored date; a non-empty key is checked
            ' against the generated key instead.
            If Trim(pPassWord) = "" Then

                If Trim(pPassDate) <> "" Then

                    'パスワードの確認
                    If CDec(Format(Now(), "yyyyMMdd")) > CDec(Trim(pPassDate)) Then

                        ' Reached when today's yyyyMMdd number is past the stored date. Both are
                        ' compared as decimals, so a stored value that isn't numeric throws, and
                        ' the Catch below closes the form.
                        MsgBox("体験版で３０日が経過しています。Keyを入力して頂かないと利用できません。" & vbCrLf _
                                & "サンプルシステムズに連絡して頂いて、Keyを取得してください。", _
                                MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.FormID)

                        ' Offers key entry; the menu stays open only if the dialog has reset
                        ' cMenuKbn to 0.
                        Dim othForm As New GKS0000
                        othForm.ShowDialog()
                        othForm.Dispose()
                        If cMenuKbn <> 0 Then
                            Me.Close()
                            Exit Sub
                        End If

                    End If

                    ' Rejects a stored date more than 30 days after today, the furthest a trial
                    ' could run, and closes without offering key entry.
                    If CDec(Format(Now.AddDays(30), "yyyyMMdd")) < CDec(Trim(pPassDate)) Then
                        MsgBox("体験版での許容日付を強制的に変更されています。" & vbCrLf _
                 & "利用出来ませんので、日付を戻しサンプルシステムズに連絡してください。", _
                 MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.FormID)
                        Me.Close()
                        Exit Sub

                    End If

                Else

                    ' With neither a key nor a trial date stored, key entry is required before the
                    ' menu can be used.
                    Dim othForm As New GKS0000
                    othForm.ShowDialog()
                    othForm.Dispose()
                    If cMenuKbn <> 0 Then
                        Me.Close()
                        Exit Sub
                    End If

                End If

            Else

                ' The trimmed key must match KeyGenerator's result for the fixed seed string; a
                ' mismatch goes through the same key-entry dialog.
                If Trim(pPassWord) <> KeyGenerator(Trim("LICENSE_KEY_SEED")) Then
                    MsgBox("正しいKeyが入っていません。" & vbCrLf _
                                & "サンプルシステムズに連絡して頂いて、正しいKeyを取得してください。", _
                                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.FormID)

                    Dim othForm As New GKS0000
                    othForm.ShowDialog()
                    othForm.Dispose()
                    If cMenuKbn <> 0 Then
                        Me.Close()
                        Exit Sub
                    End If

                End If

            End If

            txtDATE.Text = ""
            txtPC.Text = ""

            ' Fills the header with today's date and this machine's name.
            txtDATE.Text = Format(Now, "yyyy/MM/dd")
            If Trim(txtPC.Text) = "" Then
                txtPC.Text = Windows.Forms.SystemInformation.ComputerName
            End If

        Catch ex As Exception
            ' Any exception in the checks, such as a non-numeric stored date, shows its message
            ' and closes the menu rather than leaving it partly loaded.
            MsgBox(Err.Description, MsgBoxStyle.Critical, Me.Text)
            Close()
        End Try


    End Sub

    ''' <summary>
    ''' Returns the same machine name that the load handler puts in txtPC.
    ''' </summary>
    Public Function GetPCName() As String
        Return Windows.Forms.SystemInformation.ComputerName
    End Function


    Private Sub btnGKS0800_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0800.Click
        ' Opened modelessly through Instance, so Activate brings the form forward if it is already
        ' showing; the other Instance buttons work the same way.
        GKS0800.Instance.Show()
        GKS0800.Instance.Activate()

    End Sub

    Private Sub btnGKS0810_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0810.Click
        GKS0810.Instance.Show()
        GKS0810.Instance.Activate()
    End Sub

    Private Sub btnGKS0820_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0820.Click
        GKS0820.Instance.Show()
        GKS0820.Instance.Activate()
    End Sub

    Private Sub btnGKS0020_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0020.Click
        GKS0020.Instance.Show()
        GKS0020.Instance.Activate()
    End Sub

    Private Sub btnGKS0030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0030.Click
        GKS0030.Instance.Show()
        GKS0030.Instance.Activate()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnGKS0500_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0500.Click
        ' Modal; Dispose is needed because a form shown with ShowDialog is not disposed when it
        ' closes. GKS0900 and GKSRegset are handled the same way.
        Dim newForm As GKS0500 = New GKS0500
        newForm.ShowDialog()
        newForm.Dispose()

    End Sub

    Private Sub btnGKS0040_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0040.Click
        GKS0040.Instance.Show()
        GKS0040.Instance.Activate()
    End Sub

    Private Sub btnGKS0050_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0050.Click
        GKS0050.Instance.Show()
        GKS0050.Instance.Activate()
    End Sub

    Private Sub btnGKS0100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0100.Click
        GKS0100.Instance.Show()
        GKS0100.Instance.Activate()
    End Sub

    Private Sub btnGKS0900_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0900.Click
        ' Waits until the user closes this dialog before the menu accepts input again.
        Dim newForm As GKS0900 = New GKS0900
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub

    Private Sub btnGKS0200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0200.Click
        GKS0200.Instance.Show()
        GKS0200.Instance.Activate()
    End Sub

    Private Sub btnGKS0210_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0210.Click
        GKS0210.Instance.Show()
        GKS0210.Instance.Activate()
    End Sub

    Private Sub btnGKSRegset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKSRegset.Click
        ' Opened as a modal dialog like GKS0500, then disposed.
        Dim newForm As GKSRegset = New GKSRegset
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub

    Private Sub btnGKS0110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGKS0110.Click
        GKS0110.Instance.Show()
        GKS0110.Instance.Activate()
    End Sub

End Class
