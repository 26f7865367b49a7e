''' <summary>
''' The base of the printed reports: a 日付 from–to, preset to the current period; the report's
''' Lines printed under 団体名, title, period and page number on each page, through the preview.
''' </summary>
Public Class GKSReport(Of T As {Form, New})
    Inherits GKSForm(Of T)
    Public txtFrom As TextBox = AddField("日付（自）")
    Public txtTo As TextBox = AddField("日付（至）")
    Public Lines As New List(Of Object())
    Public WithEvents Document As New PrintDocument
    Protected Heads As String()
    Protected Widths As Integer()
    Protected Kihon As DataRow
    Private pLine, pPage As Integer

    Public Sub New()
        AddButton("印刷", Sub() ShowMsg(Print()))
    End Sub

    ' Adds the report's lines for the range; none when it has no 明細.
    Protected Overridable Sub MakeLines(ByVal dateFrom As Date, ByVal dateTo As Date)
    End Sub

    Public Overrides Function LoadData() As String
        Try
            Kihon = GetKihon()
            txtFrom.Text = Format(Kihon("期首日"), "yyyy/MM/dd")
            txtTo.Text = Format(Kihon("期末日"), "yyyy/MM/dd")
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function Prepare() As String
        If Not IsDate(txtFrom.Text) OrElse Not IsDate(txtTo.Text) Then Return "日付を正しく入力してください。"
        If CDate(txtFrom.Text) > CDate(txtTo.Text) Then Return "日付（自）が日付（至）の後です。"
        Lines.Clear()
        Try
            MakeLines(CDate(txtFrom.Text), CDate(txtTo.Text))
        Catch ex As Exception
            Return ex.Message
        End Try
        If Lines.Count = 0 Then Return "対象の明細がありません。"
        Return ""
    End Function

    Public Function Print() As String
        Dim msg As String = Prepare()
        If msg <> "" Then Return msg
        Using dlg As New PrintPreviewDialog With {.Document = Document}
            ' Mono's preview prints nothing from its print button (Tag 0): print to the printer here.
            For Each bar As ToolBar In dlg.Controls.OfType(Of ToolBar)()
                AddHandler bar.ButtonClick, Sub(s, e)
                                                If Equals(e.Button.Tag, 0) Then
                                                    Document.PrintController = New StandardPrintController
                                                    Document.Print()
                                                End If
                                            End Sub
            Next
            dlg.ShowDialog()
        End Using
        Return ""
    End Function

    Private Sub Document_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Document.BeginPrint
        pLine = 0
        pPage = 0
    End Sub

    Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles Document.PrintPage
        Dim fnt As New Font("ＭＳ ゴシック", 9.0!)
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not Document.PrintController.IsPreview Then
            ' Mono's printer takes a unit for a point, not for 1/100 inch: scale, the font kept at 9 points.
            e.Graphics.ScaleTransform(0.72!, 0.72!)
            fnt = New Font(fnt.FontFamily, 12.5!)
        End If
        Dim h As Single = fnt.GetHeight(e.Graphics)
        Dim y As Single = e.MarginBounds.Top
        pPage += 1
        e.Graphics.DrawString(Kihon("団体名") & "　" & Text & "　" & txtFrom.Text & "～" & txtTo.Text & "　" & pPage & "頁", fnt, Brushes.Black, e.MarginBounds.Left, y)
        y += h * 2
        DrawLine(e.Graphics, fnt, Heads, e.MarginBounds.Left, y)
        Do While pLine < Lines.Count AndAlso y + h * 2 <= e.MarginBounds.Bottom
            y += h
            DrawLine(e.Graphics, fnt, Lines(pLine), e.MarginBounds.Left, y)
            pLine += 1
        Loop
        e.HasMorePages = pLine < Lines.Count
    End Sub

    ' Numbers stand right in their column, text left. Drawn at a point: Mono's printer draws no text into a rectangle.
    Private Sub DrawLine(ByVal g As Graphics, ByVal fnt As Font, ByVal values As Object(), ByVal x As Single, ByVal y As Single)
        For i As Integer = 0 To values.Length - 1
            If TypeOf values(i) Is Decimal Then
                g.DrawString(Format(values(i), "#,0"), fnt, Brushes.Black, x + Widths(i) - 8, y, New StringFormat With {.Alignment = StringAlignment.Far})
            Else
                g.DrawString(values(i) & "", fnt, Brushes.Black, x, y)
            End If
            x += Widths(i)
        Next
    End Sub
End Class
