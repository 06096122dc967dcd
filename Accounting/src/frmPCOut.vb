' Posts cheques from this dialog's grid into the document open on frmDocInsert. MeIni copies that
' form's babat, person, date, document ID and description, loads the person list, then shows
' itself modally. For each grid row, btnOK inserts a cheque history record with stpBHistory, links
' it to the document with stpSHistory, and appends a matching row to frmDocInsert's grid.
' chkReturned sets the amount's sign and the statement text.
Option Compare Text
Option Explicit On

Imports Accounting.Enums
Imports Accounting.modTables
Imports ZalleNix.Utility
Imports Enums
Imports System.Data.SqlClient

Public Class frmPCOut
    ''' <summary>
    ''' Holds the RCOutP person table while the form is open; it is disposed in FormClosed.
    ''' </summary>
    Dim ds As New DataSet()
    Dim cmd As SqlCommand

    Friend Sub MeIni(ByVal Action As TriAction, Optional ByVal Returned As Boolean = False)
        If Not CYear Then Exit Sub
        If Not RCheck(CurrentUser_Value, 6003, True) Then Exit Sub
        chkReturned.Checked = Returned
        cboBabat.DataSource = dsAccounting.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"
        cboBabat.SelectedValue = frmDocInsert.cboBabat.SelectedValue
        ' Update lists every person, inactive ones included; any other action lists only rows with
        ' Active=1.
        If Action = TriAction.Update Then
            If Not LoadData("select PName,ID from Persons order by PName", "RCOutP", ds, cnnAccounting, True) Then Exit Sub
        Else
            If Not LoadData("select PName,ID from Persons where Active=1 order by PName", "RCOutP", ds, cnnAccounting, True) Then Exit Sub
        End If
        RefreshDataSource(Me.cboPName, ds.Tables("RCOutP"), "PName", "ID", True)
        cboPName.Text = frmDocInsert.cboPName.Text
        ' The person is locked unless the selected babat value is -50.
        If cboBabat.SelectedValue <> -50 Then cboPName.Enabled = False
        mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
        txtSanadID.Text = frmDocInsert.txtSanadID.Text

        If Action = TriAction.Insert Then
            txtDescription.Text = frmDocInsert.txtDescription.Text
        Else

        End If
        cboPName.DropDownWidth = (Me.lblPName.Right - cboPName.Left)
        ' When Returned is False, the person stays locked and the title changes, whatever the
        ' babat check above decided.
        If Returned = False Then
            cboPName.Enabled = False
            Text = "پرداخت چک مرجوعی"
        End If
        ' Using Me disposes the form as soon as the modal dialog returns.
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Tag carries a typed name only when no listed person is selected; otherwise it is empty.
        ' Both the value and the Tag are passed on.
        If cboPName.SelectedValue IsNot Nothing Then
            cboPName.Tag = String.Empty
        Else
            cboPName.Tag = cboPName.Text.Trim
        End If
        For Each Row As DataGridViewRow In dgv.Rows
            ' BBID is always UnPassed. cID starts as the grid row's ID but is replaced by the new
            ' history ID once the insert succeeds.
            Dim asum As Object = 0R, Statement As Object = String.Empty, SerialNo As Object = Nothing, RDate As Object = Nothing, BID As Object = Nothing, BBID As Object = PayChequeState.UnPassed, cID As Object = Row.Cells.Item("ID").Value, cb As Object = Nothing
            If chkReturned.Checked Then
                ' Returned cheques keep a positive amount, so a cell "1,250,000" gives 1250000;
                ' the other branch negates it to -1250000.
                asum = Val(Row.Cells("Amount").Value.ToString.Replace(",", ""))
                txtBHID.Text = stpBHistory(TriAction.Insert, txtSanadID.Text, Val(cboPName.SelectedValue), cboPName.Tag,
                    Row.Cells("SerialNo").Value.ToString, asum,
                    Row.Cells("RDate").Value.ToString, TriState.False, 0, 0, Row.Cells("Comment").Value.ToString,
                    txtDescription.Text.Trim, Row.Cells("BID").Value, " ", -1, 0,
                    True, Row.Cells("ID").Value)
                ' An ID below 1 ends the whole loop. Rows handled in earlier passes stay inserted
                ' and stay in frmDocInsert's grid.
                If Val(txtBHID.Text) < 1 Then Exit Sub
                If stpSHistory(cnnAccounting, TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, txtBHID.Text, 0, 0, 0, 0, 0, 0,
                               True, TriState.False) < 1 Then Exit Sub
                ' cID now points at the new history record, while cb keeps the grid row's own ID.
                cID = CLng(txtBHID.Text)
                cb = Row.Cells("ID").Value
                Statement = "دریافت"
                SerialNo = Row.Cells("SerialNo").Value.ToString
                RDate = Row.Cells("RDate").Value.ToString
                BID = Row.Cells("BID").Value
            Else
                asum = Val(Row.Cells("Amount").Value.ToString.Replace(",", "")) * -1
                txtBHID.Text = stpBHistory(TriAction.Insert, txtSanadID.Text, Val(cboPName.SelectedValue), cboPName.Tag,
                     Row.Cells("SerialNo").Value.ToString, asum,
                     Row.Cells("RDate").Value.ToString, TriState.False, 0, 0, Row.Cells("Comment").Value.ToString,
                     txtDescription.Text.Trim, Row.Cells("BID").Value, " ", -1, 0,
                     True, Row.Cells("ID").Value)
                If Val(txtBHID.Text) < 1 Then Exit Sub
                If stpSHistory(cnnAccounting, TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, txtBHID.Text, 0, 0, 0, 0, 0, 0,
                               True, TriState.False) < 1 Then Exit Sub
                cID = CLng(txtBHID.Text)
                cb = Row.Cells("ID").Value
                Statement = "پرداخت"
                SerialNo = Row.Cells("SerialNo").Value.ToString
                RDate = Row.Cells("RDate").Value.ToString
                BID = Row.Cells("BID").Value
            End If
            ' Appends at index RowCount, the end of frmDocInsert's grid.
            frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, asum, Statement, Me.Text, Val(cboPName.SelectedValue), cboPName.Tag, Nothing, Nothing, SerialNo, RDate, BID, cID, Nothing, Nothing, Nothing, BBID, Nothing, Nothing, cb, Nothing, Nothing, Nothing, String.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, txtDescription.Text.Trim, "Delete")
        Next
        ' Closes the dialog only after every row has been posted.
        btnClose.PerformClick()
    End Sub

    Private Sub btnRCheque_Click(sender As Object, e As EventArgs) Handles btnRCheque.Click
        Dim fChk As New frmPCheque
        ' Passes the document ID, the person ID and the returned flag to frmPCheque.PCOut.
        fChk.PCOut(txtSanadID.Text, Val(cboPName.SelectedValue), chkReturned.Checked)
    End Sub


    Private Sub frmRCOut_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        ' Re-formats txtSum through FormatCur on each text change.
        FormatCur(sender, False, False)
    End Sub
End Class
