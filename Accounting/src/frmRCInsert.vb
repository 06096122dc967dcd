Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Enters or edits one received cheque (an RCheque row). The caller sets Tag first ("Insert" or
''' "Update") and the form serves three callers:
''' - the opening document (frmFirstD open): the cheque is a row of its dgvRCheque under the opening
'''   Sanad. It is written at once, and the row's RRState says how frmFirstD's closing puts the
'''   database back: "Delete" for a cheque added here, and for an edited saved row the old row is
'''   hidden as "Update" (its old values) with the edited one below it as "New".
''' - frmRCheque (Update): the selected cheque is edited in place.
''' - frmDocInsert (InDoc True): the cheque is a row of the voucher being edited there.
''' </summary>
Public Class frmRCInsert
    Dim ds As New DataSet
    Dim InDoc As Boolean
    ''' <summary>
    ''' The open opening document, or Nothing when the caller is frmRCheque or frmDocInsert.
    ''' </summary>
    Dim FirstD As frmFirstD
    ''' <summary>
    ''' The opening document's date, shown in its grid as the cheque's issue date.
    ''' </summary>
    Dim IDate As String = String.Empty

    Friend Sub MeIni(ByVal InDoc As Boolean)
        If Not CYear Then Exit Sub
        Me.InDoc = InDoc
        If Not InDoc Then FirstD = TryCast(Application.OpenForms("frmFirstD"), frmFirstD)
        ' frmFirstD has checked its own permission (60006) already.
        If FirstD Is Nothing Then
            If Me.Tag = "Update" Then
                If Not RCheck(CurrentUser_Value, 6002) Then Exit Sub
            Else
                ' Outside a document there is no sanad to receive a new cheque into.
                If Not InDoc Then Exit Sub
                If Not RCheck(CurrentUser_Value, 6001) Then Exit Sub
            End If
        End If
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("ID")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left

        If FirstD IsNot Nothing Then
            txtSanadID.Text = FirstD.txtSanadID.Text
            Using cmd As New SqlCommand("select IDate from Sanad where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", Val(txtSanadID.Text))
                IDate = Convert.ToString(cmd.ExecuteScalar)
            End Using
            If Me.Tag = "Update" Then
                With FirstD.dgvRCheque.SelectedRows(0)
                    ShowCheque(.Cells("RCSerialNo").Value, .Cells("RCAmount").Value, .Cells("RCRDate").Value, .Cells("RCPID").Value, .Cells("RCPName").Value,
                               .Cells("RCBName").Value, .Cells("RCAccountNo").Value, .Cells("RCAccountOwner").Value, .Cells("RCDescription").Value, .Cells("RCID").Value)
                End With
            Else
                mskRDate.SelectedDate = frmMain.lblNow.Text
            End If
        ElseIf InDoc Then
            txtSanadID.Text = frmDocInsert.txtSanadID.Text
            If Me.Tag = "Update" Then
                With frmDocInsert.dgv.SelectedRows(0)
                    ShowCheque(.Cells("SerialNo").Value, .Cells("Amount").Value, .Cells("RDate").Value, .Cells("PID").Value, .Cells("PName").Value,
                               .Cells("BName").Value, .Cells("AccountNo").Value, .Cells("AccountOwner").Value, .Cells("Description").Value, .Cells("RCID").Value)
                End With
            Else
                If Val(frmDocInsert.cboPName.SelectedValue) > 0 Then cboPName.SelectedValue = frmDocInsert.cboPName.SelectedValue Else cboPName.Text = frmDocInsert.cboPName.Text
                ' The voucher's remainder is offered as the amount.
                txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
                mskRDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
                txtDescription.Text = frmDocInsert.txtDescription.Text
            End If
        Else
            With frmRCheque.dgv.SelectedRows(0)
                txtSanadID.Text = Val(.Cells("SanadID").Value.ToString.Replace(",", ""))
                ShowCheque(.Cells("SerialNo").Value, .Cells("Amount").Value, .Cells("RDate").Value, .Cells("PID").Value, .Cells("PName").Value,
                           .Cells("BName").Value, .Cells("AccountNo").Value, .Cells("AccountOwner").Value, .Cells("Description").Value, .Cells("ID").Value)
            End With
        End If

        If Me.Tag = "Update" Then Me.Text = "اصلاح چک دریافتی" Else Me.Text = "دریافت چک"
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub ShowCheque(SerialNo As Object, Amount As Object, RDate As Object, PID As Object, PName As Object, BName As Object, AccountNo As Object, AccountOwner As Object, Description As Object, ID As Object)
        txtSerialNo.Text = Convert.ToString(SerialNo)
        txtAmount.Text = Math.Abs(Val(Convert.ToString(Amount).Replace(",", "")))
        mskRDate.SelectedDate = Convert.ToString(RDate)
        If Val(Convert.ToString(PID)) > 0 AndAlso ds.Tables("PName").Rows.Find(Val(Convert.ToString(PID))) IsNot Nothing Then
            cboPName.SelectedValue = CLng(Val(Convert.ToString(PID)))
        Else
            cboPName.Text = Convert.ToString(PName)
        End If
        txtBName.Text = Convert.ToString(BName)
        txtAccountNo.Text = Convert.ToString(AccountNo)
        txtAccountOwner.Text = Convert.ToString(AccountOwner)
        txtDescription.Text = Convert.ToString(Description)
        txtID.Text = Convert.ToString(ID)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtSerialNo.Text.Trim = String.Empty Then
            MsgBox("شماره چک وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtSerialNo.Focus()
            Exit Sub
        End If
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        If Amount <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtAmount.Focus()
            Exit Sub
        End If
        If Not CheckDate(mskRDate) Then Exit Sub
        ' A listed person is kept by ID; a typed name that matches no one is kept as text.
        Dim PID As Long = 0, PName As String = String.Empty
        If cboPName.SelectedValue IsNot Nothing Then PID = cboPName.SelectedValue Else PName = cboPName.Text.Trim
        Dim SanadID As Long = Val(txtSanadID.Text), ID As Long = Val(txtID.Text)
        Dim SerialNo As String = txtSerialNo.Text.Trim, RDate As String = mskRDate.SelectedDate
        Dim BName As String = txtBName.Text.Trim, AccountNo As String = txtAccountNo.Text.Trim, AccountOwner As String = txtAccountOwner.Text.Trim
        Dim Description As String = txtDescription.Text.Trim

        If Me.Tag = "Update" Then
            ' State, BID and OriginalChequeID are left as they are (-1).
            If stpRCheque(Enums.TriAction.Update, SanadID, PID, PName, SerialNo, Amount, RDate, BName, AccountNo, AccountOwner, -1, Description, -1, -1, ID, True) < 1 Then Exit Sub
            InsertToLog("ویرایش چک دریافتی شماره " & SerialNo, 11)
        Else
            ID = stpRCheque(Enums.TriAction.Insert, SanadID, PID, PName, SerialNo, Amount, RDate, BName, AccountNo, AccountOwner, Enums.RecChequeState.Received, Description, -1, -1, 0, True)
            If ID < 1 Then Exit Sub
            txtID.Text = ID
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, RCID:=ID) < 1 Then Exit Sub
            InsertToLog("ثبت چک دریافتی شماره " & SerialNo & " به شماره سند " & SanadID, 11)
        End If

        If FirstD IsNot Nothing Then
            ShowInFirstD(Amount, PID)
        ElseIf InDoc Then
            ShowInDoc(Amount, PID, PName)
        Else
            ShowInList(Amount, PID)
        End If
        btnClose.PerformClick()
    End Sub

    ''' <summary>
    ''' The row goes into frmFirstD.dgvRCheque in its column order. A saved row edited for the first
    ''' time in an opening document that already existed is kept hidden as "Update" with the edited
    ''' row below it as "New"; any other edited row is replaced and keeps its RRState.
    ''' </summary>
    Private Sub ShowInFirstD(ByVal Amount As Double, ByVal PID As Long)
        With FirstD.dgvRCheque
            If Me.Tag = "Update" Then
                Dim n As Integer = .SelectedRows(0).Index
                Dim State As String = Convert.ToString(.Rows(n).Cells("RRState").Value)
                If FirstD.Tag = "Update" AndAlso State = String.Empty Then
                    .Rows(n).Cells("RRState").Value = "Update"
                    .Rows(n).Visible = False
                    .Rows.Insert(n + 1, FirstDRow(Amount, PID, "New"))
                Else
                    ' Removing a row leaves frmFirstD's total alone, so the old amount is taken off
                    ' here, as its delete button does.
                    FirstD.txtRCheque.Text = Val(FirstD.txtRCheque.Text.Replace(",", "")) - Val(.Rows(n).Cells("RCAmount").Value.ToString.Replace(",", ""))
                    .Rows.Insert(n + 1, FirstDRow(Amount, PID, State))
                    .Rows.RemoveAt(n)
                End If
                SelRow(FirstD.dgvRCheque, n + 1)
            Else
                .Rows.Insert(.RowCount, FirstDRow(Amount, PID, "Delete"))
            End If
        End With
    End Sub

    Private Function FirstDRow(ByVal Amount As Double, ByVal PID As Long, ByVal State As String) As Object()
        Return {FirstD.dgvRCheque.RowCount + 1, txtSerialNo.Text.Trim, Amount, IDate, mskRDate.SelectedDate, txtBName.Text.Trim, cboPName.Text.Trim, PID,
                txtAccountNo.Text.Trim, txtAccountOwner.Text.Trim, txtDescription.Text.Trim, CLng(Val(txtID.Text)), State}
    End Function

    ''' <summary>
    ''' As the other row dialogs of a voucher: a new row is marked "Delete"; an edited saved row of a
    ''' voucher being edited is hidden as "Update" with a "New" row below it, otherwise replaced.
    ''' </summary>
    Private Sub ShowInDoc(ByVal Amount As Double, ByVal PID As Long, ByVal PName As String)
        Dim RowIndex As Integer = frmDocInsert.dgv.RowCount
        Dim State As String = "Delete"
        If Me.Tag = "Update" Then
            RowIndex = frmDocInsert.dgv.SelectedRows(0).Index
            State = Convert.ToString(frmDocInsert.dgv.Rows(RowIndex).Cells("RState").Value)
            If frmDocInsert.Tag = "Update" AndAlso State = String.Empty Then
                frmDocInsert.dgv.Rows(RowIndex).Cells("RState").Value = "Update"
                frmDocInsert.dgv.Rows(RowIndex).Visible = False
                State = "New"
            Else
                frmDocInsert.dgv.Rows.RemoveAt(RowIndex)
                RowIndex -= 1
            End If
            RowIndex += 1
        End If
        frmDocInsert.dgvRowAdd(RowIndex, Amount, "دریافت", "دریافت چک", PID, PName, Nothing, Nothing, txtSerialNo.Text.Trim, mskRDate.SelectedDate, Nothing, Nothing,
                               txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountOwner.Text.Trim, Enums.RecChequeState.Received, CLng(Val(txtID.Text)), Nothing, Nothing,
                               Nothing, Nothing, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, txtDescription.Text.Trim, State)
        frmDocInsert.dgv.Rows(RowIndex).Selected = True
    End Sub

    ''' <summary>
    ''' Writes the edit into the selected row of frmRCheque and moves its total by the difference.
    ''' </summary>
    Private Sub ShowInList(ByVal Amount As Double, ByVal PID As Long)
        With frmRCheque.dgv.SelectedRows(0)
            frmRCheque.txtSum.Text = Val(frmRCheque.txtSum.Text.Replace(",", "")) - Val(.Cells("Amount").Value.ToString.Replace(",", "")) + Amount
            .Cells("SerialNo").Value = txtSerialNo.Text.Trim
            .Cells("Amount").Value = Amount
            .Cells("RDate").Value = mskRDate.SelectedDate
            .Cells("BName").Value = txtBName.Text.Trim
            .Cells("AccountNo").Value = txtAccountNo.Text.Trim
            .Cells("AccountOwner").Value = txtAccountOwner.Text.Trim
            .Cells("PID").Value = PID
            .Cells("PName").Value = cboPName.Text.Trim
            .Cells("Description").Value = txtDescription.Text.Trim
        End With
    End Sub

    Private Sub frmRCInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtSerialNo.GotFocus, txtAmount.GotFocus, txtBName.GotFocus, txtAccountNo.GotFocus, txtAccountOwner.GotFocus, txtDescription.GotFocus, cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSerialNo.KeyPress, txtBName.KeyPress, txtAccountNo.KeyPress, txtAccountOwner.KeyPress, txtDescription.KeyPress, cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub mskRDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskRDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        cboPName.Text = cboPName.Text.Trim
        If String.IsNullOrWhiteSpace(cboPName.Text) Then cboPName.SelectedIndex = -1
    End Sub
End Class
