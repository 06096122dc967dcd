' Lists receipt and payment entries: Credit rows joined to Sanad documents whose DID is -5 and to
' Persons, filtered by a date range and optionally one person. MeIni must run first, since it
' checks permission 80, restores form and grid settings, loads the persons table into ds and binds
' the person combo before showing the form. btnOK writes the query into the shared SQL field and
' calls btnRefresh, which reloads ds's "Equlize" table and rebuilds the grid, so Refresh reuses
' whatever query OK built last. Update, delete and print act on grid rows, and the combo region
' adds type-to-filter and lookup by person Code over ds's "PName" table.
Option Compare Text
Imports System.Data.SqlClient
Imports System.IO

Public Class frmEqulize
	''' <summary>
	''' Built by btnOK and read by btnRefresh, it stays Nothing until OK has run once.
	''' </summary>
	Dim SQL As String
	Dim cmd As SqlCommand
	''' <summary>
	''' Holds the "PName" table for the combo, "Equlize" for the grid and "eql" for printing.
	''' </summary>
	Dim ds As New DataSet
	''' <summary>
	''' Last trimmed text typed into the person combo, put back when the dropdown closes without a
	''' selection.
	''' </summary>
	Dim ComboTxt = String.Empty

	Friend Sub MeIni()
		If Not RCheck(CurrentUser_Value, 80, True) Then Exit Sub
		MdiParent = frmMain
		FormSettings(Me, False, 0)
		GridSettings(dgv, False)
		mskFDate.SelectedDate = frmMain.lblNow.Text
		mskTDate.SelectedDate = frmMain.lblNow.Text
		' A non-blank saved person-filter setting is what turns on type-to-filter at the
		' AddHandler below.
		cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
		If Not FillcboPName(cboPName.Tag) Then Exit Sub
		cboPName.DropDownWidth = lblPName.Right - cboPName.Left

		Dim st As FontStyle = FontStyle.Regular
		If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then st = FontStyle.Bold
		dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), st)

		If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
		Show()
	End Sub

	Private Sub frmEqulize_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		FormSettings(Me, True, 0)
		GridSettings(dgv, True)
	End Sub

	Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
		frmMain.mnuEqInsert.PerformClick()
	End Sub

	Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
		If dgv.SelectedRows.Count < 1 Then Exit Sub
		' Only rows whose document has DID -5 can be edited here; any other row is ignored.
		If dgv.SelectedRows(0).Cells("DID").Value <> -5 Then Exit Sub
		' Rechecks the database because the grid may be stale: another user may have deleted this
		' Credit row since it was loaded.
		cmd = New SqlCommand("select count(ID) from Credit where ID=@ID", cnnAccounting)
		cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
		If Val(cmd.ExecuteScalar.ToString) < 1 Then
			MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", vbMsgBoxRight + vbExclamation, "حسابداری فارس")
		Else
			frmEqInsert.Tag = "Update"
			frmEqInsert.MeIni(0)
		End If
	End Sub

	Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
		If e.RowIndex < 0 Then Exit Sub
		btnUpdate.PerformClick()
	End Sub

	Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
		If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
	End Sub

	Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
		' An empty Amount cell would throw on ToString; the error is skipped so that SelRow still
		' runs.
		On Error Resume Next
		If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
			dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
			dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
		End If
		SelRow(dgv, e.RowIndex)
	End Sub

	Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
		If Not CYear Then Exit Sub
		If Not RCheck(CurrentUser_Value, 803, True) Then Exit Sub
		If dgv.SelectedRows.Count < 1 Then Exit Sub
		If dgv.SelectedRows(0).Cells("DID").Value <> -5 Then Exit Sub
		' Deletes the whole document by SanadID; a result of 0 means nothing was deleted,
		' otherwise the result is logged as the document number.
		Dim res = stpD(Enums.TriAction.Delete, dgv.SelectedRows(0).Cells("IDate").Value.ToString, -1, " ", " ", 0, -1, CLng(dgv.SelectedRows(0).Cells("SanadID").Value), True)
		If res = 0 Then Exit Sub
		InsertToLog("حذف دریافت و پرداخت به شماره سند " & res.ToString, 15)
		' One document can own several grid rows, so every other row with the same SanadID is
		' removed too. The loop runs backwards so removals don't shift rows not yet visited, and
		' skips the selected row so SelectedRows(0) stays valid for the comparison until it is
		' removed last.
		For i As Integer = dgv.Rows.Count - 1 To 0 Step -1
			Dim row As DataGridViewRow = dgv.Rows(i)
			If Not row.Selected Then
				If row.Cells("SanadID").Value = dgv.SelectedRows(0).Cells("SanadID").Value Then dgv.Rows.Remove(row)
			End If
		Next
		dgv.Rows.Remove(dgv.SelectedRows(0))
	End Sub

	Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
		Close()
	End Sub

	Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
		Radif(dgv, False)
	End Sub

	Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
		frmSearch.MeIni(Me, dgv)
	End Sub

	Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
		If Not CheckDate(mskFDate) Then Exit Sub
		If Not CheckDate(mskTDate) Then Exit Sub
		' Dates have quotes doubled and the text ends in "and", ready for the optional person
		' clause.
		SQL = String.Format("SELECT Credit.*,Sanad.IDate,Sanad.DID,Persons.PName FROM Sanad INNER JOIN Credit ON Sanad.ID=Credit.SanadID and Sanad.DID=-5 INNER JOIN Persons ON Credit.PID=Persons.ID where IDate>='{0}'and IDate<='{1}' and", mskFDate.SelectedDate.Replace("'", "''"), mskTDate.SelectedDate.Replace("'", "''"))
		' With no person picked, leftover typed text is cleared and no person clause is added.
		If IsNothing(cboPName.SelectedValue) Then
			cboPName.Text = String.Empty
		Else
			SQL += " Persons.Code=" & cboPName.SelectedValue
		End If
		' Drops the trailing " and" (four characters) when no person clause followed it.
		If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
		' This date-range caption becomes the Filter parameter of the report and part of the print
		' log entry.
		dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
		InsertToLog("مشاهده ی لیست دریافت و پرداخت", 15)
		btnRefresh_Click(sender, New EventArgs)
	End Sub

	Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
		If Not LoadData(SQL, "Equlize", ds, cnnAccounting, True) Then Exit Sub
		dgv.Rows.Clear()
		Dim t = ""
		For Each r As DataRow In ds.Tables("Equlize").Rows
			' A positive stored Amount gets the first label; zero or negative gets the second.
			If r("Amount") > 0 Then
				t = "پرداخت"
			Else
				t = "دریافت"
			End If
			' The sign is flipped for display: a stored 500 shows as -500 with the first label,
			' and dgv_RowsAdded then colours that row red.
			dgv.Rows.Insert(dgv.RowCount, {dgv.RowCount + 1, t, r("SanadID"), r("IDate"), r("PID"), r("PName"), r("Amount") * -1, r("Description"), r("ID"), r("DID")})
		Next
		' Hides the filter box after each reload.
		btnCancel.PerformClick()
	End Sub

	Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
		gbxFilter.Visible = True
	End Sub

	Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
		gbxFilter.Visible = False
	End Sub

	Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
		' While the filter box is open the rest of the form is disabled and Esc closes the box
		' instead of the form.
		pnlBottom.Enabled = Not gbxFilter.Visible
		tls.Enabled = Not gbxFilter.Visible
		If gbxFilter.Visible Then
			Me.CancelButton = btnCancel
		Else
			Me.CancelButton = btnClose
		End If
	End Sub

	Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs)
		cboPName.Enabled = sender.Checked
	End Sub

	Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
		FocusNextControl(sender.Parent, sender, e)
	End Sub

	Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
		FocusNextControl(sender.Parent, sender, e)
	End Sub

	Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs)
		FocusNextControl(sender.Parent, sender, e)
	End Sub

	Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
		' Prepares the "eql" table from these name|type column specs; the loops below then fill it
		' from the grid's visible rows.
		PrintTable(ds, "eql", {"Amaliat|String", "SanadID|Int64", "IDate|String", "PName|String", "Amount|String", "Description|String"})
		If sender Is mnuAllRows Then
			For Each r As DataGridViewRow In dgv.Rows
				If r.Visible Then
					' Commas are stripped before Val and then put back by the thousands-separator
					' format.
					ds.Tables("eql").Rows.Add({r.Cells("Amaliat").Value, r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value, r.Cells("PName").Value, Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value})
				End If
			Next
		Else
			For Each r As DataGridViewRow In dgv.Rows
				If r.Visible Then
					If r.Selected Then
						ds.Tables("eql").Rows.Add({r.Cells("Amaliat").Value, r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value, r.Cells("PName").Value, Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value})
					End If
				End If
			Next
		End If
		Dim csb As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
		' The reports folder sits beside the database folder: for a database directory
		' "C:\App\Data", dropping the last five characters gives "C:\App", so reports come from
		' "C:\App\Reports".
		Dim dataPath = Path.GetDirectoryName(csb.AttachDBFilename)
		dataPath = dataPath.Substring(0, dataPath.Length - 5)
		frmCReporting.Reporting(dataPath & "\Reports", "eql", ds.Tables("eql"), "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=""", New DataTable() {})
		InsertToLog("چاپ  " + Text + " " + dgv.Tag, 15)
	End Sub

	Private Sub frmEqulize_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.Insert Then btnInsert.PerformClick()
		If e.KeyCode = Keys.F2 Then btnUpdate.PerformClick()
		If e.KeyCode = Keys.Delete Then btnDelete.PerformClick()
	End Sub

