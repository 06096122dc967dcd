' Collects cheques listed in dgv and posts each one into the open frmDocInsert document. MeIni
' copies the document, person and date from frmDocInsert, loads the person list into ds and shows
' the form modally. On OK, each grid row not already in SavedRows goes through either stpRCheque
' or stpORCheque, depending on chkReturned. Each row is then logged with stpSHistory and appended
' to frmDocInsert's grid. If a call fails, the loop stops, and a later OK skips rows that were
' already posted. btnRCheque hands the same document, person and flag to frmRCheque.RCOut.
Option Compare Text

Imports System.Data.SqlClient

Public Class frmRCOut
    Dim ds As New DataSet
    Dim cmd As SqlCommand
    Dim SavedRows As New List(Of DataGridViewRow)

    ''' <summary>
    ''' Must run on a fresh instance, because the Using block disposes the form when the dialog
    ''' closes.
    ''' </summary>
    Friend Sub MeIni(ByVal Action As Enums.TriAction, Optional ByVal Returned As Boolean = False)
        If CYear = False Then Exit Sub

        If RCheck(CurrentUser_Value, 6003, True) = False Then Exit Sub

        chkReturned.Checked = Returned

        cboBabat.DataSource = dsAccounting.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"
        cboBabat.SelectedValue = frmDocInsert.cboBabat.SelectedValue

        ' Updating loads every person, including inactive ones, so a person already on the
        ' document can still be matched. Inserting offers only active persons.
        If Action = Enums.TriAction.Update Then
            If LoadData("select PName,ID from Persons order by PName", "RCOutP", ds, cnnAccounting, True) = False Then Exit Sub
        Else
            If LoadData("select PName,ID from Persons where Active=1 order by PName", "RCOutP", ds, cnnAccounting, True) = False Then Exit Sub
        End If

        RefreshDataSource(cboPName, ds.Tables("RCOutP"), "PName", "ID", True)

        cboPName.Text = frmDocInsert.cboPName.Text
        ' The person stays editable only while cboBabat's value is -50.
        If cboBabat.SelectedValue <> -50 Then cboPName.Enabled = False
        mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate

        txtSanadID.Text = frmDocInsert.txtSanadID.Text

        If Action = Enums.TriAction.Insert Then
            txtDescription.Text = frmDocInsert.txtDescription.Text
        End If

        cboPName.DropDownWidth = lblPName.Right - cboPName.Left

        If Returned = True Then
            cboPName.Enabled = False
            Me.Text = "مرجوع چک خرجی"
        End If

        dgv.Font = New Drawing.Font(Me.Font.Name, 10, FontStyle.Regular)

        ' ShowDialog blocks here until the form closes; then Using disposes it.
        Using (Me)
            Me.ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A person picked from the list leaves Tag empty. Typed text that matches no entry travels
        ' in Tag instead, alongside SelectedValue.
        If cboPName.SelectedValue IsNot Nothing Then
            cboPName.Tag = ""
        Else
            cboPName.Tag = cboPName.Text.Trim
        End If
        For Each r As DataGridViewRow In dgv.Rows
            ' Rows posted by an earlier OK press that then hit a failure are skipped, so a retry
            ' does not create them twice.
            If SavedRows.Contains(r) Then Continue For
            Dim Amount As Object = 0.0
            Dim ATitle As Object = String.Empty
            Dim SerialNo As Object = Nothing
            Dim RDate As Object = Nothing
            Dim BName As Object = Nothing
            Dim AccountNo As Object = Nothing
            Dim AccountOwner As Object = Nothing
            Dim State As Object = Enums.RecChequeState.Received
            ' RCID defaults to the row's own ID, and the returned branch replaces it. OCID and
            ' ORCID stay Nothing unless a branch sets them.
            Dim RCID As Object = r.Cells("ID").Value
            Dim OCID As Object = Nothing
            Dim ORCID As Object = Nothing

            If chkReturned.Checked = True Then
                ' Grid amounts may carry thousands separators; "1,250,000" becomes 1250000 after
                ' Replace and Val.
                txtORCID.Text = stpRCheque(Enums.TriAction.Insert, txtSanadID.Text, Val(cboPName.SelectedValue), cboPName.Tag, r.Cells("SerialNo").Value.ToString, Val(r.Cells("Amount").Value.ToString.Replace(",", "")), r.Cells("RDate").Value.ToString, r.Cells("BName").Value.ToString, r.Cells("AccountNo").Value.ToString, r.Cells("AccountOwner").Value.ToString, 0, txtDescription.Text.Trim, -1, r.Cells("ID").Value, 0, True)
                ' A result below 1 ends the whole loop, leaving this and later rows unposted and
                ' the dialog open.
                If Val(txtORCID.Text) < 1 Then Exit Sub

                If stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, 0, 0, txtORCID.Text, 0, 0, 0, 0, True, TriState.False) < 1 Then Exit Sub
                ' The new record's ID becomes RCID, and the grid row's original ID moves to ORCID.
                RCID = CLng(txtORCID.Text)
                ORCID = r.Cells("ID").Value
                Amount = Val(r.Cells("Amount").Value.ToString.Replace(",", ""))
                ATitle = "دریافت"
                SerialNo = r.Cells("SerialNo").Value.ToString
                RDate = r.Cells("RDate").Value.ToString
                BName = r.Cells("BName").Value.ToString
                AccountNo = r.Cells("AccountNo").Value.ToString
                AccountOwner = r.Cells("AccountOwner").Value.ToString
            Else
                ' The amount is passed negated, so 1250000 is sent as -1250000. The row's ID goes
                ' along as the source record.
                txtORCID.Text = stpORCheque(Enums.TriAction.Insert, txtSanadID.Text, Val(cboPName.SelectedValue), cboPName.Tag, Val(r.Cells("Amount").Value.ToString.Replace(",", "")) * -1, txtDescription.Text.Trim, r.Cells("ID").Value, 0, True)
                If Val(txtORCID.Text) < 1 Then Exit Sub
                If stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, 0, 0, 0, txtORCID.Text, 0, 0, 0, True, TriState.False) < 1 Then Exit Sub
                SerialNo = r.Cells("SerialNo").Value.ToString
                Amount = Val(r.Cells("Amount").Value.ToString.Replace(",", "")) * -1
                ATitle = "پرداخت"
                State = Enums.RecChequeState.Outed
                OCID = CLng(txtORCID.Text)
            End If

            ' The row is appended at the end of frmDocInsert's grid, and only after both
            ' stored-procedure calls have succeeded.
            frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, Amount, ATitle, Me.Text, Val(cboPName.SelectedValue), cboPName.Tag, Nothing, Nothing, SerialNo, RDate, Nothing, Nothing, BName, AccountNo, AccountOwner, State, RCID, OCID, ORCID, Nothing, Nothing, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, txtDescription.Text.Trim, "Delete")
            SavedRows.Add(r)
        Next

        ' Closing runs only when every row got through.
        btnClose.PerformClick()
    End Sub

    Private Sub btnRCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRCheque.Click
        Dim frm As New frmRCheque
        frm.RCOut(txtSanadID.Text, Val(cboPName.SelectedValue), chkReturned.Checked)
    End Sub

    Private Sub frmRCOut_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the person table loaded by MeIni.
        ds.Dispose()
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub
End Class
