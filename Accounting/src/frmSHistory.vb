' Shows accounting entries from the vewSHistory view in a grid, one row per entry, with a running
' debit and credit total, and prints all visible rows or only the selected ones as a report. MeIni
' must be called first: it sets up the form, restores the details option and stores a default
' query in the SQL field. btnOK_Click replaces that query with a date-range query, and
' btnRefresh_Click runs whatever query SQL holds. Refresh turns each data row into a grid row with
' a composed description, and dgv_RowsAdded adds each new row to the totals. The ds field is
' shared: refresh loads table SHistory into it and printing fills table sht in it.
Option Compare Text
Imports System.Data.Sql
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports ZalleNix.Utility.Convert
Imports ZalleNix.Utility
Imports Microsoft.Win32
Imports System.IO

Public Class frmSHistory
    Dim SQL As String
    Dim ds As New DataSet
    Dim cmd As SqlClient.SqlCommand
    Sub MeIni(Optional First As Boolean = True)
        ' Padding strV to 20 characters with "0" lets Substring(8, 1) run on short values; the
        ' ninth character must be 1 or the document button is disabled. For example, "1011"
        ' becomes "10110000000000000000", whose ninth character is 0, so the button is disabled.
        ' The double-click handler goes through PerformClick, which raises no Click on a disabled
        ' button, so this also blocks double-click.
        If (strV.PadRight(20, "0")).Substring(8, 1) <> 1 Then btnDoc.Enabled = False
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        ' This default query loads the whole view with no date limit. It only takes effect if
        ' Refresh is pressed before the filter is confirmed with OK.
        SQL = "select * from vewSHistory ORDER BY IDate,SanadID,Amount DESC"
        ' The details option is read back from the registry, defaulting to False; btnOK_Click is
        ' the only place that writes it.
        chkDetails.Checked = CBool(GetRegistryValue(Me.Name, chkDetails.Name, False))
        dgv.Font = New Font(Me.Font.Name, 10, FontStyle.Regular)
        Me.Show()
    End Sub
    Private Sub frmSHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' These are the same helpers MeIni calls with False, here called with True as the form
        ' closes.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' The header row has index -1, so only double-clicks on data rows open the document.
        If e.RowIndex > -1 Then btnDoc.PerformClick()
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' The totals are built one row at a time as rows are added, so they depend on btnRefresh_Click
    ''' clearing txtBed and txtBes before it inserts rows.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(dgv, e.RowIndex)
        ' Commas are stripped before Val because Val stops at the first comma: Val("1,200") gives
        ' 1, but Val("1200") gives 1200. This applies to the formatted text in the boxes and in
        ' the cells.
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Radif(CType(sender, DataGridView), False)
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(sender As Object, e As System.EventArgs)

        Sel(sender)
    End Sub
    Private Sub mskFDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress

        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress

        FocusNextControl(sender.Parent, sender, e)
    End Sub


    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The report folder is found from the attached database file's directory with its last
        ' five characters removed. For example, C:\App\Data becomes C:\App, and reports are read
        ' from C:\App\Reports.
        Dim cs As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim CurPath As String = Path.GetDirectoryName(cs.AttachDBFilename)
        CurPath = CurPath.Substring(0, CurPath.Length - 5)
        ' Table sht in ds is set up with these name|type columns. The Rows.Add calls below must
        ' pass values in this same order.
        PrintTable(ds, "sht", {"SanadID|Int64", "IDate|String", _
                             "Comment|String", "Bed|String", "Bes|String", _
                               "State|String", "MandehP|String", "Description|String"})
        ' A single handler serves both menu items, and the sender decides whether every visible
        ' row or only the visible selected rows are printed.
        If sender Is mnuAllRows Then
            For Each DR As DataGridViewRow In dgv.Rows
                ' Rows hidden in the grid, for example by a search, are left out of the report.
                If DR.Visible Then ds.Tables("sht").Rows.Add(
                    DR.Cells("SanadID").Value.ToString.Replace(",", ""),
                        DR.Cells("IDate").Value,
                        DR.Cells("Comment").Value,
                        Format(Val(DR.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"),
                        Format(Val(DR.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"),
                               DR.Cells("State").Value,
                        Format(Val(DR.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"),
                        DR.Cells("Description").Value)
            Next

            ' For the all-rows report, the totals come straight from the text boxes. These sum
            ' every row added by the last refresh, not only the rows that are still visible.
            frmCReporting.Reporting(CurPath & "\Reports", "sht", ds.Tables("sht"), _
                        "IDate=" + frmMain.lblNow.Text + "&PName=" + Me.Text + "&Filter=" + dgv.Tag + _
                        "&Bed=" + txtBed.Text + "&Bes=" + txtBes.Text)
        Else
            ' For selected rows, the Tag properties act as scratch totals and start at 0. They sum
            ' only the rows that are printed, and those sums are formatted into the report
            ' parameters.
            txtBed.Tag = 0
            txtBes.Tag = 0
            For Each DR As DataGridViewRow In dgv.Rows
                If DR.Visible AndAlso DR.Selected Then
                    ds.Tables("sht").Rows.Add(
                        DR.Cells("SanadID").Value.ToString.Replace(",", ""),
                        DR.Cells("IDate").Value,
                        DR.Cells("Comment").Value,
                        Format(Val(DR.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"),
                        Format(Val(DR.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"),
                               DR.Cells("State").Value,
                        Format(Val(DR.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"),
                        DR.Cells("Description").Value)
                    txtBed.Tag += Val(DR.Cells("Bed").Value.ToString.Replace(",", ""))
                    txtBes.Tag += Val(DR.Cells("Bes").Value.ToString.Replace(",", ""))
                End If
            Next

            frmCReporting.Reporting(CurPath & "\Reports", "sht", ds.Tables("sht"), _
                                    "IDate=" + frmMain.lblNow.Text + "&PName=" + Me.Text + "&Filter=" + dgv.Tag + _
                                    "&Bed=" + Format(txtBed.Tag, "###,0.####") + _
                                    "&Bes=" + Format(txtBes.Tag, "###,0.####"))

        End If
        ' Code 23 is also the code used when the report is viewed in btnRefresh_Click.
        InsertToLog("چاپ گزارش دفتر روزنامه " + dgv.Tag, 23)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both dates must pass CheckDate before the query is changed, so an invalid date leaves
        ' SQL and the grid as they were.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        ' Single quotes are doubled inside the literal dates. Adding IVHID to the sort keeps the
        ' rows of one voucher in a fixed order, and the grouping and colouring in refresh depend
        ' on rows of the same SanadID lying next to each other.
        SQL = "select * from vewSHistory where IDate>='" + mskFDate.SelectedDate.Replace("'", "''") + _
        "' and IDate<='" + mskTDate.SelectedDate.Replace("'", "''") + "' ORDER BY IDate,SanadID,IVHID,Amount DESC"
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        ' The details option is saved only here, when a filter is confirmed.
        SetRegistryValue(Me.Name, chkDetails.Name, chkDetails.Checked, RegistryValueKind.String)
        ' dgv.Tag keeps the date-range caption, which the report filter parameter and the log
        ' entries reuse.
        dgv.Tag = "از " + mskFDate.SelectedDate + " تا " + mskTDate.SelectedDate
        btnRefresh_Click(sender, New System.EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim Sharh, Babat, Taraf As Object
        Dim Bestankar, Bedehkar As Double
        Dim RowNo As Double
        Dim blnIsOK As Boolean
        MouseWait()
        Sharh = String.Empty
        Babat = String.Empty
        Taraf = String.Empty
        Bestankar = 0
        Bedehkar = 0
        RowNo = 0
        blnIsOK = True
        ' The query runs into table SHistory of ds. If loading fails, the grid and totals are kept
        ' as they were.
        If Not LoadData(SQL, "SHistory", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        txtBes.Clear()
        txtBed.Clear()
        ' Each view row yields at most one grid row. Sharh, the description, is chosen by testing,
        ' in a fixed order, which source-ID columns are non-null. A later test that matches
        ' overwrites the text of an earlier one.
        For Each DR As DataRow In ds.Tables("SHistory").Rows
            Sharh = String.Empty
            Babat = String.Empty
            Taraf = String.Empty
            ' The sign of Amount chooses the column: a positive amount goes to debit (Bedehkar)
            ' and zero or a negative amount goes to credit (Bestankar). For example, -1500.6 gives
            ' Bestankar 1501 and Bedehkar 0.
            If DR.Item("Amount") > 0 Then
                Bedehkar = Round(DR.Item("Amount"))
                Bestankar = 0
            Else
                Bestankar = Round(Abs(DR.Item("Amount")))
                Bedehkar = 0
            End If
            ' The DID is looked up in the shared Babat table. A positive DID that does not match
            ' the current table row ends the scan with the generic label. A zero or negative DID
            ' keeps scanning, and Babat stays empty if nothing matches.
            For Each DRB As DataRow In dsAccounting.Tables("Babat").Rows
                If DR.Item("DID") = DRB.Item("DID") Then
                    ' DID -2 with a positive Tedad gets a fixed label instead of the table's
                    ' label.
                    If DR.Item("DID") = -2 AndAlso Val(DR.Item("Tedad").ToString) > 0 Then
                        Babat = "خرید"
                    Else
                        Babat = DRB.Item("Babat")
                    End If
                    Exit For
                ElseIf DR.Item("DID") > 0 Then
                    Babat = "هزینه/درآمد"
                    Exit For
                End If
            Next

            If Not DR.Item("CHID") Is DBNull.Value Then
                Sharh = "صندوق " & DR.Item("CName")
            End If

            If Not DR.Item("OBHID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select SerialNo,BName from BHistory inner join Bank on BHistory.BID=Bank.ID where BHistory.ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", DR.Item("BBHID"))
                Dim DR1 As SqlClient.SqlDataReader = cmd.ExecuteReader
                DR1.Read()
                Sharh = "اسناد پرداختی پاس شدن چک شماره " & DR1.Item("SerialNo") & " بانک " & DR1.Item("BName")
                DR1.Close()
                cmd.Dispose()
            End If

            If Not DR.Item("BHID") Is DBNull.Value Then
                ' For bank rows, the sign of Amount, a DID of -9 and a positive
                ' PayOriginalChequeID together choose which text is used.
                If DR.Item("Amount") < 0 Then
                    If DR.Item("DID") = -9 Then
                        Sharh = " بانک " & DR.Item("BName")
                    Else
                        Sharh = "اسناد پرداختی چک شماره " & DR.Item("SerialNo") & " بانک " & DR.Item("BName")
                    End If
                Else
                    If DR.Item("DID") = -9 Then
                        Sharh = "بانک- " & DR.Item("BName")
                    Else
                        If DR.Item("PayOriginalChequeID") > 0 Then
                            Sharh = "اسناد دریافتی مرجوع چک پرداختی شماره " & DR.Item("SerialNo") & " بانک " & DR.Item("BName")
                        Else
                            Sharh = "بانک " & DR.Item("BName") & " فیش واریز به حساب شماره " & DR.Item("SerialNo")
                            If DR.Item("DID") = -100 Then Sharh = "بانک " & DR.Item("BName") & " واریز به حساب"
                        End If
                    End If
                End If
            End If

            If Not DR.Item("RRCID") Is DBNull.Value Then
                ' OrElse stops DBNull from reaching the < comparison, so a missing or non-positive
                ' RecOriginalChequeID uses the first text.
                If IsDBNull(DR.Item("RecOriginalChequeID")) OrElse DR.Item("RecOriginalChequeID") < 1 Then
                    Sharh = "اسناد دریافتی دریافت چک شماره " & DR.Item("RCSerialNo") & " بانک " & DR.Item("RCBName")
                Else
                    Sharh = "اسناد دریافتی مرجوع چک خرجی شماره " & DR.Item("RCSerialNo") & " بانک " & DR.Item("RCBName")
                End If
            End If

            If Not DR.Item("ORCID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select SerialNo,BName,RDate from RCheque where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", DR.Item("RCID"))
                Dim DR1 As SqlClient.SqlDataReader = cmd.ExecuteReader
                DR1.Read()
                If DR.Item("DID") = -9 Then
                    Sharh = "اسناد دریافتی- پاس شدن چک شماره " & DR1.Item("SerialNo") & " بانک " & DR1.Item("BName")
                Else
                    Sharh = "اسناد دریافتی خرج چک شماره " & DR1.Item("SerialNo") & " بانک " & DR1.Item("BName")
                End If
                DR1.Close()
            End If

            If Not DR.Item("CrID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", DR.Item("PID"))
                ' ExecuteScalar returns the first column of the first row, which here is the
                ' person's name, used as the counterparty.
                Taraf = cmd.ExecuteScalar
                cmd.Dispose()
                If DR.Item("DID") = -5 Then
                    Sharh = "جاری اشخاص دریافت و پرداخت " & Taraf
                Else
                    Sharh = "جاری اشخاص " & Taraf
                End If
            End If

            If Not DR.Item("DcID") Is DBNull.Value Then
                Sharh = "تخفیف"
            End If

            If Not DR.Item("IVID") Is DBNull.Value Then
                Dim PreS As String
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from InVoice where ID=@ID)", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", DR.Item("IVID"))
                Taraf = cmd.ExecuteScalar
                cmd.Dispose()
                ' The connecting word depends on the sign of the amount.
                If DR.Item("Amount") > 0 Then
                    PreS = " از "
                Else
                    PreS = " به "
                End If

                If DR.Item("DID") = -100 Then
                    Sharh = Format(Math.Abs(DR.Item("Tedad")), "###,0.####") & " " & DR.Item("RUnit") & " " & DR.Item("GName")
                Else
                    Sharh = Babat & " " & Format(Math.Abs(DR.Item("Tedad")), "###,0.####") & " " & DR.Item("RUnit") & " " & DR.Item("GName")
                End If
                Sharh += " "
                ' The non-empty properties are joined with "/". Any trailing "/" and then a
                ' trailing space are removed. For example, Prop1 "A" and Prop2 "B" give "... GName
                ' A/B", and with no properties the text ends at GName.
                If DR.Item("Prop1").ToString <> "" Then Sharh += DR.Item("Prop1").ToString + "/"
                If DR.Item("Prop2").ToString <> "" Then Sharh += DR.Item("Prop2").ToString + "/"
                If DR.Item("Prop3").ToString <> "" Then Sharh += DR.Item("Prop3").ToString + "/"
                If DR.Item("Prop4").ToString <> "" Then Sharh += DR.Item("Prop4").ToString + "/"
                If DR.Item("Prop5").ToString <> "" Then Sharh += DR.Item("Prop5").ToString + "/"
                If DR.Item("Prop6").ToString <> "" Then Sharh += DR.Item("Prop6").ToString
                If Sharh.EndsWith("/") Then Sharh = Sharh.Substring(0, Sharh.Length - 1)
                If Sharh.EndsWith(" ") Then Sharh = Sharh.Substring(0, Sharh.Length - 1)

                Sharh += PreS & DR.Item("PName") & Taraf & " (فاکتور " & DR.Item("Code") & ")"
                ' In summary mode, the line-item text is replaced by one invoice-level
                ' description. The row's Amount is replaced by the sum of all invoice rows in the
                ' same voucher, and debit or credit is recomputed from that sum.
                If chkDetails.Checked = False Then
                    Sharh = Babat & PreS & DR.Item("PName") & Taraf & " (فاکتور " & DR.Item("Code") & ")"
                    cmd = New SqlClient.SqlCommand("select sum(Amount) from vewSHistory where IVID is not null and SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", DR.Item("SanadID"))
                    DR.Item("Amount") = cmd.ExecuteScalar
                    cmd.Dispose()
                    If DR.Item("Amount") < 0 Then
                        Bestankar = Math.Round(Math.Abs(DR.Item("Amount")))
                        Bedehkar = 0
                    Else
                        Bedehkar = Math.Round(DR.Item("Amount"))
                        Bestankar = 0
                    End If
                End If
            End If

            If Not DR.Item("HID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Hazineh where ID=@ID)", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", DR.Item("HID"))
                Taraf = cmd.ExecuteScalar
                cmd.Dispose()
                Sharh = "هزینه " & DR.Item("HName") & " " & DR.Item("PName") & Taraf
            End If

            If Not DR.Item("MID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Money where ID=@ID)", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", DR.Item("MID"))
                Taraf = cmd.ExecuteScalar
                cmd.Dispose()
                Sharh = "سرمایه " & Taraf
            End If

            If Not DR.Item("FrID") Is DBNull.Value Then
                Sharh = "اموال " & DR.Item("FrName")
            End If

            If DR.Item("DID") = -100 Then
                Sharh = Sharh & "(سند افتتاحیه)"
            End If

            ' AndAlso binds tighter than OrElse, so the flag is set again when the voucher changes
            ' or when the row is not an invoice row. With an empty grid, only the second part can
            ' set it.
            If dgv.RowCount > 0 AndAlso dgv.Rows(dgv.RowCount - 1).Cells("SanadID").Value <> DR.Item("SanadID") OrElse DR.Item("IVID") Is DBNull.Value Then
                blnIsOK = True
            End If

            If blnIsOK Then
                ' Rows of the opening voucher (DID -100) with a zero amount are not shown.
                If Not (DR.Item("DID") = -100 AndAlso Val(DR.Item("Amount").ToString) = 0) Then
                    ' Values must follow the designer's column order: RadifNo, Amount, SanadID,
                    ' IDate, Comment, Bed, Bes, State, MandehP, Mandeh, Description.
                    ' Rows go in with Insert at the end rather than Add: Mono raises RowsAdded before Add has set
                    ' the values, and the RowsAdded handlers read them.
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Math.Round(DR.Item("Amount")), DR.Item("SanadID").ToString, DR.Item("IDate"), _
                                 Sharh, Bedehkar, Bestankar, "", 0, 0, _
                                 DR.Item("Description").ToString)
                End If
            End If

            ' After an invoice row is shown in summary mode, the flag is cleared. For example, if
            ' voucher 7 has invoice rows a, b and c, only a is shown, carrying the total, and b
            ' and c are skipped until a row from another voucher arrives.
            If chkDetails.Checked = False AndAlso DR.Item("IVID") Is DBNull.Value = False Then blnIsOK = False

            ' The colour bands alternate by voucher. A new SanadID switches between LightBlue and
            ' no colour, and a row from the same voucher copies the colour of the row above. The
            ' first row keeps the default colour. Running this on an iteration that inserted
            ' nothing gives the same result, because it depends only on the last two rows.
            If dgv.RowCount > 1 AndAlso dgv.Rows(dgv.RowCount - 1).Cells("SanadID").Value <> dgv.Rows(dgv.RowCount - 2).Cells("SanadID").Value Then
                If dgv.Rows(dgv.RowCount - 2).DefaultCellStyle.BackColor = Color.LightBlue Then
                    dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = Color.Empty
                Else
                    dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = Color.LightBlue
                End If
            ElseIf dgv.RowCount > 1 Then
                dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = dgv.Rows(dgv.RowCount - 2).DefaultCellStyle.BackColor
            End If

        Next

        InsertToLog("مشاهده ی گزارش دفتر روزنامه" + dgv.Tag, 23)
        MouseUnWait()
        ' Rows are cleared from selection because SelRow selected each one as it was added. This
        ' also leaves the selected-rows print empty until the user selects rows.
        dgv.ClearSelection()
        ' Cancel is pressed to hide the filter box once the grid is filled, which turns the
        ' toolbar and bottom panel back on.
        btnCancel.PerformClick()

    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the toolbar and bottom panel are disabled, and Escape goes
        ' to Cancel instead of closing the form.
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub


    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtBed.TextChanged, txtBes.TextChanged
        ' Both total boxes are reformatted whenever their text changes. The readers of these boxes
        ' strip commas before using the numbers.
        FormatCur(sender, False, True)
    End Sub

    Private Sub btnDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoc.Click
        ' Only the first selected row's voucher is opened. With no rows selected, nothing happens.
        If dgv.SelectedRows.Count > 0 Then frmSPrint.MeIni(CLng(dgv.SelectedRows(0).Cells("SanadID").Value))
    End Sub

    Private Sub chkDetails_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkDetails.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
