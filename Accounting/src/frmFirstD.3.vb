' Keeps the running totals on an opening-balance form in step with four grids: goods, persons,
' banks and cash. Each grid's RowsAdded handler zeroes the new row's amount cells, fills them from
' a database view keyed by the row's ID, and adds the row to its total box. For the person, bank
' and cash grids, CellBeginEdit stores a cell's old numeric value in its Tag, and CellEndEdit
' cleans and formats the new text, then moves the total by the change. Totals are kept as text and
' re-read with Val after removing the thousands separators. A final button makes sure an opening
' document exists before it opens the insert form.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmFirstD
    Inherits System.Windows.Forms.Form

#Region "Good"
    ''' <summary>
    ''' From column 6 on, goods columns come in pairs, and a pair adds its product to txtGood;
    ''' columns before 6 are not edited here.
    ''' </summary>
    Private Sub dgvGood_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGood.CellEndEdit
        If e.ColumnIndex < 6 Then Exit Sub
        ' A cleared cell becomes 0, so the ToString calls below do not fail on Nothing.
        If dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        ' Odd columns may stay negative, so only one leading minus is kept. Even columns have
        ' every minus removed, so they are never negative.
        If e.ColumnIndex Mod 2 <> 0 Then
            If sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.StartsWith("-") Then
                sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "-" & sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
            Else
                sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
            End If
        Else
            dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        End If
        ' Commas are removed before Val because Val stops at the first comma: "1,250" would read
        ' as 1. For example, "1250.5" becomes "1,250.5".
        dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")), "###,0.####")
        ' The partner cell of an even column is the next one and of an odd column the previous
        ' one. Example: cells 6 and 7 now hold 3 and 2000, txtGood is 10000 and Tag is 4000, so
        ' txtGood becomes 10000 - 4000 + 6000 = 12000.
        If e.ColumnIndex Mod 2 = 0 Then
            txtGood.Text = Val(txtGood.Text.Replace(",", "")) - dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + (Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")) * (Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value.ToString.Replace(",", ""))))
        Else
            txtGood.Text = Val(txtGood.Text.Replace(",", "")) - dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + (Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")) * (Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value.ToString.Replace(",", ""))))
        End If
    End Sub
    Private Sub dgvGood_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvGood.RowsAdded
        ' Every odd column from 7 starts at 0, which leaves each pair's product 0 until the data
        ' below fills it in.
        For i As Integer = 7 To dgvGood.ColumnCount - 1 Step 2
            dgvGood.Rows(e.RowIndex).Cells(i).Value = 0
        Next
        ' Every even column from 6 gets the same Fi value from Good for this row's ID, one query
        ' per column.
        For i As Integer = 6 To dgvGood.ColumnCount - 1 Step 2
            Using Command As New SqlClient.SqlCommand
                With Command
                    .CommandText = "select Fi from Good where ID=@ID"
                    .Parameters.AddWithValue("@ID", dgvGood.Rows(e.RowIndex).Cells("ID").Value)
                    .Connection = cnnAccounting
                    dgvGood.Rows(e.RowIndex).Cells(i).Value = Val(.ExecuteScalar)
                End With
            End Using
        Next
        ' Without a saved opening document, txtSanadID is below 1, so the row keeps only its
        ' defaults and is not added to txtGood.
        If Val(txtSanadID.Text) < 1 Then Exit Sub
        If Not LoadData("select * from vewFirstG where GID=" & dgvGood.Rows(e.RowIndex).Cells("ID").Value.ToString, "FirstG", ds, cnnAccounting, True) Then Exit Sub
        ' Each view row names the column it belongs to through SName. Tedad is added to that
        ' column, and Fi overwrites the column named SName plus "Fi", so several rows for one
        ' column add up.
        For Each dtRow As DataRow In ds.Tables("FirstG").Rows
            dgvGood.Rows(e.RowIndex).Cells(dtRow("SName")).Value += dtRow("Tedad")
            dgvGood.Rows(e.RowIndex).Cells(dtRow("SName") + "Fi").Value = dtRow("Fi")
        Next
        ' When blnFirst is set, the pair products are not added to txtGood here.
        If Not blnFirst Then
            For i As Integer = 6 To dgvGood.ColumnCount - 1 Step 2
                txtGood.Text = Val(txtGood.Text.Replace(",", "")) + (Val(dgvGood.Rows(e.RowIndex).Cells(i).Value.ToString.Replace(",", "")) * (Val(dgvGood.Rows(e.RowIndex).Cells(i + 1).Value.ToString.Replace(",", ""))))
            Next
        End If
        SelRow(sender, e.RowIndex)

    End Sub

#End Region

#Region "Person"
    ''' <summary>
    ''' Columns 3 and 4 hold the Bed and Bes amounts. The old value is kept in Tag so CellEndEdit
    ''' can take it out of the total.
    ''' </summary>
    Private Sub dgvPersons_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvPersons.CellBeginEdit
        If e.ColumnIndex < 3 Then Exit Sub
        dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvPersons_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPersons.CellEndEdit
        If e.ColumnIndex < 3 Then Exit Sub
        If dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        ' Every minus is removed, so person amounts are never negative.
        sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")), "###,0.####")
        ' A nonzero amount on one side clears the other side, so a row holds either Bed or Bes.
        ' Example: Bes was 500 and the user types 300 in Bed. 500 leaves txtPBes, cell 4 becomes
        ' 0, and the step below adds 300 to txtPBed.
        If e.ColumnIndex = 3 AndAlso Not Val(dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")) = 0 Then
            txtPBes.Text = Val(txtPBes.Text.Replace(",", "")) - Val(dgvPersons.Rows(e.RowIndex).Cells(4).Value.ToString.Replace(",", ""))
            dgvPersons.Rows(e.RowIndex).Cells(4).Value = 0
        ElseIf e.ColumnIndex = 4 AndAlso Not Val(dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")) = 0 Then
            txtPBed.Text = Val(txtPBed.Text.Replace(",", "")) - Val(dgvPersons.Rows(e.RowIndex).Cells(3).Value.ToString.Replace(",", ""))
            dgvPersons.Rows(e.RowIndex).Cells(3).Value = 0
        End If

        ' Any column other than 3, including 4, updates txtPBes by new value minus Tag.
        If e.ColumnIndex = 3 Then
            txtPBed.Text = Val(txtPBed.Text.Replace(",", "")) - dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + Val(dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
        Else
            txtPBes.Text = Val(txtPBes.Text.Replace(",", "")) - dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + Val(dgvPersons.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
        End If
    End Sub

    Private Sub dgvPersons_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPersons.RowsAdded
        ' Both sides start at 0, so a person with no view rows adds nothing to the totals.
        dgvPersons.Rows(e.RowIndex).Cells(3).Value = 0
        dgvPersons.Rows(e.RowIndex).Cells(4).Value = 0
        If Not LoadData("select * from vewFirstP where PID=" & dgvPersons.Rows(e.RowIndex).Cells("PID").Value.ToString, "FirstP", ds, cnnAccounting, True) Then Exit Sub
        ' A positive Amount goes to Bed. Zero or negative goes to Bes as its absolute value, so
        ' -700 becomes 700. With several view rows, the later rows write over earlier ones.
        For Each dtRow As DataRow In ds.Tables("FirstP").Rows
            If dtRow("Amount") > 0 Then
                dgvPersons.Rows(e.RowIndex).Cells("Bed").Value = dtRow("Amount")
            Else
                dgvPersons.Rows(e.RowIndex).Cells("Bes").Value = Math.Abs(dtRow("Amount"))
            End If
        Next
        ' When blnFirst is set, the row's Bed and Bes are not added to the totals here.
        If Not blnFirst Then
            txtPBed.Text = Val(txtPBed.Text.Replace(",", "")) + Val(dgvPersons.Rows(e.RowIndex).Cells(3).Value.ToString.Replace(",", ""))
            txtPBes.Text = Val(txtPBes.Text.Replace(",", "")) + Val(dgvPersons.Rows(e.RowIndex).Cells(4).Value.ToString.Replace(",", ""))
        End If
        SelRow(sender, e.RowIndex)
    End Sub
#End Region

#Region "Bank"
    ''' <summary>
    ''' The old value is kept in Tag so the edit can be taken out of txtBank as a difference.
    ''' </summary>
    Private Sub dgvBank_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvBank.CellBeginEdit
        If e.ColumnIndex < 3 Then Exit Sub
        dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvBank_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBank.CellEndEdit
        If e.ColumnIndex < 3 Then Exit Sub
        If dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        ' A leading minus survives, so bank amounts may be negative.
        If sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.StartsWith("-") Then
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "-" & sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        Else
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        End If
        dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")), "###,0.####")
        ' txtBank moves by the new value minus the old one. Example: 1000 changed to 1500 raises
        ' txtBank by 500.
        txtBank.Text = Val(txtBank.Text.Replace(",", "")) - dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + Val(dgvBank.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvBank_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvBank.RowsAdded
        dgvBank.Rows(e.RowIndex).Cells(3).Value = 0
        ' If LoadData returns False, the row keeps 0 and is not added to txtBank.
        If Not LoadData("select * from vewFirstB where BID=" & dgvBank.Rows(e.RowIndex).Cells("BID").Value.ToString, "FirstB", ds, cnnAccounting, True) Then Exit Sub
        For Each dtRow As DataRow In ds.Tables("FirstB").Rows
            ' With several view rows, the last Amount wins.
            dgvBank.Rows(e.RowIndex).Cells("BAmount").Value = dtRow("Amount")
        Next
        ' Unlike the goods and person grids, this addition does not depend on blnFirst.
        txtBank.Text = Val(txtBank.Text.Replace(",", "")) + Val(dgvBank.Rows(e.RowIndex).Cells(3).Value.ToString.Replace(",", ""))
    End Sub

#End Region

#Region "Cash"
    ''' <summary>
    ''' The old value is kept in Tag for the difference that CellEndEdit applies to txtCash.
    ''' </summary>
    Private Sub dgvCash_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvCash.CellBeginEdit
        If e.ColumnIndex < 3 Then Exit Sub
        dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvCash_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCash.CellEndEdit
        If e.ColumnIndex < 3 Then Exit Sub
        If dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        ' As in the bank grid, a single leading minus is kept, so cash amounts may be negative.
        If sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.StartsWith("-") Then
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "-" & sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        Else
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        End If
        dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")), "###,0.####")
        ' txtCash moves by the new value minus the old one. Example: -200 changed to 300 raises
        ' txtCash by 500.
        txtCash.Text = Val(txtCash.Text.Replace(",", "")) - dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + Val(dgvCash.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvCash_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvCash.RowsAdded
        dgvCash.Rows(e.RowIndex).Cells(3).Value = 0
        If Not LoadData("select * from vewFirstC where CID=" & dgvCash.Rows(e.RowIndex).Cells("CID").Value.ToString, "FirstC", ds, cnnAccounting, True) Then Exit Sub
        ' With several view rows, the last Amount wins.
        For Each dtRow As DataRow In ds.Tables("FirstC").Rows
            dgvCash.Rows(e.RowIndex).Cells("CAmount").Value = dtRow("Amount")
        Next
        ' This addition does not depend on blnFirst, the same as the bank grid.
        txtCash.Text = Val(txtCash.Text.Replace(",", "")) + Val(dgvCash.Rows(e.RowIndex).Cells(3).Value.ToString.Replace(",", ""))
    End Sub

#End Region

    Private Sub btnInsertPC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsertPC.Click
        ' Exits at once if RCheck fails for the current user and code 60005.
        If Not RCheck(CurrentUser_Value, 60005, True) Then Exit Sub
        ' When no opening document is saved yet, stpD inserts one with a fixed date and
        ' description, and its result becomes txtSanadID. The form opens only if that result is 1
        ' or more.
        If Val(txtSanadID.Text) < 1 Then
            txtSanadID.Text = stpD(Enums.TriAction.Insert, "1380/01/01", -1, "", "سند افتتاحيه", -100, -1, 0, True)
            If Val(txtSanadID.Text) < 1 Then Exit Sub
        End If
        frmBHOut.MeIni(Enums.TriAction.Insert)
    End Sub
End Class
