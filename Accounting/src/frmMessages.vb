' Lists stored messages in an MDI child grid and lets the user filter them by date, print them,
' and open insert, update and delete actions. MeIni sets the default query, but no rows appear
' until btnRefresh_Click runs LoadData into the shared DataSet and rebuilds the grid. The filter
' OK button rewrites the SQL field and the Tag caption, then refreshes. The print handler reads
' back whatever rows are currently visible in the grid.
Option Compare Text

Public Class frmMessages
    Private SQL As String
    Private ds As New DataSet
    Private cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Both date pickers start at the date shown on the main form, and the grid font size and
    ''' weight come from stored settings.
    ''' </summary>
    Friend Sub MeIni(Optional ByVal First As Boolean = True)
        Me.MdiParent = frmMain
        Call FormSettings(Me)
        Call GridSettings(dgv)

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        SQL = "select * from Messages ORDER BY MDate"

        Dim Style As FontStyle = FontStyle.Regular

        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then Style = FontStyle.Bold

        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), Style)

        Me.Show()
    End Sub
    Private Sub frmMessages_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The True flag mirrors the calls in MeIni, presumably saving the layout instead of
        ' restoring it.
        Call FormSettings(Me, True)
        Call GridSettings(dgv, True)

        Call ds.Dispose()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' A row index of -1 is the header row, so double-clicking a header does not start an
        ' update.
        If e.RowIndex > -1 Then btnUpdate.PerformClick()
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub dgvPHistory_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        Call SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Call Radif(sender)
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Call Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        Call Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Call PrintTable(ds, "sht", "SanadID|Int64", "IDate|String", "Comment|String", "Bed|String", "Bes|String", "State|String", "MandehP|String", "Description|String")
        ' Only visible rows are copied, so rows hidden by a search are left out of the report.
        For Each r As DataGridViewRow In dgv.Rows
            If r.Visible Then
                ' Numbers are reformatted from their text: "1,234.5" loses its comma, Val gives
                ' 1234.5, and the "###,0.####" format turns it back into "1,234.5".
                ds.Tables("sht").Rows.Add(r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value, r.Cells("Comment").Value, Format(Val(r.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(r.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("State").Value, Format(Val(r.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value)
            End If
        Next

        Dim cnn As New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim dir As String = IO.Path.GetDirectoryName(cnn.AttachDBFilename)
        ' The last five characters of the database folder are dropped, so "C:\App\Data" becomes
        ' "C:\App" and reports are read from "C:\App\Reports".
        dir = dir.Substring(0, dir.Length - 5)
        ' dgv.Tag carries the filter caption set in btnOK_Click, so the report shows which date
        ' range was printed.
        Call frmCReporting.Reporting(dir & "\Reports", "sht", ds.Tables("sht"), "IDate=" + frmMain.lblNow.Text + "&PName=" + Me.Text + "&Filter=" + dgv.Tag)
        Call InsertToLog("چاپ  " + Me.Text + " " + dgv.Tag, 19)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Both dates must pass CheckDate before the query is replaced; otherwise the previous SQL
        ' and grid stay as they were.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        SQL = "select * from Messages where MDate>='" & mskFDate.SelectedDate & "' and MDate<='" & mskTDate.SelectedDate & "' ORDER BY MDate"

        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        ' The caption is kept in the grid's Tag so the print handler can show the range.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        Call btnRefresh_Click(sender, New EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' If loading fails, the grid keeps its previous rows.
        If Not LoadData(SQL, "Messages", ds, cnnAccounting) Then Exit Sub

        dgv.Rows.Clear()
        For Each r As DataRow In ds.Tables("Messages").Rows
            Try
                ' The first cell is a running row number, 1, 2, 3 and so on, because RowCount is
                ' read before each add. Only the text before the first CRLF is shown.
                dgv.Rows.Add(dgv.RowCount + 1, r("MDate"), r("MTime"), r("Description").ToString.Remove(r("Description").ToString.IndexOf(vbCrLf)), r("ID"))
            Catch ex As Exception
                ' When there is no CRLF, IndexOf returns -1 and Remove throws, so the full
                ' description is used instead.
                dgv.Rows.Add(dgv.RowCount + 1, r("MDate"), r("MTime"), r("Description").ToString, r("ID"))
            End Try
        Next

        Call modTables.InsertToLog("مشاهد ه ی پیام ها", 19)
        ' Hides the filter panel, which re-enables the toolbar through gbxFilter_VisibleChanged.
        btnCancel.PerformClick()
    End Sub


    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter panel is open, the toolbar and bottom panel are locked, and Esc closes
        ' only the panel instead of the form.
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        frmMain.mnuMgInsert.PerformClick()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub

        ' Confirms that the selected ID still exists in the table before opening the editor,
        ' because the grid may be stale.
        cmd = New SqlClient.SqlCommand("select count(ID) from Messages where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        Dim MID As Double = Val(cmd.ExecuteScalar.ToString)
        If MID < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" + vbCrLf + "این ردیف توسط کاربر دیگری حذف شده است", vbMsgBoxRight + vbExclamation + vbOKOnly, "حسابداری فارس")
            Exit Sub
        End If

        ' Tag is set before MeIni so the mode is already in place when the editor initializes.
        frmMgInsert.Tag = "Update"
        frmMgInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        Dim MsgID As Object = dgv.SelectedRows(0).Cells("ID").Value
        ' The grid row is removed only if the stored procedure call returns at least 1.
        If stpMessages(cnnAccounting, Enums.TriAction.Delete, " ", " ", " ", , MsgID) < 1 Then Exit Sub
        dgv.Rows.Remove(dgv.SelectedRows(0))
        InsertToLog("حذف پیام با آی دی " & MsgID, 19)
    End Sub
End Class
