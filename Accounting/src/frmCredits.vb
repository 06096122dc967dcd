' Lists credit entries from the vewSHistory view, meaning active rows whose CrID is set, lets the
' user filter them, and prints or texts the result. MeIni must run first: it loads the person list
' into ds, binds the combos, sets the default query in SQL and shows the form. The filter's OK
' button rebuilds SQL and calls the refresh handler, which loads the query into ds, gives each row
' an operation label from whichever key column is set, and fills the grid, whose RowsAdded handler
' colors each new row. Printing and SMS read back from the grid rows, so they reflect the last
' refresh and any rows hidden by search.
Option Compare Text
Imports System.Data.SqlClient
Imports System.IO

Public Class frmCredits

    ''' <summary>
    ''' Shared query text: MeIni sets the unfiltered default, btnOK_Click replaces it, and
    ''' btnRefresh_Click runs whatever it holds.
    ''' </summary>
    Friend SQL As String
    ''' <summary>
    ''' ds holds the "PName", "Credits" and "crs" tables; ComboTxt has no declared type and keeps
    ''' the last trimmed text typed into the person combo.
    ''' </summary>
    Dim ds As New DataSet, cmd As SqlCommand, ComboTxt = String.Empty
    Friend Sub MeIni()
        If Not Me.Created Then
            Me.MdiParent = frmMain
            FormSettings(Me)
            GridSettings(dgv)
        End If

        ' The stored person-filter setting decides below whether typing in the person combo
        ' narrows its list.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name)
        ' On a failed load the form is never shown.
        If Not FillcboPName(cboPName.Tag) Then Exit Sub

        cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        ' The handler is removed before being added again so that a repeated MeIni on an open form
        ' does not subscribe it twice.
        RemoveHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate

        cboBabat.DataSource = dsAccounting.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"

        ' Index 1 makes btnOK_Click filter on RDate; any other index filters on IDate.
        cboDate.SelectedIndex = 1
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' Default query used by a refresh before any filter is applied: active credit rows with no
        ' date, sign, category or person limit.
        SQL = "SELECT * from vewSHistory WHERE Active=1 and (CrID is not null) "
        Dim fst As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fst = FontStyle.Bold
        dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), fst)

        ' Padding to 20 characters makes index 14 exist even for a short strV; a padded "0"
        ' converts to False and leaves the SMS button disabled.
        If strV.PadRight(20, "0").Substring(14, 1) Then btnSendSms.Enabled = True

        Me.Show()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the form and grid layout and disposes the dataset that holds every table this form
    ''' loaded.
    ''' </summary>
    Private Sub frmCredits_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub txtSumTedad_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged, txtTotal.TextChanged
        FormatCur(sender)
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs for each row btnRefresh_Click inserts; RDate is compared as text with the picker's
    ''' ToString, so both must share one sortable format.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        dtp.Value = Now
        ' Positive amounts due between now and BBDate days ahead (default 3) get a red background;
        ' with BBDate 3, a row due two days from now is highlighted.
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value) > 0 AndAlso
            dgv.Rows(e.RowIndex).Cells("RDate").Value >= dtp.Value.ToString AndAlso
            dgv.Rows(e.RowIndex).Cells("RDate").Value <= dtp.Value.AddDays(GetRegistryValue("Settings", "BBDate", 3)).ToString Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.Orange
        ElseIf Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If

        SelRow(sender, e.RowIndex)
    End Sub

    ''' <summary>
    ''' While the filter box is open the grid controls are locked and Esc closes the filter box
    ''' instead of the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Both dates must pass CheckDate before any SQL is built.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        ' Each clause ends with " and" so later clauses can be appended; the trailing one is
        ' removed at the end.
        If cboDate.SelectedIndex = 1 Then
            SQL = "SELECT * from vewSHistory WHERE Active=1 and (CrID is not null) and RDate<='" & mskTDate.SelectedDate & "'and " &
                        "RDate>='" & mskFDate.SelectedDate & "' and"
        Else
            SQL = "SELECT * from vewSHistory WHERE Active=1 and (CrID is not null) and IDate<='" & mskTDate.SelectedDate & "'and " &
                        "IDate>='" & mskFDate.SelectedDate & "' and"
        End If

        ' The two check-box handlers below keep at least one box checked, so this either keeps one
        ' sign or, with both checked, adds no sign clause.
        If Not chkBed.Checked Then
            SQL &= " Amount>0 and"
        ElseIf Not chkBes.Checked Then
            SQL &= " Amount<0 and"
        End If

        ' Category 0 adds no clause; 3 matches every positive DID, the same grouping
        ' btnRefresh_Click uses when it rewrites positive DIDs to 3.
        If cboBabat.SelectedValue <> 0 Then
            If cboBabat.SelectedValue = 3 Then SQL &= " DID>0 and" Else SQL += " DID=" & cboBabat.SelectedValue & " and"
        End If

        If IsNothing(cboPName.SelectedValue) Then
            ' With no person selected, leftover typed text is cleared so the combo does not
            ' suggest a person filter that is not applied.
            cboPName.Text = String.Empty
        Else
            ' SelectedValue is the person Code, because FillcboPName binds the combo with Code as
            ' its value member.
            SQL += " PersonCode=" & cboPName.SelectedValue
        End If

        ' Removing four characters drops " and"; for example "... RDate>='x' and" becomes "...
        ' RDate>='x'".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)

        ' dgv.Tag keeps the date-range caption and cboDate.Tag the chosen date type; the log and
        ' the printed report read both later.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        cboDate.Tag = cboDate.Text
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' If the load fails, the grid and totals keep their previous contents.
        If Not LoadData(SQL, "Credits", ds, cnnAccounting) Then Exit Sub

        txtSum.Clear()
        txtTotal.Clear()
        dgv.Rows.Clear()

        Dim GName = String.Empty, Amaliat = String.Empty
        ' Each row is labelled by the first of CHID, BHID, RRCID, ORCID, CrID and DcID that is not
        ' null, and the sign of Amount picks between paired labels; since every query requires
        ' CrID, a row gets a label at the CrID branch at the latest.
        For Each row As DataRow In ds.Tables("Credits").Rows
            GName = String.Empty
            If row("CHID") IsNot DBNull.Value Then
                If row("Amount") < 0 Then
                    Amaliat = "پرداخت نقدی"
                Else
                    Amaliat = "دریافت نقدی"
                End If
            ElseIf row("BHID") IsNot DBNull.Value Then
                If row("Amount") < 0 Then
                    Amaliat = "کشیدن چک"
                Else
                    Amaliat = "دریافت فیش"
                End If
            ElseIf row("RRCID") IsNot DBNull.Value Then
                Amaliat = "دریافت چک"
            ElseIf row("ORCID") IsNot DBNull.Value Then
                Amaliat = "خرج چک"
            ElseIf row("CrID") IsNot DBNull.Value Then
                ' Looks up the name of the person in PID, one query per credit row; the command
                ' does not open cnnAccounting, so the connection must already be open.
                Using cmd As New SqlCommand
                    cmd.CommandText = "select PName from Persons where ID=@ID"
                    cmd.Parameters.AddWithValue("@ID", row("PID"))
                    cmd.Connection = cnnAccounting
                    Try
                        GName = cmd.ExecuteScalar
                    Catch ex As SqlException
                        GName = String.Empty
                    End Try
                End Using
                ' A missing person or a NULL name becomes empty text, which is appended to the
                ' row's PName in the grid.
                If IsNothing(GName) OrElse IsDBNull(GName) Then GName = String.Empty
                If row("Amount") < 0 Then
                    Amaliat = "پرداخت اعتباری"
                Else
                    Amaliat = "دریافت اعتباری"
                End If
            ElseIf row("DcID") IsNot DBNull.Value Then
                Amaliat = "تخفیف"
            End If
            If row("DID") > 0 Then row("DID") = 3
            ' Rows.Find uses Babat's primary key, so every DID value, after the mapping above,
            ' must exist there or indexing the missing row fails.
            Dim Babat As Object = dsAccounting.Tables("Babat").Rows.Find(row("DID"))("Babat")

            ' The first cell is the running row number; inserting fires dgv_RowsAdded, which
            ' colors the row.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Amaliat, row("SanadID"), row("IDate"), row("RDate"), row("Amount"), row("PName") &
                                     GName, Babat, row("MTel"), row("Description"), row("CrID"), row("Active"))
        Next

        InsertToLog("مشاهده ی بدهی / طلب های سررسيد دار " + dgv.Tag, 24)
        gbxFilter.Visible = False
    End Sub

    ''' <summary>
    ''' The same handler serves both menu items; sender decides whether all visible rows or only
    ''' visible selected rows go into "crs".
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The columns are passed as name|type pairs.
        PrintTable(ds, "crs",
                   {"Amaliat|String", "SanadID|Int64", "IDate|String", "RDate|String", "Amount|String", "PName|String",
                    "Babat|String", "Description|String"})
        If sender Is mnuAllRows Then
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible Then ds.Tables("crs").Rows.Add(row.Cells("Amaliat").Value.ToString,
                                                   row.Cells("SanadID").Value.ToString.Replace(",", ""),
                                                   row.Cells("IDate").Value, row.Cells("RDate").Value.ToString,
                                                   Format(Val(row.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                                                   row.Cells("PName").Value, row.Cells("Babat").Value,
                                                   row.Cells("Description").Value)
            Next
        Else
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible AndAlso row.Selected Then
                    ds.Tables("crs").Rows.Add(row.Cells("Amaliat").Value.ToString,
                                                   row.Cells("SanadID").Value.ToString.Replace(",", ""),
                                                   row.Cells("IDate").Value, row.Cells("RDate").Value.ToString,
                                                   Format(Val(row.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                                                   row.Cells("PName").Value, row.Cells("Babat").Value,
                                                   row.Cells("Description").Value)
                End If
            Next
        End If

        Dim sqlConnStr As SqlConnectionStringBuilder = New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim accessDBPath As String = Path.GetDirectoryName(sqlConnStr.AttachDBFilename)
        ' Removes the last five characters of the attached database file's directory; the reports
        ' folder is looked up under what remains.
        accessDBPath = accessDBPath.Substring(0, accessDBPath.Length - 5)
        ' Report parameters are passed as one string of name=value pairs joined by "&".
        frmCReporting.Reporting(accessDBPath & "\Reports", "pys", ds.Tables("crs"),
                   "Date=" + cboDate.Tag + ":&IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" +
                   txtSum.Text + "&Total=" + txtTotal.Text)
        InsertToLog("چاپ بدهی / طلب های سررسيد دار " + dgv.Tag, 24)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboBabat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBabat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkPtName_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cboPtName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPtName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboType_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cboDate_EnabledChanged(sender As Object, e As EventArgs) Handles cboDate.EnabledChanged
        ' اين قسمت به اين دليل آمده است که هميشه تاريخ انتخاب شود
        If Me.Created AndAlso Not sender.Enabled Then sender.SelectedIndex = 0
    End Sub

    Private Sub chkBed_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBed.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBes.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBed_CheckedChanged(sender As Object, e As EventArgs) Handles chkBed.CheckedChanged
        ' Unchecking one sign box checks the other, so at least one always stays checked.
        If Not sender.Checked Then chkBes.Checked = True
    End Sub

    Private Sub chkBes_CheckedChanged(sender As Object, e As EventArgs) Handles chkBes.CheckedChanged
        If Not sender.Checked Then chkBed.Checked = True
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Opens the single-credit form in update mode.
        frmCredit.MeIni(Enums.TriAction.Update)
    End Sub
    Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        ' Numeric text is treated as a person code and handled on Enter in cboPName_KeyDown, so it
        ' is left alone here.
        If IsNumeric(ComboTxt) Then Exit Sub
        If sender.SelectedItem Is Nothing Then
            ' Closing the list without a pick can wipe the typed text; it is put back from
            ' ComboTxt with no selection.
            sender.SelectedIndex = -1 : sender.Text = ComboTxt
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
        ' Blank text clears the selection, so btnOK_Click adds no person filter.
        If String.IsNullOrWhiteSpace(sender.Text) Then sender.SelectedIndex = -1
    End Sub
    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' Typing keys open the list so the filtered matches from cboPName_TextUpdate stay visible.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(sender.Text) Then
                sender.Text = sender.Text.Trim
                ' Numeric text with no match is treated as a person Code: typing 125 then Enter
                ' selects the person whose Code is 125, if one exists.
                If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
                    Dim txt = cboPName.Text
                    ' The full table is rebound first because a filtered view may not contain that
                    ' code.
                    If Not cboPName.DataSource Is ds.Tables("PName") Then
                        RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember)
                    End If
                    If Long.TryParse(txt, Nothing) Then cboPName.SelectedValue = CLng(txt)
                    ' If no person has that code, the typed text is restored rather than lost.
                    If cboPName.SelectedValue Is Nothing Then cboPName.Text = txt
                End If
            End If
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Attached only when the person-filter setting is non-blank; narrows the list to names
    ''' containing the typed text.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        ' ValueMember is blank until FillcboPName binds the combo, so text changes before binding
        ' are ignored.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim txt = cboPName.Text
        If Not String.IsNullOrWhiteSpace(txt) Then
            Dim dv As New DataView(ds.Tables("PName"))
            ' EscapeLike is applied to the typed text so it can be used in the LIKE filter.
            dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(txt), cboPName.DisplayMember)
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, cboPName.DisplayMember, cboPName.ValueMember)
            ElseIf Not cboPName.DataSource Is ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember)
        End If
        ' Rebinding resets the combo's text, so the typed text is put back with the caret at its
        ' end.
        cboPName.Text = txt
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPName(p1 As String) As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting) Then Return False
        ' Code is the key, so the combo's SelectedValue and the Enter-key lookup both work by
        ' person Code.
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code")
        Return True
    End Function

    ''' <summary>
    ''' Builds a table of phone, amount and due date from grid rows with a mobile number, using all
    ''' rows or only the selected rows.
    ''' </summary>
    Private Sub mnuSmsAll_Click(sender As Object, e As EventArgs) Handles mnuSmsAll.Click, mnuSmsSelected.Click
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("No", GetType(System.String))
        dt.Columns.Add("Bed", GetType(System.String))
        dt.Columns.Add("RDate", GetType(System.String))
        If sender Is mnuSmsAll Then
            For Each row As DataGridViewRow In dgv.Rows
                If Not String.IsNullOrWhiteSpace(row.Cells("MTel").Value.ToString) Then _
                    dt.Rows.Add(row.Cells("MTel").Value, Format((row.Cells("Amount").Value), "###,0.####"), row.Cells("RDate").Value)
            Next
        Else
            For Each row As DataGridViewRow In dgv.SelectedRows
                If Not String.IsNullOrWhiteSpace(row.Cells("MTel").Value.ToString) Then _
                    dt.Rows.Add(row.Cells("MTel").Value, Format((row.Cells("Amount").Value), "###,0.####"), row.Cells("RDate").Value)
            Next
        End If
        ' Nothing to send means no dialog is opened.
        If dt.Rows.Count < 1 Then Return

        ' The SMS dialog is shown modally and disposed when it closes.
        Using SydevioSms As New frmSydevioSms(dt, 2)
            SydevioSms.ShowDialog()
        End Using
    End Sub
End Class
