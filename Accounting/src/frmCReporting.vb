Option Compare Text

Imports System.Drawing.Printing

''' <summary>
''' The program's report view. Every print button hands it a table and a "key=value&amp;key2=value2"
''' string; it shows the report name as the title, the pairs as a header, the rows as a grid and any
''' further tables below, and prints the same through a print preview. No per-report layout is used,
''' so the report folder passed in is not read.
''' </summary>
Public Class frmCReporting
    Private ReportName As String = String.Empty
    Private Params As New List(Of KeyValuePair(Of String, String))
    ''' <summary>
    ''' Copies of the tables in print order: the main table first (when one was passed), then the
    ''' further tables.
    ''' </summary>
    Private Tables As New List(Of DataTable)

    ' Print state, reset in BeginPrint so the preview's own Print button starts again from page 1.
    Private PageNo As Integer
    Private TableIndex As Integer
    Private RowIndex As Integer
    Private HeaderDone As Boolean
    Private ColWidths As Single()

    ''' <summary>
    ''' Opens a new viewer window for the table and returns True once it is shown. The viewer is kept
    ''' in clcCRViewer under the key CStr(Count), so the newest one is both clcCRViewer(Count) and
    ''' clcCRViewer(CStr(Count)), as the invoice and receipt forms read it. It is not modal, so the
    ''' caller goes on and may set TopMost on it. Returns False when the viewer could not be opened.
    ''' </summary>
    Friend Shared Function Reporting(ByVal ReportDir As String, ByVal ReportName As String, ByVal dt As DataTable, ByVal Parameters As String, ByVal ParamArray SubTables() As DataTable) As Boolean
        Dim f As frmCReporting = Nothing
        Try
            f = New frmCReporting
            f.Fill(ReportName, dt, Parameters, SubTables)
            ' Owned by the main window, which runs as a modal dialog: a window it does not own opens
            ' below it and can't be brought up.
            f.Show(frmMain)
            clcCRViewer.Add(f, CStr(clcCRViewer.Count + 1))
            Return True
        Catch ex As Exception
            If f IsNot Nothing Then f.Dispose()
            MsgBox("خطایی در روند نمایش گزارش به وجود آمده است" & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Return False
        End Try
    End Function

    Private Sub Fill(ByVal Name As String, ByVal dt As DataTable, ByVal Parameters As String, ByVal SubTables() As DataTable)
        ReportName = If(Name, String.Empty)
        Text = "گزارش " & ReportName
        lblTitle.Text = ReportName

        ' "a=1&b=2" gives a: 1 and b: 2. A part without "=" is kept as a key with no value, and
        ' empty parts ("&&") are skipped.
        Params.Clear()
        For Each part As String In If(Parameters, String.Empty).Split("&"c)
            If part.Trim = String.Empty Then Continue For
            Dim i As Integer = part.IndexOf("="c)
            If i < 0 Then
                Params.Add(New KeyValuePair(Of String, String)(part, String.Empty))
            Else
                Params.Add(New KeyValuePair(Of String, String)(part.Substring(0, i), part.Substring(i + 1)))
            End If
        Next
        Dim lines As New List(Of String)
        For Each p In Params
            lines.Add(p.Key & ": " & p.Value)
        Next
        txtParams.Text = String.Join(vbCrLf, lines)
        txtParams.Visible = lines.Count > 0
        txtParams.Height = Math.Min(Math.Max(lines.Count, 1), 6) * (txtParams.Font.Height + 2) + 8

        ' Copies are kept, because the callers rebuild or clear their tables on the next print.
        Tables.Clear()
        If dt IsNot Nothing Then
            Tables.Add(dt.Copy)
            dgv.DataSource = Tables(0)
        Else
            ' A report of parameters only (a receipt): the header takes the whole window.
            spl.Visible = False
            txtParams.Dock = DockStyle.Fill
        End If

        ' The same table passed twice is shown once.
        Dim seen As New List(Of DataTable)
        If SubTables IsNot Nothing Then
            For Each st As DataTable In SubTables
                If st Is Nothing OrElse seen.Contains(st) Then Continue For
                seen.Add(st)
                Dim c As DataTable = st.Copy
                Tables.Add(c)
                Dim g As New DataGridView With {
                    .DataSource = c, .Dock = DockStyle.Top, .ReadOnly = True, .RowHeadersVisible = False,
                    .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False,
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells,
                    .RightToLeft = RightToLeft.Yes, .BackgroundColor = dgv.BackgroundColor,
                    .Height = Math.Min(c.Rows.Count + 1, 8) * 22 + 6}
                pnlSub.Controls.Add(g)
                ' Controls docked to the top stack from the last added upwards, so each new grid is
                ' moved behind the earlier ones to keep the passed order from top to bottom.
                g.BringToFront()
            Next
        End If
        If pnlSub.Controls.Count > 0 Then
            If dt Is Nothing Then
                spl.Visible = True
                spl.Panel1Collapsed = True
                txtParams.Dock = DockStyle.Top
            End If
            spl.Panel2Collapsed = False
        End If

        ' Many columns print better across the page.
        If Tables.Count > 0 AndAlso Tables(0).Columns.Count > 8 Then pd.DefaultPageSettings.Landscape = True
        pd.DocumentName = ReportName
        ' Mono's preview gives its print button (Tag 0) no action and leaves its own controller on
        ' the document: the document is printed here, to the printer.
        For Each tb As ToolBar In ppd.Controls.OfType(Of ToolBar)()
            AddHandler tb.ButtonClick, Sub(s, a)
                                           If Not Equals(a.Button.Tag, 0) Then Return
                                           pd.PrintController = New StandardPrintController
                                           pd.Print()
                                       End Sub
        Next
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The preview is drawn through the printer's settings, so it needs an installed printer.
        If Not pd.PrinterSettings.IsValid Then
            MsgBox("هیچ چاپگری نصب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If
        Try
            ppd.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("امکان چاپ گزارش وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmCReporting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    ''' <summary>
    ''' The closed viewer leaves clcCRViewer and the rest are keyed 1..Count again, so the newest is
    ''' still found under CStr(Count).
    ''' </summary>
    Private Sub frmCReporting_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim rest As New List(Of Object)
        For Each o As Object In clcCRViewer
            If o IsNot Me Then rest.Add(o)
        Next
        clcCRViewer.Clear()
        For i As Integer = 0 To rest.Count - 1
            clcCRViewer.Add(rest(i), CStr(i + 1))
        Next
    End Sub

#Region "Printing"
    Private Sub pd_BeginPrint(sender As Object, e As PrintEventArgs) Handles pd.BeginPrint
        PageNo = 0
        TableIndex = 0
        RowIndex = 0
        HeaderDone = False
        ColWidths = Nothing
    End Sub

    ''' <summary>
    ''' Page 1 carries the title and the header pairs; the rows follow, table after table, each page
    ''' repeating the column titles of the table it continues. Columns run from the right edge, and a
    ''' page number is written at the foot.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, e As PrintPageEventArgs) Handles pd.PrintPage
        Dim g As Graphics = e.Graphics
        Dim m As Rectangle = e.MarginBounds
        ' Sent to the printer (not previewed), Mono places text in points whatever the page unit, so
        ' the page is drawn in points there; the margins come in hundredths of an inch.
        If TypeOf pd.PrintController Is StandardPrintController Then
            g.PageUnit = GraphicsUnit.Point
            m = New Rectangle(m.X * 72 \ 100, m.Y * 72 \ 100, m.Width * 72 \ 100, m.Height * 72 \ 100)
        End If
        PageNo += 1
        Using fTitle As New Font("Tahoma", 14, FontStyle.Bold), fText As New Font("Tahoma", 9), fBold As New Font("Tahoma", 9, FontStyle.Bold),
              sfCenter As New StringFormat(StringFormatFlags.DirectionRightToLeft), sfCell As New StringFormat(StringFormatFlags.DirectionRightToLeft Or StringFormatFlags.NoWrap)
            sfCenter.Alignment = StringAlignment.Center
            sfCell.Trimming = StringTrimming.EllipsisCharacter
            sfCell.LineAlignment = StringAlignment.Center
            Dim y As Single = m.Top
            Dim rowH As Single = fText.GetHeight(g) + 6

            If Not HeaderDone Then
                g.DrawString(ReportName, fTitle, Brushes.Black, New RectangleF(m.Left, y, m.Width, fTitle.GetHeight(g) + 4), sfCenter)
                y += fTitle.GetHeight(g) + 10
                For Each p In Params
                    Dim line As String = p.Key & ": " & p.Value
                    Dim h As Single = g.MeasureString(line, fText, m.Width, sfCell).Height
                    Dim sfLine As New StringFormat(StringFormatFlags.DirectionRightToLeft)
                    g.DrawString(line, fText, Brushes.Black, New RectangleF(m.Left, y, m.Width, h + 2), sfLine)
                    sfLine.Dispose()
                    y += Math.Max(h, fText.GetHeight(g)) + 2
                Next
                y += 8
                HeaderDone = True
            End If

            Do While TableIndex < Tables.Count
                Dim t As DataTable = Tables(TableIndex)
                If t.Columns.Count = 0 Then TableIndex += 1 : RowIndex = 0 : ColWidths = Nothing : Continue Do
                If ColWidths Is Nothing Then ColWidths = MeasureColumns(g, t, fText, fBold, m.Width)
                ' The column titles and at least one row must fit, or the table starts on a new page.
                If y + rowH * 2 > m.Bottom Then
                    e.HasMorePages = True
                    Exit Do
                End If
                If TableIndex > 0 AndAlso RowIndex = 0 AndAlso Not String.IsNullOrEmpty(t.TableName) Then
                    g.DrawString(t.TableName, fBold, Brushes.Black, New RectangleF(m.Left, y, m.Width, rowH), sfCell)
                    y += rowH
                End If
                DrawRow(g, m, y, rowH, ColumnTitles(t), fBold, sfCell, True)
                y += rowH
                Do While RowIndex < t.Rows.Count
                    If y + rowH > m.Bottom Then Exit Do
                    Dim values(t.Columns.Count - 1) As String
                    For c As Integer = 0 To t.Columns.Count - 1
                        values(c) = t.Rows(RowIndex)(c).ToString
                    Next
                    DrawRow(g, m, y, rowH, values, fText, sfCell, False)
                    y += rowH
                    RowIndex += 1
                Loop
                If RowIndex < t.Rows.Count Then
                    e.HasMorePages = True
                    Exit Do
                End If
                TableIndex += 1
                RowIndex = 0
                ColWidths = Nothing
                y += rowH
            Loop

            g.DrawString(PageNo.ToString, fText, Brushes.Black, New RectangleF(m.Left, m.Bottom + 4, m.Width, rowH), sfCenter)
        End Using
    End Sub

    Private Function ColumnTitles(ByVal t As DataTable) As String()
        Dim r(t.Columns.Count - 1) As String
        For c As Integer = 0 To t.Columns.Count - 1
            r(c) = t.Columns(c).ColumnName
        Next
        Return r
    End Function

    ''' <summary>
    ''' Each column gets the width of its widest text among the title and the rows, then all widths
    ''' are scaled to fill the printable width.
    ''' </summary>
    Private Function MeasureColumns(ByVal g As Graphics, ByVal t As DataTable, ByVal fText As Font, ByVal fBold As Font, ByVal Width As Single) As Single()
        Dim w(t.Columns.Count - 1) As Single
        For c As Integer = 0 To t.Columns.Count - 1
            w(c) = g.MeasureString(t.Columns(c).ColumnName, fBold).Width + 8
            For r As Integer = 0 To Math.Min(t.Rows.Count, 500) - 1
                w(c) = Math.Max(w(c), g.MeasureString(t.Rows(r)(c).ToString, fText).Width + 8)
            Next
        Next
        Dim total As Single = w.Sum
        If total > 0 Then
            For c As Integer = 0 To w.Length - 1
                w(c) = w(c) * Width / total
            Next
        End If
        Return w
    End Function

    Private Sub DrawRow(ByVal g As Graphics, ByVal m As Rectangle, ByVal y As Single, ByVal h As Single, ByVal values() As String, ByVal f As Font, ByVal sf As StringFormat, ByVal Title As Boolean)
        Dim x As Single = m.Right
        For c As Integer = 0 To values.Length - 1
            x -= ColWidths(c)
            Dim cell As New RectangleF(x, y, ColWidths(c), h)
            If Title Then g.FillRectangle(Brushes.Gainsboro, cell)
            g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
            g.DrawString(values(c), f, Brushes.Black, New RectangleF(cell.X + 2, cell.Y, cell.Width - 4, cell.Height), sf)
        Next
    End Sub
#End Region
End Class
