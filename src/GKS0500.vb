''' <summary>
''' データセーブ処理: the whole database, saved with mysqldump and the 環境設定 values.
''' </summary>
Public Class GKS0500
    Inherits GKSForm(Of GKS0500)

    Public Sub New()
        Text = "データセーブ処理"
        AddSaveButton("セーブ", "SQL (*.sql)|*.sql", AddressOf Save)
    End Sub

    Public Function Save(ByVal path As String) As String
        Dim csb As New MySqlConnectionStringBuilder(GetConnection().ConnectionString)
        ' mysqldump writes the file itself, and the password reaches it through MYSQL_PWD below
        ' rather than as an argument.
        Dim info As New ProcessStartInfo("mysqldump", String.Format("--host=""{0}"" --user=""{1}"" --result-file=""{2}"" ""{3}""",
            csb.Server, csb.UserID, path, csb.Database)) With {.UseShellExecute = False, .RedirectStandardError = True, .CreateNoWindow = True}
        info.EnvironmentVariables("MYSQL_PWD") = csb.Password
        Try
            Using proc As Process = Process.Start(info)
                ' Standard error is read to its end before waiting, so a full pipe cannot stall
                ' the process while this waits for it to exit.
                Dim errors As String = proc.StandardError.ReadToEnd()
                proc.WaitForExit()
                If proc.ExitCode = 0 Then Return path & " にセーブしました。"
                ' A failed dump removes whatever it left at path, so no partial file remains.
                IO.File.Delete(path)
                Return "セーブできませんでした。" & vbCrLf & errors
            End Using
        Catch ex As Exception
            Return "セーブできませんでした。" & vbCrLf & ex.Message
        End Try
    End Function
End Class
