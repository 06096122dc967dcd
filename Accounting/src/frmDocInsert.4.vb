Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmDocInsert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True once this form has made the voucher's Sanad row itself (its first row of a new
    ''' voucher); closing without OK then removes it again.
    ''' </summary>
    Private NewSanad As Boolean
    ''' <summary>
    ''' The sum of the rows MeIni loaded before the form showed. The remainder passed in already
    ''' counts them, so only what changes after that moves txtMandeh.
    ''' </summary>
    Private LoadedSum As Double
    ''' <summary>
    ''' The grid column holding a row's own ID and the row's table, in the order a row is told
    ''' apart: a spent cheque carries its received cheque in RCID, so ORCID comes first. SHistory
    ''' links the row under the same column name.
    ''' </summary>
    Private ReadOnly RowTables(,) As String = {{"CHID", "CHistory"}, {"BHID", "BHistory"}, {"ORCID", "ORCheque"}, {"RCID", "RCheque"}, {"CrID", "Credit"},
                                               {"DcID", "Discount"}, {"HID", "Hazineh"}, {"FrID", "Furniture"}, {"MID", "Money"}}

    Private Function RowID(ByVal r As DataGridViewRow, ByVal Col As String) As Long
        Return Val(Convert.ToString(r.Cells(Col).Value))
    End Function

    ''' <summary>
    ''' A new voucher gets its Sanad row when its first row is added, so the row dialogs write
    ''' under its ID. Returns False when there is none.
    ''' </summary>
    Private Function SanadReady() As Boolean
        If Val(txtSanadID.Text) < 1 Then
            Dim PID As Long = Val(Convert.ToString(cboPName.SelectedValue))
            txtSanadID.Text = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, IIf(PID > 0, "", cboPName.Text.Trim), txtDescription.Text.Trim, Val(Convert.ToString(cboBabat.SelectedValue)), -1, 0, True)
            NewSanad = Val(txtSanadID.Text) > 0
        End If
        Return Val(txtSanadID.Text) > 0
    End Function

    ''' <summary>
    ''' The remainder: the one passed in, moved by every row added, edited or removed here.
    ''' </summary>
    Private Sub ShowMandeh()
        Dim Sum As Double = 0
        For Each r As DataGridViewRow In dgv.Rows
            If r.Visible Then Sum += CDbl(r.Cells("Amount").Value)
        Next
        txtMandeh.Text = Math.Round(CDbl(txtMandeh.Tag) + Sum - LoadedSum, 4)
    End Sub

    ''' <summary>
    ''' Takes a row out of the database: its own table row and its SHistory link.
    ''' </summary>
    Private Function DeleteRow(ByVal r As DataGridViewRow) As Boolean
        For i As Integer = 0 To RowTables.GetUpperBound(0)
            Dim ID As Long = RowID(r, RowTables(i, 0))
            If ID < 1 Then Continue For
            Try
                For Each q As String In {"delete from SHistory where SanadID=@SanadID and " & RowTables(i, 0) & "=@ID", "delete from " & RowTables(i, 1) & " where ID=@ID"}
                    Using cmd As New SqlCommand(q, cnnAccounting)
                        cmd.Parameters.AddWithValue("@SanadID", Val(txtSanadID.Text))
                        cmd.Parameters.AddWithValue("@ID", ID)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Catch ex As SqlException
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف ردیف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
                Return False
            End Try
            Exit For
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes a hidden "Update" row's old values back (the row dialogs that edit in place).
    ''' </summary>
    Private Sub RestoreRow(ByVal r As DataGridViewRow)
        Dim S As Long = Val(txtSanadID.Text), PID As Long = RowID(r, "PID"), Amount As Double = CDbl(r.Cells("Amount").Value)
        Dim PName As String = Convert.ToString(r.Cells("PName").Value), Desc As String = Convert.ToString(r.Cells("Description").Value)
        If RowID(r, "CrID") > 0 Then
            stpCredit(Enums.TriAction.Update, S, PID, Amount, Convert.ToString(r.Cells("RDate").Value), Desc, RowID(r, "State") <> 0, RowID(r, "CrID"), False)
        ElseIf RowID(r, "DcID") > 0 Then
            stpDiscount(Enums.TriAction.Update, S, PID, PName, Amount, Val(Convert.ToString(r.Cells("BName").Value)), Desc, RowID(r, "PtID"), RowID(r, "DcID"), False)
        ElseIf RowID(r, "HID") > 0 Then
            stpHazineh(Enums.TriAction.Update, S, PID, PName, Amount, RowID(r, "PtID"), Desc, RowID(r, "HTID"), RowID(r, "HID"), False)
        ElseIf RowID(r, "MID") > 0 Then
            stpMoney(Enums.TriAction.Update, S, PID, Amount, Desc, RowID(r, "MID"), False)
        ElseIf RowID(r, "FrID") > 0 Then
            stpFurniture(cnnAccounting, Enums.TriAction.Update, S, PID, PName, Amount, False, Desc, 0, RowID(r, "FTID"), 0, RowID(r, "FrID"), False)
        ElseIf RowID(r, "RCID") > 0 Then
            stpRCheque(Enums.TriAction.Update, S, PID, PName, Convert.ToString(r.Cells("SerialNo").Value), Amount, Convert.ToString(r.Cells("RDate").Value), Convert.ToString(r.Cells("BName").Value),
                       Convert.ToString(r.Cells("AccountNo").Value), Convert.ToString(r.Cells("AccountOwner").Value), RowID(r, "State"), Desc, -1, -1, RowID(r, "RCID"), False)
        End If
    End Sub

    ''' <summary>
    ''' The entry box of a cash row or of a received bank slip: the cash box or bank (SQL lists its
    ''' name and ID), receipt or payment (receipt only unless Pay), the amount, the serial and the
    ''' description, starting from the voucher's remainder. Returns False when cancelled.
    ''' </summary>
    Private Function RowBox(ByVal Title As String, ByVal SQL As String, ByVal AccCaption As String, ByVal Pay As Boolean, ByRef AccID As Long, ByRef Amount As Double, ByRef SerialNo As String, ByRef Description As String) As Boolean
        If Not LoadData(SQL, "RowBox", ds, cnnAccounting, True) Then Return False
        Using f As New Form, tlp As New TableLayoutPanel, cbO As New ComboBox, cbA As New ComboBox, tA As New TextBox, tS As New TextBox, tD As New TextBox, btnYes As New Button, btnNo As New Button
            f.Text = Title : f.Font = Font : f.RightToLeft = RightToLeft.Yes : f.RightToLeftLayout = True
            f.FormBorderStyle = FormBorderStyle.FixedDialog : f.MaximizeBox = False : f.MinimizeBox = False : f.ShowInTaskbar = False
            f.StartPosition = FormStartPosition.CenterParent : f.AutoSize = True : f.AutoSizeMode = AutoSizeMode.GrowAndShrink
            tlp.ColumnCount = 2 : tlp.AutoSize = True : tlp.Location = New Point(8, 8)
            Dim Captions() As String = {"عملیات:", AccCaption, "مبلغ:", "سريال:", "توضیحات:"}, Boxes() As Control = {cbO, cbA, tA, tS, tD}
            For i As Integer = 0 To Boxes.Length - 1
                tlp.Controls.Add(New Label With {.Text = Captions(i), .AutoSize = True, .Anchor = AnchorStyles.Right})
                Boxes(i).Width = 220
                tlp.Controls.Add(Boxes(i))
            Next
            cbO.DropDownStyle = ComboBoxStyle.DropDownList : cbA.DropDownStyle = ComboBoxStyle.DropDownList
            cbO.Items.Add("دریافت")
            If Pay Then cbO.Items.Add("پرداخت")
            ' As in the other row dialogs, a remainder without "-" is settled by a payment.
            cbO.SelectedIndex = IIf(Pay AndAlso Not txtMandeh.Text.Contains("-"), 1, 0)
            cbA.DataSource = ds.Tables("RowBox") : cbA.DisplayMember = ds.Tables("RowBox").Columns(0).ColumnName : cbA.ValueMember = "ID"
            tA.Text = txtMandeh.Text.Replace("-", "") : tD.Text = txtDescription.Text
            AddHandler tA.TextChanged, Sub() FormatCur(tA, False, True)
            btnYes.Text = "تایید" : btnNo.Text = "انصراف" : btnNo.DialogResult = DialogResult.Cancel
            tlp.Controls.Add(btnYes) : tlp.Controls.Add(btnNo)
            f.Controls.Add(tlp) : f.AcceptButton = btnYes : f.CancelButton = btnNo
            AddHandler btnYes.Click, Sub()
                                         If cbA.SelectedValue Is Nothing Then
                                             MsgBox(AccCaption.Replace(":", "") & " انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                                         ElseIf Val(tA.Text.Replace(",", "")) <= 0 Then
                                             MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                                             tA.Focus()
                                         Else
                                             f.DialogResult = DialogResult.OK
                                         End If
                                     End Sub
            If f.ShowDialog(Me) <> DialogResult.OK Then Return False
            AccID = cbA.SelectedValue
            Amount = Val(tA.Text.Replace(",", "")) * IIf(cbO.SelectedIndex = 1, -1, 1)
            SerialNo = tS.Text.Trim : Description = tD.Text.Trim
        End Using
        Return True
    End Function

    Private Sub frmDocInsert_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not CYear OrElse DialogResult = DialogResult.OK Then Exit Sub
        Dim Changed As Boolean = False
        For Each r As DataGridViewRow In dgv.Rows
            If Convert.ToString(r.Cells("RState").Value) <> String.Empty Then Changed = True
        Next
        If Changed AndAlso MsgBox("سند ثبت نشده است" & vbCrLf & vbCrLf & "آيا ادامه مي دهيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If
        ' Closing without OK puts the database back: rows added here go again, rows edited here get
        ' their old values, and a Sanad made here is removed.
        For Each r As DataGridViewRow In dgv.Rows
            If Convert.ToString(r.Cells("RState").Value) = "Delete" Then DeleteRow(r)
            If Convert.ToString(r.Cells("RState").Value) = "Update" Then RestoreRow(r)
        Next
        If NewSanad Then stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If dgv.Rows.GetRowCount(DataGridViewElementStates.Visible) < 1 Then
            MsgBox("هیچ ردیفی در سند وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If
        If Val(txtMandeh.Text.Replace(",", "")) <> 0 AndAlso MsgBox("مانده سند صفر نیست" & vbCrLf & vbCrLf & "آيا ادامه مي دهيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.No Then Exit Sub
        For Each r As DataGridViewRow In dgv.Rows
            If Convert.ToString(r.Cells("RState").Value) = "Remove" AndAlso Not DeleteRow(r) Then Exit Sub
        Next
        ' Only a miscellaneous voucher (its date can be changed) keeps its header here; the other
        ' callers write their own.
        If mskIDate.Enabled AndAlso stpD(Enums.TriAction.Update, mskIDate.SelectedDate, -1, " ", txtDescription.Text.Trim, 0, -1, Val(txtSanadID.Text), False) < 1 Then Exit Sub
        If chkPrint.Checked Then
            If Val(Convert.ToString(cboBabat.SelectedValue)) = -50 Then
                frmSPrint.MeIni(Val(txtSanadID.Text))
            Else
                PrintTable(ds, "rcp", {"PType|String", "Bed|String", "Bes|String", "SerialNo|String", "Description|String"})
                For Each r As DataGridViewRow In dgv.Rows
                    If r.Visible AndAlso (r.Selected OrElse Not chkSelectedRows.Checked) Then ds.Tables("rcp").Rows.Add(r.Cells("PType").Value, Format(r.Cells("Bed").Value, "###,0.####"), Format(r.Cells("Bes").Value, "###,0.####"), r.Cells("SerialNo").Value, r.Cells("Description").Value)
                Next
                Dim cs As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
                Dim Pth As String = IO.Path.GetDirectoryName(cs.AttachDBFilename)
                frmCReporting.Reporting(Pth.Substring(0, Pth.Length - 5) & "\Reports", "rcp", ds.Tables("rcp"), "IDate=" & mskIDate.SelectedDate & "&PName=" & cboPName.Text & "&SanadID=" & txtSanadID.Text & "&Mandeh=" & txtMandeh.Text, New DataTable() {})
            End If
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnRemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveRow.Click
        If Not CYear OrElse dgv.SelectedRows.Count < 1 OrElse Not dgv.SelectedRows(0).Visible Then Exit Sub
        If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.No Then Exit Sub
        Dim r As DataGridViewRow = dgv.SelectedRows(0)
        ' A row added here leaves the database at once. A saved row is only hidden and marked
        ' Remove: OK deletes it, closing without OK keeps it.
        If Convert.ToString(r.Cells("RState").Value) = "Delete" Then
            If DeleteRow(r) Then dgv.Rows.Remove(r)
        Else
            r.Cells("RState").Value = "Remove"
            r.Visible = False
            Radif(dgv, True)
            ShowMandeh()
        End If
    End Sub

    Private Sub btnUpdateRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateRow.Click
        If Not CYear OrElse dgv.SelectedRows.Count < 1 OrElse Not dgv.SelectedRows(0).Visible Then Exit Sub
        Dim r As DataGridViewRow = dgv.SelectedRows(0)
        If RowID(r, "CrID") > 0 Then
            frmCredit.MeIni(Enums.TriAction.Update)
        ElseIf RowID(r, "DcID") > 0 Then
            frmDiscount.Tag = "Update"
            frmDiscount.MeIni(Val(txtTax.Text))
        ElseIf RowID(r, "HID") > 0 Then
            frmHInsert.Tag = "Update"
            frmHInsert.MeIni(True)
        ElseIf RowID(r, "MID") > 0 Then
            frmMInsert.Tag = "Update"
            frmMInsert.MeIni(True)
        ElseIf RowID(r, "FrID") > 0 Then
            frmFrInsert.Tag = "Update"
            frmFrInsert.MeIni(True)
        ElseIf RowID(r, "RCID") > 0 AndAlso RowID(r, "ORCID") < 1 AndAlso RowID(r, "OriginalChequeID") < 1 Then
            frmRCInsert.Tag = "Update"
            frmRCInsert.MeIni(True)
        Else
            ' Cash, bank and spent or returned cheque rows have no edit dialog.
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "ردیف را حذف و دوباره وارد نمایید", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        End If
    End Sub

    Private Sub btnBedBes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBedBes.Click
        ' F8: the balance of the voucher's person, as its Credit rows hold it (positive: owes).
        If cboPName.SelectedValue Is Nothing Then Exit Sub
        Using cmd As New SqlCommand("select sum(Amount) from Credit where PID=@PID", cnnAccounting)
            cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
            Dim Sum As Double = Val(Convert.ToString(cmd.ExecuteScalar))
            MsgBox(IIf(Sum > 0, "بدهکار: ", "بستانکار: ") & Format(Math.Abs(Sum), "###,0.####"), MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, cboPName.Text)
        End Using
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        If e.RowIndex > -1 Then btnUpdateRow.PerformClick()
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        If Not Visible Then
            LoadedSum += CDbl(dgv.Rows(e.RowIndex).Cells("Amount").Value)
            Exit Sub
        End If
        Radif(dgv, True)
        SelRow(dgv, e.RowIndex)
        ShowMandeh()
    End Sub

    Private Sub dgv_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgv.RowsRemoved
        If Not Visible Then Exit Sub
        Radif(dgv, True)
        ShowMandeh()
    End Sub

    Private Sub txtMandeh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMandeh.TextChanged
        FormatCur(sender, False, False)
        ' A settled voucher (remainder 0) shows green, any other red.
        If Val(txtMandeh.Text.Replace(",", "")) Then
            txtMandeh.ForeColor = Color.Red
            lblMandeh.ForeColor = Color.Red
        Else
            txtMandeh.ForeColor = Color.Green
            lblMandeh.ForeColor = Color.Green
        End If
    End Sub

#Region "Rows"
    Private Sub mnuAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddRow.Click
        If CYear Then SanadReady()
    End Sub

    Private Sub mnuCHInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCHInsert.Click
        If Not CYear OrElse Not SanadReady() Then Exit Sub
        Dim CID As Long, Amount As Double, SerialNo As String = "", Description As String = ""
        If Not RowBox(mnuCHInsert.Text, "select CName,ID from Cash order by CName", "صندوق:", True, CID, Amount, SerialNo, Description) Then Exit Sub
        Dim PID As Long = Val(Convert.ToString(cboPName.SelectedValue)), PName As String = IIf(PID > 0, "", cboPName.Text.Trim), CHID As Long
        Try
            Using cmd As New SqlCommand("Insert into CHistory(SanadID,CID,PID,PName,Amount,SerialNo,Description) values(@SanadID,@CID,@PID,@PName,@Amount,@SerialNo,@Description);select SCOPE_IDENTITY()", cnnAccounting)
                cmd.Parameters.AddWithValue("@SanadID", Val(txtSanadID.Text)) : cmd.Parameters.AddWithValue("@CID", CID) : cmd.Parameters.AddWithValue("@PID", PID)
                cmd.Parameters.AddWithValue("@PName", PName) : cmd.Parameters.AddWithValue("@Amount", Amount) : cmd.Parameters.AddWithValue("@SerialNo", SerialNo)
                cmd.Parameters.AddWithValue("@Description", Description)
                CHID = Val(Convert.ToString(cmd.ExecuteScalar))
            End Using
        Catch ex As SqlException
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Exit Sub
        End Try
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), CHID:=CHID) < 1 Then Exit Sub
        dgvRowAdd(dgv.RowCount, Amount, IIf(Amount < 0, "پرداخت", "دریافت"), "نقدی", PID, PName, CID, CHID, SerialNo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Description, "Delete")
    End Sub

    Private Sub mnuBHIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBHIn.Click
        If Not CYear OrElse Not SanadReady() Then Exit Sub
        Dim BID As Long, Amount As Double, SerialNo As String = "", Description As String = ""
        If Not RowBox(mnuBHIn.Text, "select BName,ID from Bank order by BName", "بانک:", False, BID, Amount, SerialNo, Description) Then Exit Sub
        Dim PID As Long = Val(Convert.ToString(cboPName.SelectedValue)), PName As String = IIf(PID > 0, "", cboPName.Text.Trim)
        Dim BHID As Long = stpBHistory(Enums.TriAction.Insert, Val(txtSanadID.Text), PID, PName, SerialNo, Amount, mskIDate.SelectedDate, TriState.False, 0, 0, "", Description, BID, "", -1, 0, True, -1)
        If BHID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), BHID:=BHID) < 1 Then Exit Sub
        dgvRowAdd(dgv.RowCount, Amount, "دریافت", mnuBHIn.Text, PID, PName, Nothing, Nothing, SerialNo, mskIDate.SelectedDate, BID, BHID, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Description, "Delete")
    End Sub

    Private Sub mnuBHOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBHOut.Click
        If CYear AndAlso SanadReady() Then frmBHOut.MeIni(Enums.TriAction.Insert)
    End Sub

    Private Sub mnuBHOutOld_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBHOutOld.Click
        If CYear AndAlso SanadReady() Then frmPCOut.MeIni(Enums.TriAction.Insert, False)
    End Sub

    Private Sub mnuBHReturned_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBHReturned.Click
        If CYear AndAlso SanadReady() Then frmPCOut.MeIni(Enums.TriAction.Insert, True)
    End Sub

    Private Sub mnuRCInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRCInsert.Click
        If Not CYear OrElse Not SanadReady() Then Exit Sub
        frmRCInsert.Tag = "Insert"
        frmRCInsert.MeIni(True)
    End Sub

    Private Sub mnuRasGiri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRasGiri.Click
        Using frm As New frmRasGiri()
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub mnuRCOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRCOut.Click
        If CYear AndAlso SanadReady() Then frmRCOut.MeIni(Enums.TriAction.Insert, False)
    End Sub

    Private Sub mnuRCOutReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRCOutReturn.Click
        If CYear AndAlso SanadReady() Then frmRCOut.MeIni(Enums.TriAction.Insert, True)
    End Sub

    Private Sub mnuCredit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCredit.Click
        If CYear AndAlso SanadReady() Then frmCredit.MeIni(Enums.TriAction.Insert)
    End Sub

    Private Sub mnuDiscount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDiscount.Click
        If CYear AndAlso SanadReady() Then frmDiscount.MeIni(Val(txtTax.Text))
    End Sub

    Private Sub mnuHInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHInsert.Click
        If Not CYear OrElse Not SanadReady() Then Exit Sub
        frmHInsert.Tag = "Insert"
        frmHInsert.MeIni(True)
    End Sub

    Private Sub mnuMInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMInsert.Click
        If Not CYear OrElse Not SanadReady() Then Exit Sub
        frmMInsert.Tag = "Insert"
        frmMInsert.MeIni(True)
    End Sub

    Private Sub mnuFrInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFrInsert.Click
        If Not CYear OrElse Not SanadReady() Then Exit Sub
        frmFrInsert.Tag = "Insert"
        frmFrInsert.MeIni(True)
    End Sub
#End Region

#Region "Control"
    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskIDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskIDate.KeyPress, chkPrint.KeyPress, chkSelectedRows.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
#End Region

End Class
