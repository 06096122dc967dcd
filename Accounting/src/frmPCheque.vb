Option Compare Text

Imports System.Data.SqlClient

''' <summary>
''' Paid cheques: the BHistory rows with a negative amount (vewPCheque1), each with its passing
''' record when there is one (vewPCheque2, from OBHistory). As a list it is an MDI child; PCOut opens
''' a new instance as a picker that moves the chosen rows into frmPCOut.
''' </summary>
Public Class frmPCheque
    ''' <summary>
    ''' The query btnRefresh loads. MeIni sets the default list, btnOK builds it from the filter, and
    ''' frmMain's due-cheque alert sets its own before clicking btnRefresh.
    ''' </summary>
    Friend SQL As String
    Dim ds As New DataSet

    Private Const SelectPCheque As String = "SELECT vewPCheque1.*,vewPCheque2.* FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = vewPCheque2.BHID "

#Region "MeIni"
    Friend Sub MeIni()
        If Not RCheck(CurrentUser_Value, 500, True) Then Exit Sub
        Call InsertToLog("مشاهده ی چک های پرداختی ", 11)

        MdiParent = frmMain
        Call FormSettings(Me, False, 0)
        Call GridSettings(dgv, False)

        ' A DBNull ID applies no state filter.
        If ds.Tables.Contains("State") Then ds.Tables.Remove("State")
        ds.Tables.Add("State")
        ds.Tables("State").Columns.Add("State", GetType(String))
        ds.Tables("State").Columns.Add("ID", GetType(Integer))
        ds.Tables("State").Rows.Add("هیچکدام", DBNull.Value)
        ds.Tables("State").Rows.Add("پاس نشده", Enums.PayChequeState.UnPassed)
        ds.Tables("State").Rows.Add("پاس شده", Enums.PayChequeState.Passed)
        RefreshDataSource(cboState, ds.Tables("State"), "State", "ID", False)

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        If ds.Tables.Contains("Date") Then ds.Tables.Remove("Date")
        ds.Tables.Add("Date")
        ds.Tables("Date").Columns.Add("Date", GetType(String))
        ds.Tables("Date").Columns.Add("ID", GetType(String))
        ds.Tables("Date").Rows.Add("تاریخ", "IDate")
        ds.Tables("Date").Rows.Add("سررسید", "RDate")
        ds.Tables("Date").Rows.Add("تاریخ پاس", "OIDate")
        RefreshDataSource(cboDate, ds.Tables("Date"), "Date", "ID", False)

        If Not FillcboPName() Then Exit Sub
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left

        ' Until the filter is confirmed, Refresh lists the cheques issued today.
        SQL = String.Format(SelectPCheque & "where vewPCheque1.Amount<0 AND ID NOT IN(select ISNULL(OriginalChequeID,0) from BHistory) AND IDate='{0}'", frmMain.lblNow.Text)
        dgv.Tag = "از " + frmMain.lblNow.Text + " تا " + frmMain.lblNow.Text

        dgv.Font = New System.Drawing.Font(Me.Font.Name, 10, FontStyle.Regular)

        MyBase.Show()
    End Sub
#End Region

    ''' <summary>
    ''' Picker mode for frmPCOut. Returned lists the cheques paid to this person that were neither
    ''' passed nor already returned, outside this sanad. Otherwise it lists the returned cheques (the
    ''' positive rows that carry an OriginalChequeID) that were not paid out again, outside this sanad.
    ''' </summary>
    Friend Sub PCOut(ByVal SanadID As Long, Optional ByVal PID As Long = 0, Optional ByVal Returned As Boolean = False)
        If Not CYear Then Exit Sub
        Call GridSettings(dgv, False)
        Dim strSQL = String.Empty
        If Returned Then
            strSQL = String.Format(SelectPCheque & "where vewPCheque1.Amount<0 AND vewPCheque2.BHID IS NULL AND SanadID<>{0} AND PID={1} AND ID NOT IN(select ISNULL(OriginalChequeID,0) from BHistory) ORDER BY ID", SanadID, PID)
        Else
            strSQL = String.Format(SelectPCheque & "where vewPCheque1.Amount>0 AND ISNULL(OriginalChequeID,0)>0 AND SanadID<>{0} AND ID NOT IN(select ISNULL(OriginalChequeID,0) from BHistory) ORDER BY ID", SanadID)
        End If

        ' Only a load failure stops here. An empty list is still shown.
        If dgvRowsAdd(strSQL) < 0 Then Exit Sub

        Me.StartPosition = FormStartPosition.CenterScreen
        gbxFilter.Visible = False
        tls.Visible = False
        btnSelect.Visible = True
        dgv.Top = 0
        dgv.Height = dgv.Height + (tls.Height - 1)
        dgv.MultiSelect = True
        Using Me : ShowDialog() : End Using
    End Sub

    Private Sub frmPCheque_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not Me.Modal Then Call FormSettings(Me, True, 0)
        Call GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' In picker mode a double-click on a data row selects it.
        If btnSelect.Visible AndAlso e.RowIndex > -1 Then btnSelect.PerformClick()
    End Sub

    ''' <summary>
    ''' As in frmRCheque: the selected rows are detached from this grid and moved into frmPCOut, whose
    ''' columns are rebuilt in this grid's order because moved cells line up by index.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim SelRows(dgv.SelectedRows.Count - 1) As DataGridViewRow
        dgv.SelectedRows.CopyTo(SelRows, 0)
        dgv.Rows.Clear()
        frmPCOut.dgv.Rows.Clear() : frmPCOut.txtSum.Clear()
        frmPCOut.dgv.Columns.Clear()

        For Each cl As DataGridViewColumn In dgv.Columns
            frmPCOut.dgv.Columns.Add(cl.Name, cl.HeaderText)
            frmPCOut.dgv.Columns(frmPCOut.dgv.ColumnCount - 1).Visible = cl.Visible
        Next
        frmPCOut.dgv.Columns("OSanadID").Width = 120

        frmPCOut.dgv.Rows.AddRange(SelRows)
        For i As Integer = 0 To SelRows.Length - 1
            frmPCOut.txtSum.Text = Val(frmPCOut.txtSum.Text.Replace(",", "")) + Val(SelRows(i).Cells("Amount").Value.ToString.Replace(",", ""))
        Next
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' In picker mode the toolstrip is hidden, so the handler is called directly.
        If e.KeyCode = Keys.F3 Then btnSearch_Click(btnSearch, EventArgs.Empty)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    ''' <summary>
    ''' A cheque falling due between today and PCDate days ahead (default 7, the setting the start-up
    ''' alert uses) is shown red. Each added row also goes into the running total.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        Dim RDate As String = Convert.ToString(dgv.Rows(e.RowIndex).Cells("RDate").Value)
        If RDate >= frmMain.lblNow.Text AndAlso RDate <= DaysAhead(CInt(GetRegistryValue("Settings", "PCDate", 7))) AndAlso
            Convert.ToString(dgv.Rows(e.RowIndex).Cells("StateD").Value) <> "پاس شده" Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.Orange
        End If

        Call SelRow(sender, e.RowIndex)

        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
    End Sub

    ''' <summary>
    ''' Today plus Days as a Persian "yyyy/MM/dd" date, comparable as text with RDate.
    ''' </summary>
    Private Function DaysAhead(ByVal Days As Integer) As String
        Dim pc As New Globalization.PersianCalendar
        Dim d As Date = Now.AddDays(Days)
        Return pc.GetYear(d).ToString("0000") & "/" & pc.GetMonth(d).ToString("00") & "/" & pc.GetDayOfMonth(d).ToString("00")
    End Function

    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Call Radif(sender, False)
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    ''' <summary>
    ''' Builds SQL from the filter and loads it. Cheques that were returned (their ID is another row's
    ''' OriginalChequeID) are left out, as frmRCheque leaves out replaced cheques.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then btnFilter.PerformClick() : Exit Sub
        If Not CheckDate(mskTDate) Then btnFilter.PerformClick() : Exit Sub

        ' This caption is passed to the report as its Filter text.
        dgv.Tag = "از " + mskFDate.SelectedDate + " تا " + mskTDate.SelectedDate

        ' {0} is a column name from cboDate's ID column.
        Dim strSQL = String.Format(SelectPCheque &
         "where vewPCheque1.Amount<0 AND ID NOT IN(select ISNULL(OriginalChequeID,0) from BHistory) AND {0} <='{1}' and {0} >='{2}' and",
        cboDate.SelectedValue, mskTDate.SelectedDate, mskFDate.SelectedDate)
        If cboPName.SelectedValue IsNot Nothing Then strSQL += " PID=" + ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID").ToString + " and"
        If cboState.SelectedValue IsNot DBNull.Value Then
            If cboState.SelectedValue = Enums.PayChequeState.Passed Then
                strSQL += " (vewPCheque2.BHID IS NOT NULL OR ISNULL(State,0)=1) and"
            Else
                strSQL += " vewPCheque2.BHID IS NULL AND ISNULL(State,0)=0 and"
            End If
        End If
        ' Removes the trailing " and".
        If strSQL.EndsWith("and") Then strSQL = strSQL.Remove(strSQL.Length - 4)
        SQL = strSQL & " ORDER BY RDate"

        btnRefresh_Click(sender, EventArgs.Empty)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Cleared here because RowsAdded adds every loaded amount to txtSum.
        txtSum.Clear()
        dgv.Rows.Clear()
        If dgvRowsAdd(SQL) < 0 Then Exit Sub
        btnCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Appends to the grid. Returns -1 when loading fails, otherwise the number of rows loaded. The
    ''' amount is shown without its sign. A cheque counts as passed when it has a passing record or
    ''' its own State is 1 (a bank document paid at once).
    ''' </summary>
    Private Function dgvRowsAdd(ByVal strSQL As String) As Integer
        If Not LoadData(strSQL, "PCheque", ds, cnnAccounting, True) Then Return -1
        For Each dr As DataRow In ds.Tables("PCheque").Rows
            Dim Passed As Boolean = Not IsDBNull(dr("BHID")) OrElse Val(dr("State").ToString) = 1
            Dim OriginalChequeID As Long = Val(dr("OriginalChequeID").ToString)
            If OriginalChequeID < 0 Then OriginalChequeID = 0
            ' The values must follow the designer's column order; there are 25 of them.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("SanadID"), dr("SerialNo"), Math.Abs(Val(dr("Amount").ToString)), dr("IDate"), dr("RDate"),
                         dr("PID"), dr("BHPName").ToString & dr("PName").ToString, dr("BID"), dr("BName"), dr("DID"), FnBabat(dr("DID")),
                         Val(dr("State").ToString) = 1, IIf(Passed, "پاس شده", "پاس نشده"), 0, dr("Comment"), dr("Description"),
                         OriginalChequeID > 0, OriginalChequeID, Val(dr("OSanadID").ToString), dr("OIDate").ToString, 0, String.Empty,
                         dr("ODescription").ToString, dr("ID"))
        Next
        Return ds.Tables("PCheque").Rows.Count
    End Function

    ''' <summary>
    ''' Any positive DID is an expense/income document; the others are named in the cached Babat
    ''' table. An unknown DID gives an empty string.
    ''' </summary>
    Private Function FnBabat(ByVal DID As Long) As String
        If DID > 0 Then Return "هزینه/درآمد"
        For Each dr As DataRow In dsAccounting.Tables("Babat").Rows
            If DID = dr("DID") Then Return dr("Babat")
        Next
        Return String.Empty
    End Function

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible = True Then
            gbxFilter.Controls(0).Focus()
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim ConnStr As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim DPath As String = IO.Path.GetDirectoryName(ConnStr.AttachDBFilename)
        ' Drops the last five characters of the database folder, as the other lists do.
        DPath = DPath.Substring(0, DPath.Length - 5)

        ' The column list must match the order of the values added to pch below.
        PrintTable(ds, "pch", {"SanadID|Int64", "SerialNo|String", "Amount|String", "IDate|String", "RDate|String",
                   "BName|String", "PName|String", "Babat|String", "StateD|String", "Comment|String", "Description|String", "OSanadID|Int64", "OIDate|String"})

        ' For a selection the printed sum is the total of the selected amounts.
        txtSum.Tag = 0
        For Each row As DataGridViewRow In dgv.Rows
            If Not row.Visible Then Continue For
            If sender Is mnuSelectedRows AndAlso Not row.Selected Then Continue For
            ds.Tables("pch").Rows.Add(row.Cells("SanadID").Value.ToString.Replace(",", ""), row.Cells("SerialNo").Value, Format(Val(row.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
               row.Cells("IDate").Value, row.Cells("RDate").Value, row.Cells("BName").Value, row.Cells("PName").Value,
               row.Cells("Babat").Value, row.Cells("StateD").Value, row.Cells("Comment").Value, row.Cells("Description").Value,
               row.Cells("OSanadID").Value.ToString.Replace(",", ""), row.Cells("OIDate").Value)
            txtSum.Tag += Val(row.Cells("Amount").Value.ToString.Replace(",", ""))
        Next
        frmCReporting.Reporting(DPath + "\Reports", "pch", ds.Tables("pch"),
                                "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####"))
        InsertToLog("چاپ  " + Me.Text + " " + dgv.Tag, 11)
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        Call FormatCur(sender, False, True)
    End Sub

    Private Sub cboDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDate.KeyPress, cboState.KeyPress, mskFDate.KeyPress, mskTDate.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.Enter
        Call Sel(sender)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim
        ' Text that matches no person is cleared, because btnOK ignores it.
        If IsNothing(cboPName.SelectedValue) Then sender.Text = String.Empty
    End Sub

    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Function FillcboPName() As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False
        ds.Tables("PName").PrimaryKey = New DataColumn(0) {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function
End Class
