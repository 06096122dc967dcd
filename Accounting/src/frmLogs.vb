' Shows the users' activity log in a grid, filtered by date range, action type, free text and
' user. MeIni must run first: it checks access, loads the user list into cboPName, sets default
' dates and the grid font, then shows the form. The filter panel's OK button builds the SQL query,
' and btnRefresh_Click runs it, fills the grid and writes a log entry of its own. Printing copies
' the visible or selected grid rows into a "ulg" table for the report. The cboPName handlers let
' the user pick a person by typing part of a name or a numeric ID.
Option Compare Text
Imports ZalleNix.Utility
Public Class frmLogs
    ''' <summary>
    ''' Query built by btnOK_Click and re-run unchanged by btnRefresh_Click.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' One DataSet holds the "PName" user list, the "users" query result and the "ulg" print table.
    ''' </summary>
    Private ds As New DataSet
    Private cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Last trimmed text typed into cboPName, set on each KeyUp and read when the drop-down closes.
    ''' </summary>
    Private ComboTxt = String.Empty

    Friend Sub MeIni()
        ' The form is never shown when RCheck fails for the current user.
        If Not RCheck(CurrentUser_Value, 1000, True) Then Exit Sub
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' If the user list cannot be loaded, End stops the whole application, not just this form.
        If LoadData("select UName,ID from Users ", "PName", ds, cnnAccounting, True) = False Then End
        Me.cboPName.DataSource = ds.Tables("PName")
        Me.cboPName.DisplayMember = "UName"
        Me.cboPName.ValueMember = "ID"

        ' Both ends of the range default to the date shown on the main form, so the first search
        ' covers a single day.
        Me.mskFDate.SelectedDate = frmMain.lblNow.Text
        Me.mskTDate.SelectedDate = frmMain.lblNow.Text
        Me.cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        ' Type-ahead filtering is wired only when cboPName has a non-blank Tag, so TextUpdate has
        ' no Handles clause.
        If String.IsNullOrWhiteSpace(cboPName.Tag) = False Then
            AddHandler Me.cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        End If
        Dim FontStyle As FontStyle = Drawing.FontStyle.Regular
        ' A stored FontStyle of 1 means bold; FontSize falls back to the form's own size when no
        ' registry value exists.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FontStyle = Drawing.FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), FontStyle)
        Me.Show()
    End Sub

#Region "Form Control Events"
    Private Sub dgv_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmHazineh_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The same helpers are called with True here and with False in MeIni, so each grid and
        ' form setting is handled on both open and close.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

#End Region

    Private Sub txtSum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatCur(sender, False, False)
    End Sub
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.mnuHInsert.PerformClick()
    End Sub

#Region "Filter Events"
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter panel is open, the bottom panel and toolstrip are disabled, and Esc
        ' closes the panel instead of the form.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.gbxFilter.Visible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CheckDate(Me.mskFDate) = False Then Exit Sub
        If CheckDate(Me.mskTDate) = False Then Exit Sub

        Dim wr As String = ""
        Dim Op As String = ""

        ' Dates are embedded as quoted strings with single quotes doubled, so IDate is compared as
        ' text.
        SQL = "select UName,Description,IDate,ITime from UsersLog inner join Users on Users.ID=UsersLog.UserID where IDate>='" + Me.mskFDate.SelectedDate.Replace("'", "''") + "' and IDate<='" + Me.mskTDate.SelectedDate.Replace("'", "''") + "'"
        ' Each checked category adds a LIKE clause ending in "or". The clauses are later joined
        ' into one parenthesised OR group, so any matching category keeps a row.
        If Me.chkview.Checked = True Then
            wr = wr & " Description like N'%مشاهده%'  or"

        End If
        If Me.chksabt.Checked = True Then
            wr = wr + " Description like N'%ثبت%' or"

        End If
        If Me.chkdel.Checked = True Then
            wr = wr + " Description like N'%حذف%' or"

        End If
        If Me.chkupdate.Checked = True Then
            wr = wr + " Description like N'%ویرایش%' or"

        End If
        If Me.Chklogin.Checked = True Then
            wr = wr + " Description like N'%ورود%' or Description like N'%خروج%' or"

        End If
        If txtdesc.Text.Trim <> "" Then
            wr = wr + " Description like N'%" + txtdesc.Text.Trim.Replace("'", "''") + "%' or"
        End If
        ' Status 23 is the status this form itself logs with, so this option also lists earlier
        ' views and prints of reports.
        If Me.chKreport.Checked = True Then
            wr = wr + " Status=23 "

        End If
        If cboPName.SelectedValue IsNot Nothing AndAlso cboPName.SelectedValue IsNot DBNull.Value Then
            ' Val turns the selected ID into a number, for example " and UserID=7".
            Op = " and UserID=" + Val(cboPName.SelectedValue).ToString
        End If

        ' Removes the trailing " or" left by the last keyword clause. When the status clause came
        ' last, the text ends in "23 " and nothing is removed.
        If wr.EndsWith("or") Then wr = wr.Remove(wr.Length - 3)
        If wr <> "" Then SQL = SQL & " and (" & wr & ")"
        SQL = SQL & Op
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)

        ' The date-range caption is stored in the grid's Tag and reused in the log entries and as
        ' the report's Filter parameter.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        Call btnRefresh_Click(sender, New System.EventArgs)
    End Sub