#Region "ComboBox Behavior"
	Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
		' Numeric text is treated as a person Code and left as typed; otherwise, if nothing was
		' picked, the typed text that closing the dropdown cleared is put back.
		If IsNumeric(ComboTxt) Then Exit Sub
		If sender.SelectedItem Is Nothing Then
			sender.SelectedIndex = -1
			sender.Text = ComboTxt
		End If
	End Sub

	Private Sub cboPName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
		ComboTxt = sender.Text.Trim
	End Sub

	Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
		Sel(sender)
	End Sub

	Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
		sender.Text = sender.Text.Trim
		' Blank text also clears the selection, so btnOK sees no person.
		If String.IsNullOrWhiteSpace(sender.Text) Then sender.SelectedIndex = -1
	End Sub

	Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
		If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
	End Sub

	Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
		If e.KeyCode <> Keys.Enter Then Exit Sub
		' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
		e.SuppressKeyPress = True
		If Not String.IsNullOrWhiteSpace(sender.Text) Then
			sender.Text = sender.Text.Trim
			' Numeric text with no match is taken as a person Code: the full table is rebound,
			' because a filtered view may not contain that row, and then the Code is selected.
			' Typing "12" picks the person with Code 12; if no such Code exists the typed text is
			' restored.
			If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
				Dim t = cboPName.Text
				If cboPName.DataSource IsNot ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
				cboPName.SelectedValue = CLng(Val(t))
				If cboPName.SelectedValue Is Nothing Then cboPName.Text = t
			End If
		End If
		FocusNextControl(sender.Parent, sender, e)
	End Sub

	Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
		' Nothing to filter until FillcboPName has bound the combo.
		If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
		Dim t = cboPName.Text
		If Not String.IsNullOrWhiteSpace(t) Then
			Dim dv As New DataView(ds.Tables("PName"))
			' Matches the typed text anywhere in the display column, with LIKE wildcards in it
			' escaped.
			dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(t), cboPName.DisplayMember)
			If dv.Count > 0 Then
				RefreshDataSource(cboPName, dv, cboPName.DisplayMember, cboPName.ValueMember, True)
			ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
				RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
			End If
		Else
			RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
		End If
		' Rebinding replaces the combo text, so the typed text and caret position are restored.
		cboPName.Text = t
		cboPName.SelectionStart = cboPName.Text.Length
	End Sub

	Private Function FillcboPName(p1 As String) As Boolean
		If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False
		' Code is the key used for lookups when a numeric Code is typed.
		ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}
		RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
		Return True
	End Function

#End Region
End Class
