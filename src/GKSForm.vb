''' <summary>
''' The base of every screen that the menu opens: one live form a class (Instance), fields and
''' buttons laid out in code, and 終了. A button's work is a method that returns the message to show.
''' </summary>
Public Class GKSForm(Of T As {Form, New})
    Inherits Form
    Private Shared pInstance As T
    Private ReadOnly pButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
    Private pTop As Integer = 12

    Public Shared ReadOnly Property Instance() As T
        Get
            If pInstance Is Nothing OrElse pInstance.IsDisposed Then pInstance = New T
            Return pInstance
        End Get
    End Property

    Public Sub New()
        Font = New Font("MS UI Gothic", 10.0!)
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(420, 200)
        Controls.Add(pButtons)
        AddButton("終了", AddressOf Close)
    End Sub

    Protected Function AddField(ByVal caption As String) As TextBox
        Dim txt As New TextBox With {.Name = caption, .Left = 130, .Top = pTop, .Width = 260}
        Controls.Add(New Label With {.Text = caption, .Left = 12, .Top = pTop + 3, .AutoSize = True})
        Controls.Add(txt)
        pTop += 30
        Return txt
    End Function

    Protected Function AddButton(ByVal text As String, ByVal work As Action) As Button
        Dim btn As New Button With {.Name = text, .Text = text, .Size = New Size(100, 30)}
        AddHandler btn.Click, Sub() work()
        pButtons.Controls.Add(btn)
        Return btn
    End Function

    ' The user picks the file, then work writes it.
    Protected Sub AddSaveButton(ByVal text As String, ByVal filter As String, ByVal work As Func(Of String, String))
        AddButton(text, Sub()
                            Using dlg As New SaveFileDialog With {.Filter = filter}
                                If dlg.ShowDialog() = DialogResult.OK Then ShowMsg(work(dlg.FileName))
                            End Using
                        End Sub)
    End Sub

    Protected Sub ShowMsg(ByVal msg As String)
        If msg <> "" Then MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
    End Sub

    Public Overridable Function LoadData() As String
        Return ""
    End Function

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ShowMsg(LoadData())
    End Sub
End Class
