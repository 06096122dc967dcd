' Shows rows from the vewIVHistory view in the dgv grid and keeps running totals of quantity,
' amount and benefit as rows are added. The filter group box collects criteria, and btnOK_Click
' turns them into a SQL string kept in the SQL field, saves three checkbox states to the registry
' and then calls btnRefresh_Click. While the filter is open, the bottom panel and toolbar are
' disabled. On close, form and grid settings are saved, ds is disposed and the form's Tag entry is
' removed from frmMain.clcIVHistory.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Public Class frmIVHistory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the query text built by btnOK_Click, which it then passes on by calling
    ''' btnRefresh_Click.
    ''' </summary>
    Dim SQL As Object


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmIVHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
        ' The form is registered in frmMain.clcIVHistory under its Tag, so the same key must be
        ' removed here.
        frmMain.clcIVHistory.Remove(Tag.ToString())
    End Sub

    Private Sub txtSumTedad_TextChanged(sender As Object, e As EventArgs) Handles txtTotal.TextChanged, txtSum.TextChanged, txtBenefit.TextChanged, txtPerecent.TextChanged
        FormatCur(sender, False, False)

    End Sub

    Private Sub dgvGHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub
    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Commas are removed before Val because Val stops at the first comma, so "1,200" would
        ' read as 1; rows with a negative Tedad are drawn in red.
        If Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If
        SelRow(sender, e.RowIndex)
        ' Totals add to whatever the text boxes already hold, so they must be cleared before the
        ' grid is refilled or they will keep growing.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", ""))
        txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
        txtBenefit.Text = Val(txtBenefit.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Benefit").Value.ToString.Replace(",", ""))
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        ' Swapping CancelButton makes Escape close the filter box while it is open and close the
        ' form otherwise.
        If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False

    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkGName_CheckedChanged(sender As Object, e As EventArgs)
        cboGName.Enabled = sender.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        SQL = "SELECT * from vewIVHistory"
        ' A checked box is -1 in VB, so (-1*1)*-1 gives bnf=1 and an unchecked box gives 0. The
        ' dates are inserted as quoted text.
        SQL += $" WHERE Main=1 and bnf={(chkBnf.Checked * 1) * -1} and IDate<='{mskTDate.SelectedDate}' and IDate>='{mskFDate.SelectedDate}' and ("
        If chkMaster.Checked Then SQL += " DID=" + chkMaster.Tag.ToString() + " or"
        If chkReturned.Checked Then SQL += " DID=" + chkReturned.Tag.ToString()
        ' Removes the trailing " or" (3 characters). For example, with only chkMaster checked, "(
        ' DID=5 or" becomes "( DID=5".
        If SQL.EndsWith("or") Then SQL = SQL.Remove(SQL.Length - 3)
        If Tag.ToString.StartsWith("-1") Then SQL += " or DID=-100"

        ' Every later condition ends with " and", so that one trim at the end can cut the dangling
        ' keyword.
        SQL += ") and"

        If cboUser.SelectedValue IsNot DBNull.Value Then SQL += " UserID=" + cboUser.SelectedValue.ToString & " and"
        If Not String.IsNullOrWhiteSpace(cboGName.Text) AndAlso
           cboGName.SelectedValue IsNot Nothing Then SQL += " GCode=" & cboGName.SelectedValue & " and"
        ' Single quotes are doubled so the text stays inside the SQL literal, and the N prefix
        ' keeps Unicode text intact.
        If pnlProp1.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp1.Text) Then SQL += $" Prop1=N'{cboProp1.Text.Trim().Replace("'", "''")}' and"
        If pnlProp2.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp2.Text) Then SQL += $" Prop2=N'{cboProp2.Text.Trim().Replace("'", "''")}' and"
        If pnlProp3.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp3.Text) Then SQL += $" Prop3=N'{cboProp3.Text.Trim().Replace("'", "''")}' and"
        If pnlProp4.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp4.Text) Then SQL += $" Prop4=N'{cboProp4.Text.Trim().Replace("'", "''")}' and"
        If pnlProp5.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp5.Text) Then SQL += $" Prop5=N'{cboProp5.Text.Trim().Replace("'", "''")}' and"
        If pnlProp6.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp6.Text) Then SQL += $" Prop6=N'{cboProp6.Text.Trim().Replace("'", "''")}' and"
        If Not String.IsNullOrWhiteSpace(cboPName.Text) Then
            ' A selected product is matched by code; typed text that matches no item falls back to
            ' a substring LIKE search.
            If cboPName.SelectedValue IsNot Nothing Then SQL += " PCode=" & cboPName.SelectedValue.ToString & " and" Else SQL += $" IVPName like N'%{cboPName.Text.Trim.Replace("'", "''")}%' and"
        End If
        If cboMtID.SelectedValue IsNot DBNull.Value Then SQL += " MtID=" + cboMtID.SelectedValue.ToString & " and"
        If Not IsDBNull(cboGGName.SelectedValue) Then SQL += " GGID=" + cboGGName.SelectedValue.ToString & " and"
        If Not IsDBNull(cboPGName.SelectedValue) Then SQL += " PGID=" + cboPGName.SelectedValue.ToString & " and"
        If Not IsDBNull(cboPtName.SelectedValue) Then SQL += " PtID=" + cboPtName.SelectedValue.ToString & " and"

        ' Removes the final " and" (4 characters), including the one after ")" when no further
        ' filter applied.
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        ' The checkbox states are stored as strings under this form's Name.
        SetRegistryValue(Name, chkMaster.Name, chkMaster.Checked, RegistryValueKind.String)
        SetRegistryValue(Name, chkReturned.Name, chkReturned.Checked, RegistryValueKind.String)
        SetRegistryValue(Name, chkBnf.Name, chkBnf.Checked, RegistryValueKind.String)

        btnRefresh_Click(sender, New EventArgs)
    End Sub


End Class
