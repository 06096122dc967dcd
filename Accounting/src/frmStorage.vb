''' <summary>
''' Lists the storage records in a grid inside the main MDI window. MeIni is the entry point: it
''' stops unless RCheck passes, applies form and grid settings, and loads the Storage table into the
''' shared DataSet ordered by ID. It then copies each row into the grid through dgvRowAdd, shows the
''' form and writes a log entry. Closing the form calls the same settings routines with True and
''' disposes the DataSet. Insert hands off to a main menu item, while Update opens frmStInsert
''' tagged "Update", and only when a grid row is selected.
''' </summary>
Public Class frmStorage
    ''' <summary>
    ''' Filled by MeIni and disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
    Friend Sub MeIni()
        ' When the check fails, the method returns before anything is loaded, shown or logged.
        If Not RCheck(CLng(CurrentUser_Value), 3000, True) Then Exit Sub
        Me.MdiParent = frmMain

        FormSettings(Me, False, 0)
        GridSettings(Me.dgv, False)

        ' If loading fails, the grid stays empty and the form is never shown.
        If Not LoadData("SELECT * FROM Storage ORDER BY ID", "Storage", ds, cnnAccounting, True) Then Exit Sub
        For Each row As DataRow In ds.Tables("Storage").Rows
            ' Each row goes in at the current row count, so the grid keeps the query's ID order.
            ' CStr and CULng throw on a DBNull column value.
            dgvRowAdd(Me.dgv.RowCount, CULng(row.Item("Code")), CStr(row.Item("SName")), CULng(row.Item("InvCodeFrom")), CULng(row.Item("InvCodeTo")), CStr(row.Item("Description")), CULng(row.Item("ID")))
        Next
        Me.dgv.Font = New Font(Me.Font.Name, 10, FontStyle.Regular)

        Me.Show()
        InsertToLog("مشاهده ی انبارها ", Task.ShowStorageInCat)
    End Sub
    Friend Sub dgvRowAdd(ByVal RowIndex As Integer, ByVal Code As ULong, ByVal SName As String, ByVal InvCodeFrom As ULong, ByVal InvCodeTo As ULong, ByVal Description As String, ByVal ID As ULong)
        ' The first cell is a one-based row number, so index 0 shows 1, and the record ID goes in
        ' the last cell. The argument order must match the grid's column order.
        dgv.Rows.Insert(RowIndex, RowIndex + 1, Code, SName, InvCodeFrom, InvCodeTo, Description, ID)
    End Sub

    Private Sub frmStorage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Passes True where MeIni passed False, pairing the close with the setup.
        FormSettings(Me, True, 0)
        GridSettings(Me.dgv, True)
        ds.Dispose()
    End Sub
    Private Sub dgvStorage_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsert.Click
        frmMain.mnuSInsert.PerformClick()
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' The tag is set before MeIni runs, so it is already present during initialization.
        frmStInsert.Tag = "Update"
        frmStInsert.MeIni()
    End Sub
    Private Sub txtICode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtIDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtISName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtUCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtUDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtUSName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtICode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub
    Private Sub txtIDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtISName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtUCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub
    Private Sub txtUDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtUSName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 opens the search form with this form and its grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, CType(sender, DataGridView))
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Rows.Insert raises this event, so every row dgvRowAdd adds during loading also passes
        ' through SelRow with its index.
        SelRow(Me.dgv, e.RowIndex)
    End Sub

End Class
