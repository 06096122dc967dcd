' Keeps the running totals of an opening balance form up to date as the user types or edits the
' cheque grids. Each asset box in gbxBed recomputes txtBed, and each debt or capital box in gbxBes
' recomputes txtBes. Any change to either total writes txtBed minus txtBes into txtMandeh. Rows
' added to the two cheque grids add their amount to txtRCheque or txtPCheque, and rows being
' hidden subtract it. Because those boxes are themselves summed into the group totals, a grid edit
' flows through to txtMandeh.
Partial Public Class frmFirstD
    Inherits System.Windows.Forms.Form

    Private Sub txtRCheque_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRCheque.TextChanged
        FormatCur(sender, False, True)

        ' Clearing first makes the sum start at zero, since Val of an empty string gives 0.
        ' Clearing and each later assignment raise txtBed_TextChanged, so txtMandeh is refreshed
        ' at every step.
        txtBed.Clear()
        For Each ctl As Object In gbxBed.Controls

            If TypeOf ctl Is TextBox Then
                ' Val reads digits only up to the first character it cannot parse, so the
                ' thousands commas are removed first. For example, "1,200" and "300" add to 1500.
                ' Every TextBox in the group counts, including the one that raised the event.
                txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(ctl.Text.Replace(",", ""))
            End If

        Next
    End Sub
    Private Sub txtFurniture_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFurniture.TextChanged, txtPBed.TextChanged
        FormatCur(sender, False, True)

        ' Same rebuild as for txtRCheque: the total is cleared and then re-summed from every
        ' TextBox in gbxBed.
        txtBed.Clear()
        For Each ctl As Object In gbxBed.Controls

            If TypeOf ctl Is TextBox Then
                txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(ctl.Text.Replace(",", ""))
            End If

        Next

    End Sub

    ''' <summary>
    ''' Bank, cash and goods totals may be negative; like the other asset boxes they make up txtBed.
    ''' </summary>
    Private Sub txtBank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBank.TextChanged, txtCash.TextChanged, txtGood.TextChanged
        FormatCur(sender, False, False)

        txtBed.Clear()
        For Each ctl As Object In gbxBed.Controls
            If TypeOf ctl Is TextBox Then
                txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(ctl.Text.Replace(",", ""))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The document is balanced when the assets (txtBed) equal the debts and capital (txtBes).
    ''' </summary>
    Private Sub txtBed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBed.TextChanged, txtBes.TextChanged
        FormatCur(sender, False, False)
        ' This runs for both totals, so editing either side keeps the balance current. For
        ' example, assets 5,000 and liabilities 3,500 give 1500.
        txtMandeh.Text = Val(txtBed.Text.Replace(",", "")) - Val(txtBes.Text.Replace(",", ""))
    End Sub

    Private Sub txtPBes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPBes.TextChanged
        FormatCur(sender, False, True)

        ' Rebuilds the liabilities total from every TextBox in gbxBes, in the same way that txtBed
        ' is rebuilt from gbxBed.
        txtBes.Clear()
        For Each ctl As Object In gbxBes.Controls

            If TypeOf ctl Is TextBox Then
                txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(ctl.Text.Replace(",", ""))
            End If
        Next
    End Sub

    Private Sub txtPCheque_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCheque.TextChanged
        FormatCur(sender, False, True)

        txtBes.Clear()
        For Each ctl As Object In gbxBes.Controls
            If TypeOf ctl Is TextBox Then
                txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(ctl.Text.Replace(",", ""))
            End If
        Next
    End Sub

    Private Sub txtMoney_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMoney.TextChanged
        FormatCur(sender, False, False)

        txtBes.Clear()
        For Each ctl As Object In gbxBes.Controls
            If TypeOf ctl Is TextBox Then
                txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(ctl.Text.Replace(",", ""))
            End If
        Next
    End Sub

    Private Sub dgvPCheque_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPCheque.RowsAdded
        ' While blnFirst is set, added rows neither change txtPCheque nor call Radif. SelRow still
        ' runs for every added row.
        If Not blnFirst Then
            ' The new row's amount is added to the current box total. Changing txtPCheque then
            ' re-sums txtBes.
            txtPCheque.Text = Val(txtPCheque.Text.Replace(",", "")) + Val(dgvPCheque.Rows(e.RowIndex).Cells("PCAmount").Value.ToString.Replace(",", ""))
            Radif(sender, True)
        End If
        SelRow(dgvPCheque, e.RowIndex)
    End Sub

    Private Sub dgvPCheque_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPCheque.RowsRemoved
        Radif(sender, True)
    End Sub

    Private Sub dgvRCheque_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvRCheque.RowsAdded
        If Not blnFirst Then
            ' Same as for the paid cheque grid, using the RCAmount column and txtRCheque, which
            ' feeds into txtBed.
            txtRCheque.Text = Val(txtRCheque.Text.Replace(",", "")) + Val(dgvRCheque.Rows(e.RowIndex).Cells("RCAmount").Value.ToString.Replace(",", ""))
            Radif(sender, True)
        End If
        SelRow(dgvRCheque, e.RowIndex)
    End Sub

    Private Sub dgvRCheque_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvRCheque.RowsRemoved
        Radif(sender, True)
    End Sub

    Private Sub dgvRCheque_RowStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvRCheque.RowStateChanged
        ' Only a change to the Visible state counts, and only when the row becomes hidden. Its
        ' amount is then taken off the total, so a hidden row leaves the sum without being
        ' deleted.
        If e.StateChanged = DataGridViewElementStates.Visible Then
            If e.Row.Visible = False Then
                txtRCheque.Text = Val(txtRCheque.Text.Replace(",", "")) - Val(e.Row.Cells("RCAmount").Value.ToString.Replace(",", ""))
            End If
        End If
    End Sub

    Private Sub dgvPCheque_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvPCheque.RowStateChanged
        If e.StateChanged = DataGridViewElementStates.Visible Then
            If e.Row.Visible = False Then
                txtPCheque.Text = Val(txtPCheque.Text.Replace(",", "")) - Val(e.Row.Cells("PCAmount").Value.ToString.Replace(",", ""))
            End If
        End If
    End Sub
    Private Sub frmFirstD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Finds the grid by naming rule: "dgv" plus the selected tab's name without its first
            ' three characters. For example, a tab named xyzRCheque maps to dgvRCheque inside that
            ' tab.
            frmSearch.MeIni(Me, tbc.Controls(tbc.SelectedTab.Name).Controls("dgv" + tbc.SelectedTab.Name.Substring(3, tbc.SelectedTab.Name.Length - 3)))
        End If
    End Sub
End Class
