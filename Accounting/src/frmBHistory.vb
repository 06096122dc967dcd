' Shows one bank account's transactions in a grid with a running balance, filtered by a date range
' and by either recorded date or cheque-pass date. MeIni prepares the form and fills the bank list
' but loads no rows. btnOK_Click builds two queries from the filter and stores them in the SQL and
' cmd fields: a sum of all amounts before the start date, and the rows inside the range.
' btnRefresh_Click runs both queries, adds an opening-balance row, then adds one row per record.
' dgv_RowsAdded colours negative amounts and carries the balance forward from the row above.
Option Compare Text

Imports System.Data.SqlClient

Public Class frmBHistory
    Private SQL As String
    ''' <summary>
    ''' Holds the bank list table "BName", the history table "BHistory" and the print table "bht".
    ''' It is disposed when the form closes.
    ''' </summary>
    Private ds As New DataSet
    Private cmd As SqlCommand
    Friend Sub MeIni(ByVal BID As Long, ByVal BName As String)
        ' The form is not shown when RCheck rejects code 3003 for the current user.
        If RCheck(CurrentUser_Value, 3003, True) = False Then Exit Sub
        ' Form and grid settings are applied only on first creation, so calling MeIni again for
        ' another bank reuses the open form.
        If Not Me.Created Then
            Me.MdiParent = frmMain
            IxneVio.FormSettings(Me, False, 0)
            IxneVio.GridSettings(dgv, False)
        End If
        ' The combo must be filled before SelectedValue is set, or BID would match no item.
        If Not FillcboBName() Then Exit Sub
        cboBName.SelectedValue = BID
        Me.Text = BName
        ' Both pickers start at the main form's current date, so the first query covers a single
        ' day.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' No data loads until the user confirms the filter panel with OK. The VisibleChanged
        ' handler disables the toolbar meanwhile.
        gbxFilter.Visible = True

        Dim style = FontStyle.Regular
        ' Font size and bold flag come from the registry, falling back to the form's own size and
        ' regular style.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then style = FontStyle.Bold
        dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), style)

        Me.Show()
    End Sub

    Private Sub frmBHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.FormSettings(Me, True, 0)
        IxneVio.GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then
            frmSearch.MeIni(Me, sender)
        End If
    End Sub

    Private Sub dgvBHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        IxneVio.Radif(sender, False)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBHistory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        IxneVio.Center(gbxFilter, Me)
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub chkIDate_CheckedChanged(sender As Object, e As EventArgs)
        mskFDate.Enabled = sender.Checked
        mskTDate.Enabled = sender.Checked
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter panel is open, Escape maps to its cancel button instead of closing the
        ' form.
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If IsDBNull(cboBName.SelectedValue) Then Exit Sub
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        Me.Text = cboBName.Text
        ' The opening balance is the sum of the bank's amounts strictly before the start date.
        ' Below, it gets the same date and amount conditions as the row query, so both parts join
        ' into one continuous balance.
        cmd = New SqlCommand("select sum(Amount) from vewBHistory WHERE BID=@BID", cnnAccounting)
        cmd.Parameters.AddWithValue("@BID", cboBName.SelectedValue)
        cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
        ' A row with a positive OriginalChequeID is kept only when its Amount is negative. Any row
        ' whose ID appears as some row's OriginalChequeID is dropped.
        SQL = "SELECT * FROM vewBHistory WHERE (ISNULL(OriginalChequeID,0)<1 OR (ISNULL(OriginalChequeID,0)>0 AND Amount<0)) AND ID NOT IN(SELECT ISNULL(OriginalChequeID,0) FROM BHistory) AND BID=" & cboBName.SelectedValue
        ' In pass mode, dates compare on the first eight characters of OIDate followed by RDate,
        ' so OIDate is used when present and RDate otherwise. Negative amounts count only when
        ' State is 1 or BHID is set.
        If chkPass.Checked Then
            cmd.CommandText &= " AND LEFT(ISNULL(OIDate,'') + RDate ,8)<@FDate"
            SQL &= String.Format(" AND LEFT(ISNULL(OIDate,'') + RDate ,8)>='{0}'AND LEFT(ISNULL(OIDate,'') + RDate ,8)<='{1}'", mskFDate.SelectedDate, mskTDate.SelectedDate)
            cmd.CommandText &= " AND (Amount>0 OR(Amount<0 and (isnull(State,0)=1 OR BHID IS NOT NULL)))"
            SQL &= " AND (Amount>0 OR(Amount<0 and (isnull(State,0)=1 OR BHID IS NOT NULL)))"
        Else
            cmd.CommandText &= " AND RDate < @FDate"
            SQL &= String.Format(" AND RDate >='{0}' AND RDate <='{1}'", mskFDate.SelectedDate, mskTDate.SelectedDate)
        End If
        ' Row order matters because dgv_RowsAdded builds the balance in insertion order.
        SQL &= " order by RRDate"
        ' The date-range text kept in dgv.Tag is passed to the report as its filter and written to
        ' the log on print.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        btnRefresh_Click(sender, EventArgs.Empty)
        InsertToLog("مشاهده ی موجودی بانک  " & Text, 6)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' If loading fails, the grid keeps its previous contents and sum.
        If Not IxneVio.LoadData(SQL, "BHistory", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        txtSum.Clear()
        Dim v
        Try
            ' Runs with the parameters set by the last OK. A SUM over no rows returns DBNull,
            ' which is shown as 0.
            v = cmd.ExecuteScalar
            If IsNothing(v) OrElse IsDBNull(v) Then v = 0
            txtSum.Text = v
        Catch ex As System.Data.SqlClient.SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "حسابداری فارس")
            Exit Sub
        End Try
        ' The opening row carries the prior sum as both Amount and Mandeh. Since the grid was just
        ' cleared it is row 0, which dgv_RowsAdded leaves unchanged. For example, a prior sum of
        ' 1,000 starts the balance at 1,000.
        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "موجودي از قبل", 0L, cboBName.Text, 0L, "" _
                           , Val(txtSum.Text.Replace(",", "")), Val(txtSum.Text.Replace(",", "")))
        Dim c As Object = String.Empty
        Dim d As Object = String.Empty
        Dim BID = cboBName.SelectedValue
        MouseWait()
        For Each ro As DataRow In ds.Tables("BHistory").Rows
            ' txtSum ends as the closing balance. Its TextChanged formatting adds thousands
            ' separators, which is why every read strips commas first.
            txtSum.Text = Val(txtSum.Text.Replace(",", "")) + ro("Amount")
            ' c picks the operation label: negative amounts depend on pass mode, other amounts get
            ' the deposit label.
            If ro("Amount") < 0 Then
                If chkPass.Checked Then
                    c = "پاس شدن چک"
                Else
                    c = "کشیدن چک"
                End If
            Else
                c = "واریز به حساب"
            End If
            d = ""
            ' d first takes the matching Babat text from the shared dsAccounting table. The Select
            ' below then overrides it for positive DIDs, and for DIDs -4 and -44 by the amount's
            ' sign.
            For Each rx As DataRow In dsAccounting.Tables("Babat").Rows
                If ro("DID") = rx("DID") Then
                    d = rx("Babat")
                    Exit For
                End If
            Next
            Select Case ro("DID")
                Case Is > 0
                    d = "هزینه/درآمد"
                Case -4, -44
                    If ro("Amount") > 0 Then
                        d = "واریز به حساب"
                    Else
                        d = "واریز به حساب شرکت"
                    End If
            End Select
            ' A positive RCID overrides both labels whatever was chosen above.
            If ro("RCID") > 0 Then
                c = "پاس کردن چک دریافتی"
                d = "پاس کردن چک دریافتی"
            End If
            ' The date column shows RDate, or RRDate in pass mode.
            Dim rr = ro("RDate")
            If chkPass.Checked Then rr = ro("RRDate")

            ' Mandeh is inserted as 0 and then replaced by the running balance in dgv_RowsAdded.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, c, ro("SerialNo"), ro("BName"), ro("SanadID"), rr _
                        , ro("Amount"), 0, ro("RCID"), ro("BBID"), ro("PName"), d, ro("Description"), ro("ToCardNo"), ro("FollowUpNo"), ro("DID"), ro("ID"))
        Next
        MouseUnWait()
        ' Restores the bank selection saved before the loop. PerformClick on cancel then hides the
        ' filter panel.
        cboBName.SelectedValue = BID
        btnCancel.PerformClick()
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' For rows after the first, the new balance is this row's amount plus the previous row's
        ' Mandeh. For example, a previous balance of 1,000 and an amount of -250 give 750.
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If

        Dim rowBalance = Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
        If e.RowIndex > 0 Then
            rowBalance += Val(dgv.Rows(e.RowIndex - 1).Cells("Mandeh").Value.ToString.Replace(",", ""))
            dgv.Rows(e.RowIndex).Cells("Mandeh").Value = rowBalance
        End If
        IxneVio.SelRow(sender, e.RowIndex)
    End Sub

    Private Sub txtFSanadID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtTSanadID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub chkIDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkPass.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkSanadID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtFSanadID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTSanadID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The report folder is the database file's directory with its last five characters
        ' removed, followed by "\Reports".
        Dim ccsb = New System.Data.SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim path = System.IO.Path.GetDirectoryName(ccsb.AttachDBFilename)
        path = path.Substring(0, path.Length - 5)
        ' The rows added below follow the same column order as the name|type list passed here.
        PrintTable(ds, "bht", "Amaliat|String",
                   "SerialNo|String",
                   "BName|String",
                   "SanadID|Int64",
                   "IDate|String",
                   "Amount|String",
                   "Mandeh|String",
                   "PName|String",
                   "Babat|String",
                   "Description|String")
        ' All-rows printing takes every visible row and reports txtSum, the closing balance. The
        ' selected-rows branch instead totals only the selected rows.
        If sender Is mnuAllRows Then
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible Then ds.Tables("bht").Rows.Add(r.Cells("Amaliat").Value,
                   r.Cells("SerialNo").Value,
                   r.Cells("BName").Value,
                   r.Cells("SanadID").Value.ToString.Replace(",", ""),
                   r.Cells("RDate").Value,
                   Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                   Format(Val(r.Cells("Mandeh").Value.ToString.Replace(",", "")), "###,0.####"),
                   r.Cells("PName").Value,
                   r.Cells("Babat").Value,
                   r.Cells("Description").Value)
            Next
            frmCReporting.Reporting(path & "\Reports", "bht", ds.Tables("bht"),
                                    "IDate=" & frmMain.lblNow.Text & "&BName=" & Text & "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text)
        Else
            ' txtSum.Tag accumulates the selected amounts. For example, selecting 500 and -200
            ' reports a Sum of 300.
            txtSum.Tag = 0
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible AndAlso r.Selected Then
                    ds.Tables("bht").Rows.Add(r.Cells("Amaliat").Value,
                            r.Cells("SerialNo").Value,
                            r.Cells("BName").Value,
                            r.Cells("SanadID").Value.ToString.Replace(",", ""),
                            r.Cells("RDate").Value,
                            Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                            Format(Val(r.Cells("Mandeh").Value.ToString.Replace(",", "")), "###,0.####"),
                            r.Cells("PName").Value,
                            r.Cells("Babat").Value,
                            r.Cells("Description").Value)
                    txtSum.Tag += Val(r.Cells("Amount").Value.ToString.Replace(",", ""))
                End If
            Next
            frmCReporting.Reporting(path & "\Reports", "bht", ds.Tables("bht"),
                                    "IDate=" & frmMain.lblNow.Text & "&BName=" & Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####"))
        End If
        InsertToLog("چاپ  " & Text + " " + dgv.Tag, 6)
    End Sub

    Private Function FillcboBName() As Boolean
        ' The bank list is reloaded on each MeIni call. If the load fails, MeIni stops before the
        ' form is shown.
        If Not IxneVio.LoadData("select BName,ID from Bank order by BName", "BName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboBName, ds.Tables("BName"), "BName", "ID", False)
        Return True
    End Function

End Class
