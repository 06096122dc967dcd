Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Enters or edits one paid cheque of the opening document (frmFirstD): a BHistory row of the
''' opening Sanad, stored with a negative amount, shown positive in frmFirstD.dgvPCheque. The cheque
''' is written at once, and the row's RState says how frmFirstD's closing puts the database back:
''' "Delete" for a cheque added here; an edited saved row of an opening document that already
''' existed is kept hidden as "Update" (its old values) with the edited row below it as "New".
''' Outside the opening document (frmDocInsert's "پرداخت چک جدید") the new cheque is a payment row of
''' the voucher open there, written under its Sanad and marked "Delete" in its grid.
''' </summary>
Public Class frmBHOut
    Dim ds As New DataSet
    Dim Action As Enums.TriAction
    Dim FirstD As frmFirstD
    Dim SanadID As Long
    ''' <summary>
    ''' The opening document's date, shown in its grid as the cheque's issue date.
    ''' </summary>
    Dim IDate As String = String.Empty

    Friend Sub MeIni(ByVal Action As Enums.TriAction)
        If Not CYear Then Exit Sub
        FirstD = TryCast(Application.OpenForms("frmFirstD"), frmFirstD)
        ' A voucher's bank rows have no edit dialog, so only a new cheque goes into one.
        If FirstD Is Nothing AndAlso (Application.OpenForms("frmDocInsert") Is Nothing OrElse Action = Enums.TriAction.Update) Then Exit Sub
        Me.Action = Action
        If FirstD Is Nothing Then SanadID = Val(frmDocInsert.txtSanadID.Text) Else SanadID = Val(FirstD.txtSanadID.Text)
        Using cmd As New SqlCommand("select IDate from Sanad where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", SanadID)
            IDate = Convert.ToString(cmd.ExecuteScalar)
        End Using
        If Not LoadData("select BName,ID from Bank order by BName", "Bank", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboBName, ds.Tables("Bank"), "BName", "ID", True)
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("ID")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left

        If Action = Enums.TriAction.Update Then
            With FirstD.dgvPCheque.SelectedRows(0)
                If Val(Convert.ToString(.Cells("FKBID").Value)) > 0 Then cboBName.SelectedValue = CLng(Val(Convert.ToString(.Cells("FKBID").Value)))
                txtSerialNo.Text = Convert.ToString(.Cells("PCSerialNo").Value)
                txtAmount.Text = Math.Abs(Val(Convert.ToString(.Cells("PCAmount").Value).Replace(",", "")))
                mskRDate.SelectedDate = Convert.ToString(.Cells("PCRDate").Value)
                Dim PID As Long = Val(Convert.ToString(.Cells("PCPID").Value))
                If PID > 0 AndAlso ds.Tables("PName").Rows.Find(PID) IsNot Nothing Then
                    cboPName.SelectedValue = PID
                Else
                    cboPName.Text = Convert.ToString(.Cells("PCPName").Value)
                End If
                txtComment.Text = Convert.ToString(.Cells("PCComment").Value)
                txtDescription.Text = Convert.ToString(.Cells("PCDescription").Value)
                txtID.Text = Convert.ToString(.Cells("PCID").Value)
            End With
            Me.Text = "اصلاح چک پرداختی"
        Else
            mskRDate.SelectedDate = frmMain.lblNow.Text
            If FirstD Is Nothing Then
                ' The voucher's person, remainder, date and description are offered.
                If Val(frmDocInsert.cboPName.SelectedValue) > 0 Then cboPName.SelectedValue = CLng(frmDocInsert.cboPName.SelectedValue) Else cboPName.Text = frmDocInsert.cboPName.Text
                txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
                mskRDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
                txtDescription.Text = frmDocInsert.txtDescription.Text
            End If
            Me.Text = "پرداخت چک جدید"
        End If
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If cboBName.SelectedValue Is Nothing Then
            MsgBox("بانک انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboBName.Focus()
            Exit Sub
        End If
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
        Dim BID As Long = cboBName.SelectedValue

        ' Paid cheques are stored negative.
        If Action = Enums.TriAction.Update Then
            If stpBHistory(Enums.TriAction.Update, SanadID, PID, PName, txtSerialNo.Text.Trim, Amount * -1, mskRDate.SelectedDate, TriState.UseDefault, 0, 0,
                           txtComment.Text.Trim, txtDescription.Text.Trim, BID, " ", -1, Val(txtID.Text), True, -1) < 1 Then Exit Sub
            InsertToLog("ویرایش چک پرداختی شماره " & txtSerialNo.Text.Trim & " سند افتتاحیه", 1)
        Else
            txtID.Text = stpBHistory(Enums.TriAction.Insert, SanadID, PID, PName, txtSerialNo.Text.Trim, Amount * -1, mskRDate.SelectedDate, TriState.False, 0, 0,
                                     txtComment.Text.Trim, txtDescription.Text.Trim, BID, "", -1, 0, True, -1)
            If Val(txtID.Text) < 1 Then Exit Sub
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, BHID:=Val(txtID.Text)) < 1 Then Exit Sub
            If FirstD Is Nothing Then
                InsertToLog("ثبت چک پرداختی شماره " & txtSerialNo.Text.Trim & " به شماره سند " & SanadID, 11)
                ShowInDoc(Amount, PID, PName, BID)
                btnClose.PerformClick()
                Exit Sub
            End If
            InsertToLog("ثبت چک پرداختی شماره " & txtSerialNo.Text.Trim & " سند افتتاحیه", 1)
        End If

        With FirstD.dgvPCheque
            If Action = Enums.TriAction.Update Then
                Dim n As Integer = .SelectedRows(0).Index
                Dim State As String = Convert.ToString(.Rows(n).Cells("RState").Value)
                If FirstD.Tag = "Update" AndAlso State = String.Empty Then
                    .Rows(n).Cells("RState").Value = "Update"
                    .Rows(n).Visible = False
                    .Rows.Insert(n + 1, FirstDRow(Amount, PID, "New"))
                Else
                    ' Removing a row leaves frmFirstD's total alone, so the old amount is taken off
                    ' here, as its delete button does.
                    FirstD.txtPCheque.Text = Val(FirstD.txtPCheque.Text.Replace(",", "")) - Val(.Rows(n).Cells("PCAmount").Value.ToString.Replace(",", ""))
                    .Rows.Insert(n + 1, FirstDRow(Amount, PID, State))
                    .Rows.RemoveAt(n)
                End If
                SelRow(FirstD.dgvPCheque, n + 1)
            Else
                .Rows.Insert(.RowCount, FirstDRow(Amount, PID, "Delete"))
            End If
        End With
        btnClose.PerformClick()
    End Sub

    ''' <summary>
    ''' The payment row of the voucher, as frmDocInsert shows a saved negative BHistory row.
    ''' </summary>
    Private Sub ShowInDoc(ByVal Amount As Double, ByVal PID As Long, ByVal PName As String, ByVal BID As Long)
        frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, Amount * -1, "پرداخت", "پرداخت چک/سند بانکی", PID, PName, Nothing, Nothing, txtSerialNo.Text.Trim, mskRDate.SelectedDate,
                               BID, CLng(Val(txtID.Text)), Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, txtComment.Text.Trim,
                               Nothing, Nothing, Nothing, Nothing, Nothing, txtDescription.Text.Trim, "Delete")
    End Sub

    ''' <summary>
    ''' The values in frmFirstD.dgvPCheque's column order.
    ''' </summary>
    Private Function FirstDRow(ByVal Amount As Double, ByVal PID As Long, ByVal State As String) As Object()
        Return {FirstD.dgvPCheque.RowCount + 1, txtSerialNo.Text.Trim, Amount, IDate, mskRDate.SelectedDate, cboPName.Text.Trim, PID, cboBName.Text,
                CLng(cboBName.SelectedValue), txtComment.Text.Trim, txtDescription.Text.Trim, CLng(Val(txtID.Text)), State}
    End Function

    Private Sub frmBHOut_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtSerialNo.GotFocus, txtAmount.GotFocus, txtComment.GotFocus, txtDescription.GotFocus, cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBName.KeyPress, txtSerialNo.KeyPress, cboPName.KeyPress, txtComment.KeyPress, txtDescription.KeyPress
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