#End Region

#Region "ToolStrip Events"
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Re-runs the last query from btnOK_Click and leaves the grid as it was if loading fails.
        If Not LoadData(SQL, "users", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        For Each dr As DataRow In ds.Tables("users").Rows
            ' The first cell is a running row number, 1, 2, 3 and so on, taken from the grid's row
            ' count before each add.
            dgv.Rows.Add(dgv.RowCount + 1, dr!UName, dr!IDate, dr!ITime, dr!Description)
        Next
        ' Hides the filter panel through its Cancel handler, which also re-enables the toolbar.
        Me.btnCancel.PerformClick()
        InsertToLog("مشاهده ی گزارش " + Me.Text + " " + dgv.Tag, 23)
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Me.gbxFilter.Visible = True
    End Sub


    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles mnuSelectedRows.Click, mnuAllRows.Click
        ' PrintTable is given the "ulg" name and the column list before any rows are added to
        ' ds.Tables("ulg").
        PrintTable(ds, "ulg", {"UName|String", "IDate|String", "ITime|String", "Description|String"})
        If sender Is mnuAllRows Then
            For Each dr As DataGridViewRow In dgv.Rows
                ' Only rows still visible in the grid are printed, and times are shortened to
                ' hours and minutes, for example 14:05.
                If dr.Visible Then ds.Tables("ulg").Rows.Add(dr.Cells("UName").Value, dr.Cells("IDate").Value, Format(dr.Cells("ITime").Value, "HH:mm"), dr.Cells("Description").Value)
            Next
        Else
            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible AndAlso dr.Selected Then ds.Tables("ulg").Rows.Add(dr.Cells("UName").Value, dr.Cells("IDate").Value, Format(dr.Cells("ITime").Value, "HH:mm"), dr.Cells("Description").Value)
            Next
        End If
        Dim cs As New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim ReportPath As String = IO.Path.GetDirectoryName(frmNewYear.DataFile())
        ' Drops the last five characters of the data file's folder, so "C:\App\Data" becomes
        ' "C:\App" and reports are read from "C:\App\Reports".
        ReportPath = ReportPath.Substring(0, ReportPath.Length - 5)

        frmCReporting.Reporting(ReportPath + "\Reports", "ulg", ds.Tables("ulg"), String.Format("IDate={0}&Filter={1}", frmMain.lblNow.Text, dgv.Tag))
        InsertToLog("چاپ گزارش " + Me.Text + " " + dgv.Tag, 23)
    End Sub
#End Region

#Region "Filter user Events"
    Private Sub chkPName_CheckedChanged(sender As Object, e As System.EventArgs)
        cboPName.Enabled = sender.Checked
        ' Not on a Boolean gives False or True, which converts to 0 or -1. Checking the box
        ' selects the first user, and unchecking it clears the selection.
        If cboPName.Items.Count > 0 Then cboPName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub cboPName_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.DropDownClosed
        ' A numeric entry is kept for the ID lookup on Enter. Otherwise an unmatched entry clears
        ' the selection but keeps the typed text in the box.
        If IsNumeric(ComboTxt) Then Exit Sub
        If sender.SelectedItem Is Nothing Then
            sender.SelectedIndex = -1
            sender.Text = ComboTxt
        End If
    End Sub

    Private Sub cboPName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPName.KeyUp
        ComboTxt = sender.Text.Trim
    End Sub

    Private Sub cboPName_Enter(sender As Object, e As System.EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As System.EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim
        If String.IsNullOrWhiteSpace(sender.Text) Then sender.SelectedIndex = -1
        ' Red marks a combo that has no matched user, including one left empty.
        If cboPName.SelectedValue Is Nothing Then cboPName.BackColor = Color.Red Else cboPName.BackColor = Color.White
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    Private Sub cboPName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        If Not String.IsNullOrWhiteSpace(sender.Text) Then
            sender.Text = sender.Text.Trim
            ' Typed digits with no matching name are treated as a user ID. The full list is
            ' restored, then, for example, "12" selects the user whose ID is 12; if there is none,
            ' the digits stay as text.
            If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
                Dim oldVal = cboPName.Text
                If cboPName.DataSource IsNot ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
                End If
                If Long.TryParse(oldVal, Nothing) Then cboPName.SelectedValue = CLng(oldVal)
                If cboPName.SelectedValue Is Nothing Then cboPName.Text = oldVal
            End If
        End If
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim txt = cboPName.Text
        If Not String.IsNullOrWhiteSpace(txt) Then
            Dim dv = New DataView(ds.Tables("PName"))
            ' Keeps only the users whose display name contains the typed text, for example "ali"
            ' gives UName LIKE '%ali%'. When nothing matches, the full list comes back instead of
            ' an empty one.
            dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(txt), cboPName.DisplayMember)
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, cboPName.DisplayMember, cboPName.ValueMember, True)
            Else
                If Not cboPName.DataSource Is ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
                End If
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
        End If
        ' Rebinding the data source resets the text, so the typed text and the caret at its end
        ' are put back.
        cboPName.Text = txt
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

#End Region
End Class
