Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Passes (clears) the received cheque selected in frmRCheque into one of the banks. The pass is a
''' document of its own (Sanad DID -9): its ORCheque row takes the cheque out (the second side that
''' frmRCheque reads through vewRCheque2, ODID -9 = passed) and its BHistory row puts the amount into
''' the bank with RCID naming the cheque, so frmBHistory shows it as a passed received cheque. Both
''' are linked to the document in SHistory, and the cheque's BID is set to the bank.
''' </summary>
Public Class frmRCPass
    Dim ds As New DataSet

    ''' <summary>
    ''' BID is the cheque's own bank (RCheque.BID); when it names a bank, that bank is offered.
    ''' </summary>
    Friend Sub MeIni(ByVal BID As Long)
        If Not CYear Then Exit Sub
        If Not RCheck(CurrentUser_Value, 6003, True) Then Exit Sub
        If Not LoadData("select BName,ID from Bank order by BName", "Bank", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboBName, ds.Tables("Bank"), "BName", "ID", True)
        If BID > 0 Then cboBName.SelectedValue = BID

        With frmRCheque.dgv.SelectedRows(0)
            txtSerialNo.Text = .Cells("SerialNo").Value.ToString
            txtAmount.Text = Format(Val(.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####")
            txtRDate.Text = .Cells("RDate").Value.ToString
            txtPName.Text = .Cells("PName").Value.ToString
            txtID.Text = .Cells("ID").Value.ToString
        End With
        mskIDate.SelectedDate = frmMain.lblNow.Text
        txtDescription.Text = "پاس چک شماره " & txtSerialNo.Text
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
        If Not CheckDate(mskIDate) Then Exit Sub
        ' The pass date is compared as text with the due date, as frmRCheque does.
        If mskIDate.SelectedDate < txtRDate.Text Then
            MsgBox("تاریخ پاس قبل از سررسید چک است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            mskIDate.Focus()
            Exit Sub
        End If
        Dim RCID As Long = Val(txtID.Text), BID As Long = cboBName.SelectedValue
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        Dim IDate As String = mskIDate.SelectedDate, Description As String = txtDescription.Text.Trim

        ' Another user may have passed or spent the cheque since the list was loaded.
        Using cmd As New SqlCommand("select count(ID) from ORCheque where RCID=@RCID", cnnAccounting)
            cmd.Parameters.AddWithValue("@RCID", RCID)
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("این چک قبلا خرج یا پاس شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
        End Using

        Dim SanadID As Long = stpD(Enums.TriAction.Insert, IDate, -1, "", Description, -9, -1, 0, True)
        If SanadID < 1 Then Exit Sub
        ' The cheque leaves as a negative second-side row, as a spent cheque does.
        Dim ORCID As Long = stpORCheque(Enums.TriAction.Insert, SanadID, 0, "", Amount * -1, Description, RCID, 0, True)
        If ORCID < 1 Then Exit Sub
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, ORCID:=ORCID) < 1 Then Exit Sub
        Dim BHID As Long = stpBHistory(Enums.TriAction.Insert, SanadID, 0, "", txtSerialNo.Text, Amount, IDate, TriState.True, RCID, 0, "", Description, BID, "", -1, 0, True, -1)
        If BHID < 1 Then Exit Sub
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, BHID:=BHID) < 1 Then Exit Sub
        If stpRCheque(Enums.TriAction.Update, BID:=BID, ID:=RCID) < 1 Then Exit Sub
        InsertToLog("پاس چک دریافتی شماره " & txtSerialNo.Text & " به شماره سند " & SanadID, 11)

        ' The list row now shows the pass, as frmRCheque's loader would.
        With frmRCheque.dgv.SelectedRows(0)
            .Cells("BID").Value = BID
            .Cells("BBName").Value = cboBName.Text
            .Cells("OID").Value = ORCID
            .Cells("OSanadID").Value = SanadID
            .Cells("OIDate").Value = IDate
            .Cells("ODescription").Value = Description
            .Cells("ODID").Value = -9
            .Cells("StateD").Value = "پاس شده"
        End With
        btnClose.PerformClick()
    End Sub

    Private Sub frmRCPass_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBName.KeyPress, txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
