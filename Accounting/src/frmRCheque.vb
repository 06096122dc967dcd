' Lists received cheques in a grid built from the vewRCheque1 and vewRCheque2 views, and offers
' filtering, printing, SMS, passing and editing of the rows shown. MeIni opens the form as a
' non-modal MDI child for browsing. RCOut opens it modally with the filter and toolbar hidden and
' btnSelect shown, so the chosen rows are handed to frmRCOut. Every load goes through dgvRowsAdd,
' which appends grid rows, and the RowsAdded handler colours due-soon rows and adds each amount to
' txtSum, so callers clear both before a fresh load. The DataSet ds is shared by all handlers: it
' holds the lookup tables "State", "Date" and "PName", the result table "RCheque" and the print
' table "rch". Option Compare Text makes this file's string comparisons, including the
' RDate-against-today checks, case-insensitive.
Option Compare Text

Imports ZalleNix.Utility
Imports System.Data.SqlClient

Public Class frmRCheque
    ''' <summary>
    ''' Owned by this form and disposed in FormClosed, so a form instance cannot be reopened after
    ''' closing.
    ''' </summary>
    Dim ds As New DataSet

#Region "MeIni"
    ''' <summary>
    ''' When SQL is given, the form is shown with the filter box hidden and rows loaded straight
    ''' from that query. If RCheck or FillcboPName fails, the method returns before Show and the
    ''' form never appears.
    ''' </summary>
    Friend Sub MeIni(Optional ByVal SQL As String = "")
        If Not RCheck(CurrentUser_Value, 600, True) Then Exit Sub
        Call InsertToLog("مشاهده ی چک های دریافتی ", 11)

        MdiParent = frmMain
        Call FormSettings(Me, False, 0)
        Call GridSettings(dgv, False)

        ' The table is dropped first so that a second MeIni on the same instance does not fail
        ' when adding a duplicate table name.
        If ds.Tables.Contains("State") Then ds.Tables.Remove("State")
        ds.Tables.Add("State")
        ds.Tables("State").Columns.Add("State", GetType(String))
        ds.Tables("State").Columns.Add("ID", GetType(Integer))
        ' The first row has a DBNull ID and means no state filter; btnOK_Click tests SelectedValue
        ' against DBNull.Value to skip the state clause.
        ds.Tables("State").Rows.Add("هیچکدام", DBNull.Value)
        ds.Tables("State").Rows.Add("دریافت شده", Enums.RecChequeState.Received)
        ds.Tables("State").Rows.Add("خرج شده", Enums.RecChequeState.Outed)
        ds.Tables("State").Rows.Add("پاس شده", Enums.RecChequeState.Passed)
        ds.Tables("State").Rows.Add("برگشت خورده", Enums.RecChequeState.Returned)
        ds.Tables("State").Rows.Add("نزد بانک", Enums.RecChequeState.InBank)
        RefreshDataSource(cboState, ds.Tables("State"), "State", "ID", False)

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' The ID values here are view column names, which btnOK_Click places directly into the
        ' WHERE clause as the column to range-filter.
        If ds.Tables.Contains("Date") Then ds.Tables.Remove("Date")
        ds.Tables.Add("Date")
        ds.Tables("Date").Columns.Add("Date", GetType(String))
        ds.Tables("Date").Columns.Add("ID", GetType(String))
        ds.Tables("Date").Rows.Add("تاریخ", "IDate")
        ds.Tables("Date").Rows.Add("سررسید", "RDate")
        ds.Tables("Date").Rows.Add("تاریخ دوم", "OIDate")
        RefreshDataSource(cboDate, ds.Tables("Date"), "Date", "ID", False)

        ' The stored person-filter setting is kept in cboPName.Tag. When it is not blank, typing
        ' in the combo narrows the list through cboPName_TextUpdate.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(CStr(cboPName.Tag)) Then Exit Sub
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate

        dtp.Value = Now

        ' Padding to 20 characters with "0" keeps Substring(14, 1) in range for a short strV. That
        ' single character converts to Boolean, so "1" enables the SMS button and "0" leaves it as
        ' designed.
        If strV.PadRight(20, "0").Substring(14, 1) Then btnSendSms.Enabled = True

        dgv.Font = New System.Drawing.Font(Me.Font.Name, 10, FontStyle.Regular)

        ' Rows are loaded only after Show, so the Me.Created guard in dgv_CellValueChanged no
        ' longer blocks recolouring.
        MyBase.Show()

        If Not String.IsNullOrWhiteSpace(SQL) Then
            ' Hides the filter box, because the caller's query replaces the filter.
            btnCancel.PerformClick()
            dgvRowsAdd(SQL)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Opens the form as a modal picker. With Returned, the INNER JOIN keeps only cheques that have
    ''' an out record for person OPID, that are not the original of another cheque, that are outside
    ''' sanad SanadID and whose ODID is not -9. Otherwise the LEFT JOIN keeps cheques with no out
    ''' record (OID null), outside SanadID and with State other than 4.
    ''' </summary>
    Friend Sub RCOut(ByVal SanadID As ULong, Optional ByVal OPID As ULong = 0, Optional ByVal Returned As Boolean = False)
        ' Nothing is shown when CYear is false.
        If Not CYear Then Exit Sub
        Call GridSettings(dgv, False)
        Dim SQL = String.Empty
        If Returned Then
            SQL = String.Format("SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 INNER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where ID not IN(select OriginalChequeID from RCheque)and " &
        " OSanadID<>{0} AND OPID={1} AND ODID<>-9 ORDER BY ID", SanadID, OPID)
        Else
            SQL = String.Format _
            ("SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where SanadID<>{0} AND OID is null and State<>4 ORDER BY ID", SanadID)
        End If

        ' A load failure (-1) aborts before the dialog opens; an empty result still opens it.
        If dgvRowsAdd(SQL) < 0 Then Exit Sub

        Me.StartPosition = FormStartPosition.CenterScreen
        btnUpdate.Visible = False
        btnRCPass.Visible = False
        gbxFilter.Visible = False
        tls.Visible = False
        btnSelect.Visible = True
        ' The filter box and toolbar are hidden, so the grid moves to the top and grows by the
        ' toolbar height.
        dgv.Top = 0
        ' First make the surrounding changes, then see the borader aparrence
        dgv.Height = dgv.Height + (tls.Height - 1)
        dgv.MultiSelect = True
        ' Using disposes the form when the dialog closes, so each RCOut call needs a fresh
        ' instance.
        Using Me : ShowDialog() : End Using
    End Sub

    ''' <summary>
    ''' Walks a replacement chain forward by recursion. The first call loads one cheque by ID, and
    ''' each later call loads the cheques whose OriginalChequeID is the ID in the last grid row. For
    ''' example, 5 replaced by 8 and 8 replaced by 12 loads 5, then 8, then 12, and stops when the
    ''' query for 12 returns no rows. Rows are appended because dgvRowsAdd never clears the grid,
    ''' and only the last row of each step is followed.
    ''' </summary>
    Private Sub RelatedRCheque(ByVal ID As ULong, ByVal OriginalChequeID As ULong)
        Dim SQL = "SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID"
        If OriginalChequeID = 0 Then
            SQL += String.Format(" where ID={0}", ID)
        Else
            SQL += String.Format(" where OriginalChequeID={0}", OriginalChequeID)
        End If
        If dgvRowsAdd(SQL) < 1 Then Exit Sub
        RelatedRCheque(0, dgv.Rows(dgv.RowCount - 1).Cells("ID").Value)
    End Sub

    Private Sub frmRCheque_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only the non-modal browsing form saves its window settings; the picker and chain-view
        ' dialogs do not.
        If Not Me.Modal Then Call FormSettings(Me, True, 0)
        Call GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgvRCheque_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' In picker mode a double-click on a data row (not the header, index -1) acts as
        ' btnSelect.
        If btnSelect.Visible Then  ' Then this form has opened to select items
            If e.RowIndex > -1 Then
                btnSelect.PerformClick()
            End If
            Exit Sub
        End If
        ' Else this form has opened to see cheques
        If e.RowIndex > -1 AndAlso btnRefresh.Enabled Then
            Dim ID, OID As Object
            ID = dgv.Rows(e.RowIndex).Cells("ID").Value
            ' Follows OriginalChequeID backwards to the first cheque of the chain. In each pass
            ' OID keeps the current ID, and ID becomes its original. A null, negative or zero
            ' original ends the loop, leaving OID at the root. Example: starting at 12, the
            ' originals are 8, then 5, then 0, so OID ends as 5.
            Do
                Using cmd As New SqlClient.SqlCommand With {.CommandText = "select OriginalChequeID from RCheque where ID=@ID", .Connection = cnnAccounting}
                    cmd.Parameters.AddWithValue("@ID", ID)
                    OID = ID
                    ID = cmd.ExecuteScalar
                    If IsNothing(ID) OrElse IsDBNull(ID) Then ID = 0
                    If ID < 0 Then ID = 0
                    If ID = 0 Then
                        Exit Do
                    End If
                End Using
            Loop
            Using frm As New frmRCheque
                frm.RelatedRCheque(OID, 0)
                frm.StartPosition = FormStartPosition.CenterScreen
                ' The new form is not shown yet, so its handler is called directly to hide the
                ' filter box.
                frm.btnCancel_Click(Nothing, EventArgs.Empty)
                frm.btnRefresh.Enabled = False
                frm.btnFilter.Enabled = False
                frm.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' The row may have been deleted by another user since loading, so its existence is
        ' rechecked before opening the editor.
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        Using cmd As New SqlClient.SqlCommand With {.CommandText = "select count(ID) from RCheque where ID=@ID", .Connection = cnnAccounting}
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            Dim Count = cmd.ExecuteScalar
            If IsNothing(Count) OrElse IsDBNull(Count) Then Count = 0
            If Count = 0 Then
                MsgBox("امکان اصلاح این رکورد وجود ندارد" + vbCrLf + "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
                Exit Sub
            End If
        End Using

        ' The Tag is set before MeIni so that frmRCInsert opens in update mode for the selected
        ' row.
        frmRCInsert.Tag = "Update"
        frmRCInsert.MeIni(False)
    End Sub

    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Sel(sender)
    End Sub
    Private Sub cboDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDate.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboState_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboState.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' The selected rows are copied out first, and this grid is then cleared, because a
        ' DataGridViewRow still attached to one grid cannot be added to another.
        Dim SelRows(dgv.SelectedRows.Count - 1) As DataGridViewRow
        dgv.SelectedRows.CopyTo(SelRows, 0)
        dgv.Rows.Clear()
        frmRCOut.dgv.Rows.Clear() : frmRCOut.txtSum.Clear()
        ' frmRCOut's columns are rebuilt by name, header and visibility from this grid, so the
        ' moved rows' cells line up with them.
        frmRCOut.dgv.Columns.Clear()

        For Each cl As DataGridViewColumn In dgv.Columns
            frmRCOut.dgv.Columns.Add(cl.Name, cl.HeaderText)
            frmRCOut.dgv.Columns(frmRCOut.dgv.ColumnCount - 1).Visible = cl.Visible
        Next
        frmRCOut.dgv.Columns("OSanadID").Width = 120

        frmRCOut.dgv.Rows.AddRange(SelRows)
        For i As Integer = 0 To SelRows.Length - 1
            ' Amounts carry thousands separators, so commas are removed before Val. For example,
            ' "1,500,000" plus "250,000" gives 1750000.
            frmRCOut.txtSum.Text = Val(frmRCOut.txtSum.Text.Replace(",", "")) + Val(SelRows(i).Cells("Amount").Value.ToString.Replace(",", ""))
        Next
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRCPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRCPass.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' A cheque that already has an out sanad (OSanadID above 0) cannot be passed.
        If Val(dgv.SelectedRows(0).Cells("OSanadID").Value.ToString.Replace(",", "")) > 0 Then Exit Sub
        Using cmd As New SqlClient.SqlCommand With {.CommandText = "select count(ID) from RCheque where ID=@ID", .Connection = cnnAccounting}
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            Dim Count = cmd.ExecuteScalar
            If IsNothing(Count) OrElse IsDBNull(Count) Then Count = 0
            If Count < 1 Then
                MsgBox("امکان اصلاح این رکورد وجود ندارد" + vbCrLf + "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
                Exit Sub
            End If
        End Using

        ' RDate and today's date are compared as text, which matches date order only while both
        ' use the same fixed-width format.
        If (dgv.SelectedRows(0).Cells("RDate").Value > frmMain.lblNow.Text) Then
            MsgBox("موعد سررسيد چك هنوز نرسيده است", MsgBoxStyle.Critical, "حسابداری نمونه")
            Exit Sub
        End If
        ' frmRCPass receives the selected cheque's BID.
        frmRCPass.MeIni(dgv.SelectedRows(0).Cells("BID").Value)
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If (Me.Modal = False) Then
            ' In the non-modal form F3 clicks btnSearch. In the modal form the handler is called
            ' directly, which works whether or not btnSearch can be clicked there.
            If e.KeyCode = Keys.F3 Then
                btnSearch.PerformClick()
            End If
        End If
        If (Me.Modal = True) Then
            If (e.KeyCode = Keys.F3) Then
                btnSearch_Click(btnSearch, New System.EventArgs())
            End If
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
    Private Sub dgv_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellValueChanged
        ' Skips changes made while the form is still being built.
        If Not Me.Created Then Exit Sub
        ' Marks rows due between today and today plus the RCDate setting (7 days by default),
        ' compared as text; other rows are reset to default colours.
        If dgv.Rows(e.RowIndex).Cells("RDate").Value >= frmMain.lblNow.Text AndAlso dgv.Rows(e.RowIndex).Cells("RDate").Value <=
       dtp.Value.AddDays(CInt(GetRegistryValue("Settings", "RCDate", 7))).ToString Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.Orange
        Else
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.Empty
        End If
    End Sub
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Same due-soon colouring as CellValueChanged; no reset is needed because a new row starts
        ' with default colours.
        If dgv.Rows(e.RowIndex).Cells("RDate").Value >= frmMain.lblNow.Text AndAlso dgv.Rows(e.RowIndex).Cells("RDate").Value <=
            dtp.Value.AddDays(CInt(GetRegistryValue("Settings", "RCDate", 7))).ToString Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.Orange
        End If

        Call SelRow(sender, e.RowIndex)

        ' Adds one row's amount per event, which matches dgvRowsAdd inserting a single row at a
        ' time. Example: "1,000" plus a row of 500 gives 1500.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
    End Sub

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
    ''' Builds the filter query. It shows only the latest cheque of each chain (IDs not used as an
    ''' OriginalChequeID) whose chosen date column lies inclusively between the from and to dates.
    ''' Each optional clause ends with " and", and the trailing " and" (4 characters) or " where" (6
    ''' characters) is trimmed at the end.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then btnFilter.PerformClick() : Exit Sub
        If Not CheckDate(mskTDate) Then btnFilter.PerformClick() : Exit Sub

        ' The filter text in dgv.Tag is reused by printing and the print log entry.
        dgv.Tag = "از " + mskFDate.SelectedDate + " تا " + mskTDate.SelectedDate 'Report

        Dim SQL = String.Format _
        ("SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID " & _
         "where ID not IN(select OriginalChequeID from RCheque) AND {0} <='{1}' and {0} >='{2}' and",
        cboDate.SelectedValue, mskTDate.SelectedDate, mskFDate.SelectedDate)
        ' The combo's value is the person Code, so the person ID is found through the PName
        ' table's primary key on Code.
        If cboPName.SelectedValue IsNot Nothing Then SQL += " PID=" + ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID").ToString + " and"
        If cboState.SelectedValue IsNot DBNull.Value Then
            ' Value 1 selects cheques with an out record whose ODID is not -9; value 2 selects
            ' those with ODID -9. Any other state filters on State among cheques with no out
            ' record.
            Select Case cboState.SelectedValue
                Case 1
                    SQL += " OID is not null and ODID<>-9 and"
                Case 2 'Pass
                    SQL += " OID is not null and ODID=-9 and"
                Case Else
                    SQL += " OID is null and State=" & cboState.SelectedValue & " and"
            End Select
        End If
        ' Example: with no person and no state, the SQL ends "...>='from' and", and removing the
        ' last 4 characters drops " and".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)

        ' RowsAdded adds to txtSum and dgvRowsAdd appends, so both are emptied first.
        txtSum.Clear()
        dgv.Rows.Clear()
        ' On a failed load the filter box stays open.
        If dgvRowsAdd(SQL) < 0 Then Exit Sub
        btnCancel.PerformClick()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        btnOK_Click(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Loads SQL into ds table "RCheque" and appends one grid row per record. It returns -1 on load
    ''' failure and otherwise the record count, so 0 means an empty result.
    ''' </summary>
    Private Function dgvRowsAdd(ByVal SQL As String) As Integer
        If Not LoadData(SQL, "RCheque", ds, cnnAccounting, True) Then Return -1
        Dim Babs = String.Empty, strState = String.Empty, ODBabs = String.Empty
        For Each dr As DataRow In ds.Tables("RCheque").Rows
            Babs = FnBabat(dr("DID"))
            ' Cheques with an out record take their state text and second babat from ODID; the
            ' others take their state from State alone.
            If Not IsDBNull(dr("ODID")) Then
                ODBabs = FnBabat(dr("ODID")) : strState = FnStateD(dr("ODID"), dr("State"))
            Else
                ODBabs = String.Empty : strState = FnStateD(0, dr("State"))
            End If
            ' Negative OriginalChequeID values are shown as 0.
            If Val(dr("OriginalChequeID")) < 0 Then dr("OriginalChequeID") = 0
            ' The value order must match the grid's column order: the row number first,
            ' OriginalChequeID twice and ID last. Val and ToString turn the null out-record
            ' columns from the LEFT JOIN into 0 or empty text.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("SanadID"), dr("SerialNo"),
           dr("Amount"), dr("IDate"), dr("RDate"), dr("BName"), dr("AccountNo"), dr("AccountOwner"), dr("PID"), dr("RCPName") & dr("PName"), dr("MTel"), Babs,
           dr("State"), strState, dr("BID"), dr("BBName"), dr("Description"), dr("OriginalChequeID"), dr("OriginalChequeID"), dr("DID"), dr("OID"),
           Val(dr("OSanadID").ToString), dr("OIDate").ToString, Val(dr("OPID").ToString),
           dr("ORCPName").ToString + dr("OPName").ToString, ODBabs, dr("ODescription").ToString, Val(dr("ODID").ToString), dr("ID"))
        Next
        Return ds.Tables("RCheque").Rows.Count
    End Function

    ''' <summary>
    ''' An ODID of -9 maps to the passed text and any other non-zero ODID to the spent text. A zero
    ''' ODID maps the State value through the enum, and an unmatched state gives an empty string.
    ''' </summary>
    Private Function FnStateD(ByVal ODID As Long, ByVal State As UInteger) As String
        Dim RetStr As String = String.Empty
        Select Case ODID
            Case -9
                RetStr = "پاس شده"
            Case 0
                Select Case State
                    Case Enums.RecChequeState.Received
                        RetStr = "دریافت شده"
                    Case Enums.RecChequeState.Outed
                        RetStr = "خرج شده"
                    Case Enums.RecChequeState.Passed
                        RetStr = "پاس شده"
                    Case Enums.RecChequeState.Returned
                        RetStr = "برگشت خورده"
                    Case Enums.RecChequeState.InBank
                        RetStr = "نزد بانک"
                End Select
            Case Else
                RetStr = "خرج شده"
        End Select
        Return RetStr
    End Function

    ''' <summary>
    ''' A positive DID is looked up by query in HType; any other DID is matched against the Babat
    ''' table in dsAccounting. The loop is entered only when that table has rows, and no match
    ''' returns an empty string.
    ''' </summary>
    Private Function FnBabat(ByVal DID As Long) As String
        Dim RetStr As String = String.Empty
        For Each dr As DataRow In dsAccounting.Tables("Babat").Rows
            If DID > 0 Then
                Using cmd As New SqlClient.SqlCommand With {.CommandText = "select HName from HType where ID=@ID", .Connection = cnnAccounting}
                    cmd.Parameters.AddWithValue("@ID", DID)
                    RetStr = cmd.ExecuteScalar
                End Using

                Exit For
            Else
                If DID = dr("DID") Then
                    RetStr = dr("Babat")
                    Exit For
                End If
            End If
        Next
        Return RetStr
    End Function

    Private Sub chkPName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cboPName.Enabled = sender.Checked
    End Sub

    Private Sub chkState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cboState.Enabled = sender.Checked
    End Sub

    Private Sub chkPName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkState_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the bottom panel and toolbar are disabled, and Escape is
        ' routed to btnCancel instead of btnClose.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible = True Then
            gbxFilter.Controls(0).Focus()
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    ''' <summary>
    ''' Fills ds table "rch" with either the visible rows or the visible selected rows, and passes
    ''' it to frmCReporting with the date, filter text and sum as parameters.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim ConnStr As New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        ' The report folder is derived from the directory of the database file named in the
        ' connection string.
        Dim DPath As String = IO.Path.GetDirectoryName(ConnStr.AttachDBFilename)
        ' Drops the last five characters of that directory before appending "\Reports".
        DPath = DPath.Substring(0, DPath.Length - 5)

        PrintTable(ds, "rch", {"SanadID|Int64", "SerialNo|String", "Amount|String", "IDate|String", "RDate|String", _
                   "BName|String", "PName|String", "Babat|String", "StateD|String", "Description|String", "OSanadID|Int64", "OIDate|String", "OPName|String", "OBabat|String", "ODescription|String"})

        If sender Is mnuAllRows Then
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible Then ds.Tables("rch").Rows.Add(row.Cells("SanadID").Value.ToString.Replace(",", ""), row.Cells("SerialNo").Value, Format(Val(row.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), _
                   row.Cells("IDate").Value, row.Cells("RDate").Value, row.Cells("BName").Value, row.Cells("PName").Value, _
                   row.Cells("Babat").Value, row.Cells("StateD").Value, row.Cells("Description").Value, row.Cells("OSanadID").Value.ToString.Replace(",", ""), _
                   row.Cells("OIDate").Value, row.Cells("OPName").Value, row.Cells("OBabat").Value, row.Cells("ODescription").Value)
            Next
            frmCReporting.Reporting(DPath + "\Reports", "rch", ds.Tables("rch"),
                                    "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text)
        Else
            ' txtSum.Tag serves as the accumulator for the selected rows' sum, because txtSum
            ' itself holds the total of all loaded rows.
            txtSum.Tag = 0
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible AndAlso row.Selected Then
                    ds.Tables("rch").Rows.Add(row.Cells("SanadID").Value.ToString.Replace(",", ""), row.Cells("SerialNo").Value, Format(Val(row.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), _
                       row.Cells("IDate").Value, row.Cells("RDate").Value, row.Cells("BName").Value, row.Cells("PName").Value, _
                       row.Cells("Babat").Value, row.Cells("StateD").Value, row.Cells("Description").Value, row.Cells("OSanadID").Value.ToString.Replace(",", ""), _
                       row.Cells("OIDate").Value, row.Cells("OPName").Value, row.Cells("OBabat").Value, row.Cells("ODescription").Value)
                    txtSum.Tag += Val(row.Cells("Amount").Value.ToString.Replace(",", ""))
                End If
            Next
            frmCReporting.Reporting(DPath + "\Reports", "rch", ds.Tables("rch"),
                                    "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####"))
        End If
        ' The print is logged together with the filter text from dgv.Tag.
        InsertToLog("چاپ  " + Me.Text + " " + dgv.Tag, 11)
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        Call FormatCur(sender, False, True)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Sel(sender)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.Enter
        Call Sel(sender)
    End Sub
    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        ' Text that does not resolve to a list item is cleared, so a filter never runs on text
        ' that matches no person.
        sender.Text = sender.Text.Trim
        If IsNothing(cboPName.SelectedValue) Then sender.Text = String.Empty
    End Sub
    Private Sub cboPName_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        ' On Enter, numeric text with no selection is treated as a person Code. The full list is
        ' rebound (it may hold a filtered view), and that code is selected. Example: "1024"
        ' selects the person with Code 1024; if there is none, the typed text is put back.
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(sender.Text) Then
                cboPName.Text = cboPName.Text.Trim
                If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text) Then
                    Dim txt = cboPName.Text
                    If cboPName.DataSource IsNot ds.Tables("PName") Then _
                    RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
                    If Long.TryParse(txt, Nothing) Then cboPName.SelectedValue = CLng(txt)
                    If cboPName.SelectedValue Is Nothing Then cboPName.Text = txt
                End If
            End If
            Call FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Narrows the list to names containing the typed text. When nothing matches and a filtered
    ''' view is bound, the full list is restored. Rebinding replaces the text, so the typed text and
    ''' caret position are restored afterwards.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim strTmp As String = cboPName.Text
        If Not String.IsNullOrWhiteSpace(strTmp) Then
            Dim dv As New DataView(ds.Tables("PName"))
            dv.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(strTmp))
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code", True)
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If
        cboPName.Text = strTmp
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub
    Private Function FillcboPName(Optional ByVal FilterColName As String = Nothing) As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then _
            Return False
        ' The key on Code lets btnOK_Click map the combo's value to a person ID with Rows.Find.
        ds.Tables("PName").PrimaryKey = New DataColumn(0) {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function

    ''' <summary>
    ''' Builds one message per cheque from either all rows or the selected rows, skipping rows
    ''' without MTel. Nothing opens when no row has a number.
    ''' </summary>
    Private Sub mnuSmsAll_Click(sender As Object, e As EventArgs) Handles mnuSmsAll.Click, mnuSmsSelected.Click
        Dim dt As New DataTable()
        dt.Columns.Add("No", GetType(String))
        dt.Columns.Add("Comment", GetType(String))
        If sender Is mnuSmsAll Then
            For Each r As DataGridViewRow In dgv.Rows
                If String.IsNullOrWhiteSpace(Convert.ToString(r.Cells("MTel").Value)) Then Continue For
                dt.Rows.Add(r.Cells("MTel").Value, "با سلام" & vbCrLf &
                            "شما یک فقره چک بانک " & r.Cells("BName").Value & " به شماره چک " & r.Cells("SerialNo").Value & " به تاریخ " & r.Cells("RDate").Value & vbCrLf &
                            "و به مبلغ " & r.Cells("Amount").Value & " ریال دارید")
            Next
        Else
            For Each r As DataGridViewRow In dgv.SelectedRows
                If String.IsNullOrWhiteSpace(Convert.ToString(r.Cells("MTel").Value)) Then Continue For
                dt.Rows.Add(r.Cells("MTel").Value, "با سلام" & vbCrLf &
                            "شما یک فقره چک بانک " & r.Cells("BName").Value & " به شماره چک " & r.Cells("SerialNo").Value & " به تاریخ " & r.Cells("RDate").Value & vbCrLf &
                            "و به مبلغ " & r.Cells("Amount").Value & " ریال دارید")
            Next
        End If
        If dt.Rows.Count < 1 Then Exit Sub
        Using frm As New frmSydevioSms(dt, 3)
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Passes each selected row's RDate and Amount to frmRasGiri.
    ''' </summary>
    Private Sub btnRasGiri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRasGiri.Click
        Using frm As New frmRasGiri()
            For Each r As DataGridViewRow In dgv.SelectedRows
                frm.dgv.Rows.Add(r.Cells("RDate").Value, r.Cells("Amount").Value)
            Next
            frm.ShowDialog()
        End Using
    End Sub
End Class
