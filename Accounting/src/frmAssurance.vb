' Shows guarantee records from a join of two views in a grid and lets the user filter, edit,
' delete and print them. MeIni must run first: it binds the filter combos and sets the SQL field
' to an unfiltered query. btnOK rebuilds SQL from the filter box and calls btnRefresh, which
' always reloads from whatever SQL currently holds. Edit and delete first confirm that the
' selected ID still exists in Assurance. Printing copies the visible grid rows into a separate
' table for the report.
Option Compare Text
Public Class frmAssurance
  Private SQL As String, cmd As SqlClient.SqlCommand, ds As New DataSet
  Friend Sub MeIni()
    MdiParent = frmMain 'Me.Parent = Me.ParentForm is Not suppored in .Net
    FormSettings(Me)
    GridSettings(dgv, False)
    ' If loading fails, the method returns before binding the combos or calling Show, so the form
    ' never appears.
    If LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting) = False Then Exit Sub
    With cboPName
      .DataSource = ds.Tables("PName")
      ' Bound to the table itself with plain member names: Mono's ComboBox throws on a value set through "table.column" paths.
      .DisplayMember = "PName"
      .ValueMember = "ID"
    End With
    ' Dropping the table before re-adding it lets MeIni run again on the same DataSet without a
    ' duplicate-name error.
    If ds.Tables.Contains("Date") Then ds.Tables.Remove("Date")
    ds.Tables.Add("Date")
    ds.Tables("Date").Columns.Add("Date", GetType(String))
    ds.Tables("Date").Columns.Add("ID", GetType(String))
    ' Each ValueMember is a column name that btnOK puts straight into the WHERE clause, so these
    ' IDs must match columns in the joined views.
    ds.Tables("Date").Rows.Add(New Object() {"تاریخ", "IDate"})
    ds.Tables("Date").Rows.Add(New Object() {"سررسید", "RDate"})
    ds.Tables("Date").Rows.Add(New Object() {"تاریخ مرجوع", "OIDate"})
    With cboDate
      .DataSource = ds.Tables("Date")
      .DisplayMember = "Date"
      .ValueMember = "ID"
    End With
    mskFDate.SelectedDate = frmMain.lblNow.Text
    mskTDate.SelectedDate = frmMain.lblNow.Text
    ' This is the unfiltered default, so Refresh works before any filter has been applied.
    SQL = "SELECT vewAssurance1.*,vewAssurance2.* FROM vewAssurance1 LEFT OUTER JOIN vewAssurance2 ON vewAssurance1.ID = vewAssurance2.OID"
    cboPName.DropDownWidth = chkPName.Right - cboPName.Left
    Dim m As FontStyle = FontStyle.Regular
    ' A registry value of 1 makes the grid bold; any other value keeps it regular.
    If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then m = FontStyle.Bold
    dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), m)
    Show()
  End Sub
  Private Sub frmAssurance_FormClosed(sender As Object, e As Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    FormSettings(Me, True)
    GridSettings(dgv)
  End Sub
  Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
    frmMain.mnuAsnInsert.PerformClick()
  End Sub
  Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
    If dgv.SelectedRows.Count = 0 Then Exit Sub
    ' The row is re-counted in the database because the grid can be stale; another user may
    ' already have deleted it.
    cmd = New SqlClient.SqlCommand("select count(ID) from Assurance where ID=@ID", cnnAccounting)
    cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
    If Val(cmd.ExecuteScalar.ToString) < 1 Then
      MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
    Else
      ' The Tag tells the shared insert form to work in update mode.
      frmAsnInsert.Tag = "Update"
      frmAsnInsert.MeIni()
    End If
  End Sub
  Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
    Close()
  End Sub
  Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
    Dim assuranceId As Long
    If dgv.SelectedRows.Count < 1 Then Exit Sub
    cmd = New SqlClient.SqlCommand("select count(ID) from Assurance where ID=@ID", cnnAccounting)
    cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
    If Val(cmd.ExecuteScalar.ToString) < 1 Then
      MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
      Exit Sub
    End If
    ' Only the action and the final ID matter for a delete; the other arguments are placeholders.
    ' A result below 1 means nothing was deleted, so the method exits before logging or changing
    ' the grid.
    assuranceId = stpAssurance(cnnAccounting, Enums.TriAction.Delete, " ", -1, " ", " ", " ", 0, " ", " ", " ", " ", " ", " ", " ", " ", -1, " ", dgv.SelectedRows(0).Cells("ID").Value, True)
    If assuranceId < 1 Then Exit Sub
    InsertToLog("حذف ضمانت نامه شماره " & assuranceId.ToString, 16)
    ' Removing the row raises RowsRemoved, which renumbers the remaining rows.
    dgv.Rows.Remove(dgv.SelectedRows(0))
  End Sub
  Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
    If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
  End Sub
  Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
    ' Compares against the label btnRefresh gives to negative amounts, so those rows are drawn in
    ' red.
    If dgv.Rows(e.RowIndex).Cells("Amaliat").Value = "پرداخت" Then
      dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
      dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
    End If
    SelRow(dgv, e.RowIndex)
  End Sub
  Private Sub dgv_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgv.RowsRemoved
    Radif(dgv, False)
  End Sub
  Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
    Radif(dgv, False)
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
  Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
    pnlBottom.Enabled = Not gbxFilter.Visible
    tls.Enabled = Not gbxFilter.Visible
    If gbxFilter.Visible Then
      ' Centers the filter box on its parent. Esc then cancels the filter while the box is open
      ' and closes the form when it is hidden.
      Center(sender, sender.Parent)
      CancelButton = btnCancel
    Else
      CancelButton = btnClose
    End If
  End Sub
  Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
    If CheckDate(mskFDate) = False Then Exit Sub
    If CheckDate(mskTDate) = False Then Exit Sub
    ' The condition always ends with " and" so that the optional person filter can be appended
    ' uniformly.
    SQL = "SELECT vewAssurance1.*,vewAssurance2.* FROM vewAssurance1 LEFT OUTER JOIN vewAssurance2 ON vewAssurance1.ID = vewAssurance2.OID where " & cboDate.SelectedValue & "<='" & mskTDate.SelectedDate & "' and " & cboDate.SelectedValue & ">='" & mskFDate.SelectedDate & "' and"
    If chkPName.Checked = True Then SQL += " PID=" & Val(cboPName.SelectedValue).ToString & " and"
    ' Removes the trailing space plus "and" (4 characters). The next line removes " where" (6
    ' characters) if no condition remains.
    If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
    If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
    ' The filter caption kept in the grid's Tag is reused by printing, both in the report
    ' parameters and in the log text.
    dgv.Tag = cboDate.Text & ": از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
    InsertToLog("مشاهده ی لیست ضمانت نامه ها ", 16)
    btnRefresh_Click(sender, New EventArgs)
  End Sub
  Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
    Dim m As String
    txtSum.Clear()
    ' The grid is cleared first, so each refresh replaces the rows rather than appending to them.
    dgv.Rows.Clear()
    If LoadData(SQL, "Assurance", ds, cnnAccounting) = False Then Exit Sub
    For Each r As DataRow In ds.Tables("Assurance").Rows
      If r("Amount") < 0 Then
        m = "پرداخت"
      Else
        m = "دریافت"
      End If
      ' Rows are appended at the end, and the second value is a 1-based row number. The sign of
      ' the amount moves into the label; for example, an amount of -500 becomes the
      ' negative-amount label with 500 shown. The person column concatenates two name fields, and
      ' so does the other-person column.
      dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, m, r("IDate"), r("PID"), r("PName") & r("APName"), r("AType"), r("SerialNo"), Math.Abs(r("Amount")), r("BName"), r("AccountNo"), r("AccountOwner"), r("RDate"), r("Babat"), r("Description"), r("State"), r("OIDate"), r("OPID"), r("OPName") & r("AOPName"), r("ID"))
    Next
    gbxFilter.Visible = False
  End Sub
  Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuSelectedRows.Click, mnuAllRows.Click
    ' Rebuilds the "asn" table with these string columns, so rows from an earlier print do not
    ' carry over.
    PrintTable(ds, "asn", {"IDate|String", "PName|String", "AType|String", "SerialNo|String", "Amount|String", "BName|String", "AccountNo|String", "AccountOwner|String", "RDate|String", "Babat|String", "Description|String", "State|String", "OIDate|String", "OPName|String"}) 'InitializeDS
    If sender Is mnuAllRows Then
      For Each r As DataGridViewRow In dgv.Rows
        ' Only visible rows are printed. The selected-rows branch additionally requires that the
        ' row is selected.
        If r.Visible Then ds.Tables("asn").Rows.Add(New Object() {r.Cells("IDate").Value, r.Cells("PName").Value, r.Cells("AType").Value, r.Cells("SerialNo").Value, r.Cells("Amount").Value, r.Cells("BName").Value, r.Cells("AccountNo").Value, r.Cells("AccountOwner").Value, r.Cells("RDate").Value, r.Cells("Babat").Value, r.Cells("Description").Value, r.Cells("State").Value, r.Cells("OIDate").Value, r.Cells("OPName").Value})
      Next
    Else
      For Each r As DataGridViewRow In dgv.Rows
        If r.Visible AndAlso r.Selected Then ds.Tables("asn").Rows.Add(New Object() {r.Cells("IDate").Value, r.Cells("PName").Value, r.Cells("AType").Value, r.Cells("SerialNo").Value, r.Cells("Amount").Value, r.Cells("BName").Value, r.Cells("AccountNo").Value, r.Cells("AccountOwner").Value, r.Cells("RDate").Value, r.Cells("Babat").Value, r.Cells("Description").Value, r.Cells("State").Value, r.Cells("OIDate").Value, r.Cells("OPName").Value})
      Next
    End If
    Dim csb As New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
    Dim dataSource As String = System.IO.Path.GetDirectoryName(csb.AttachDBFilename)
    ' Drops the last five characters of the database file's folder; for example, "C:\App\Data"
    ' becomes "C:\App", and "\Reports" is then appended.
    dataSource = dataSource.Substring(0, dataSource.Length - 5)
    frmCReporting.Reporting(dataSource & "\Reports", "asn", ds.Tables("asn"), "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag & "&Sum=" & txtSum.Text)
    InsertToLog("چاپ " & Text & " " & dgv.Tag, 16)
  End Sub
  Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs) Handles chkPName.CheckedChanged
    ' Derives the combo's name from the checkbox's name: "chkPName" becomes "cbo" + "PName" =
    ' "cboPName", which is enabled only while the box is checked.
    gbxFilter.Controls.Item("cbo" & sender.Name.Substring(3)).Enabled = sender.Checked
  End Sub
  Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress, mskTDate.KeyPress
    ' The two date boxes share this handler; the other filter controls call the same helper.
    FocusNextControl(sender.Parent(), sender, e)
  End Sub
  Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkPName.KeyPress
    FocusNextControl(sender.Parent(), sender, e)
  End Sub
  Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
    FocusNextControl(sender.Parent(), sender, e)
  End Sub
  Private Sub cboDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDate.KeyPress
    FocusNextControl(sender.Parent(), sender, e)
  End Sub
End Class
