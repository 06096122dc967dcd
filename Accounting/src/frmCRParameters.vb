''' <summary>
''' Walks the user through each row of the "NullParam" table in a modal dialog, showing the row's
''' name and prompt and writing the trimmed typed value back into its ParaValue. Both buttons share
''' the row index i: OK saves and moves forward, closing after the last row, while Previous saves
''' and moves back. MeIni must run first to reset i and open the dialog, and the table needs at
''' least one row.
''' </summary>
Public Class frmCRParameters
    ''' <summary>
    ''' Index of the table row currently shown.
    ''' </summary>
    Private i As Integer
    Friend Sub MeIni()
        i = 0
        lblPName.Text = dsAccounting.Tables("NullParam").Rows(0).Item("ParaName").ToString
        lblPromptText.Text = dsAccounting.Tables("NullParam").Rows(0).Item("PromptText").ToString
        ' With a single row, the first screen is already the last, so OK gets its final caption at
        ' once.
        If dsAccounting.Tables("NullParam").Rows.Count < 2 Then btnOK.Text = "تاييد"
        Using Me
            Me.ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        dsAccounting.Tables("NullParam").Rows(i).Item("ParaValue") = txtPValue.Text.Trim
        txtPValue.Clear()
        i += 1
        ' Closing only after the value is stored means every row has been written by the time the
        ' dialog ends.
        If i = dsAccounting.Tables("NullParam").Rows.Count Then Me.Close()
        If i < dsAccounting.Tables("NullParam").Rows.Count Then
            lblPName.Text = dsAccounting.Tables("NullParam").Rows(i).Item("ParaName").ToString
            lblPromptText.Text = dsAccounting.Tables("NullParam").Rows(i).Item("PromptText").ToString
            ' Reloads any value saved earlier, so stepping back and forward keeps entries.
            txtPValue.Text = dsAccounting.Tables("NullParam").Rows(i).Item("ParaValue").ToString
            If i = (dsAccounting.Tables("NullParam").Rows.Count - 1) Then
                btnOK.Text = "تاييد"
            End If
            btnPrevious.Enabled = True
            txtPValue.Focus()
            Sel(txtPValue)
        End If
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        dsAccounting.Tables("NullParam").Rows(i).Item("ParaValue") = txtPValue.Text.Trim
        i -= 1
        lblPName.Text = dsAccounting.Tables("NullParam").Rows(i).Item("ParaName").ToString
        lblPromptText.Text = dsAccounting.Tables("NullParam").Rows(i).Item("PromptText").ToString
        txtPValue.Text = dsAccounting.Tables("NullParam").Rows(i).Item("ParaValue").ToString
        btnOK.Text = "بعدی >"
        txtPValue.Focus()
        ' Disabling the button at row 0 keeps i from going below zero.
        If i = 0 Then sender.Enabled = False
    End Sub

    Private Sub txtPValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPValue.GotFocus
        Sel(sender)
    End Sub
End Class
