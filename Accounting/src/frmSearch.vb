' Lets the user find a row in another form's DataGridView, either across all visible columns or in
' one chosen column, by exact or contains match. The caller passes the owner form and grid to
' MeIni, which fills the column list and shows this dialog modally. The first OK press runs Search
' from the top, and later presses run SearchNext from the last hit. Which of the two runs is
' decided by the OK button's Tag. The Tag follows the button's caption through btnOK_TextChanged,
' so any handler that resets the caption also restarts the search. Text compare mode makes the =
' and InStr comparisons here case-insensitive, on top of the LCase calls.
Option Compare Text

Imports System.Windows.Forms

Public Class frmSearch
    ''' <summary>
    ''' Reused across MeIni calls; its single Search table is dropped and rebuilt each time, so the
    ''' column list always matches the grid now passed.
    ''' </summary>
    Dim ds As New DataSet
    Dim dgvObj As DataGridView
    Dim I, J, I1 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Centres the dialog over frm: with frm.Left 100, frm.Width 800 and a dialog width of 300,
    ''' Left becomes 100 + 250 = 350. The combo lists only visible columns not named radifno,
    ''' matched in any case. Setting SelectedIndex to 0 needs at least one such column. ShowDialog
    ''' blocks until the dialog closes.
    ''' </summary>
    Public Sub MeIni(ByVal frm As Form, ByVal dgv As DataGridView)
        Me.Left = frm.Left + (frm.Width - Me.Width) / 2
        Me.Top = frm.Top + (frm.Height - Me.Height) / 2
        dgvObj = dgv
        If ds.Tables.Contains("Search") Then ds.Tables.Remove("Search")
        ds.Tables.Add("Search")
        ds.Tables("Search").Columns.Add("ColumnHeader")
        ds.Tables("Search").Columns.Add("ColumnName")
        For Each dgvColumn As DataGridViewColumn In dgv.Columns
            If dgvColumn.Name.ToLower <> "radifno" AndAlso dgvColumn.Visible = True Then ds.Tables("Search").Rows.Add(dgvColumn.HeaderText, dgvColumn.Name)
        Next
        ' The source is the DataSet itself, so the members are qualified with the table name.
        cboCols.DataSource = ds
        cboCols.DisplayMember = "Search.ColumnHeader"
        cboCols.ValueMember = "Search.ColumnName"
        cboCols.SelectedIndex = 0
        cboCompare.SelectedIndex = 0
        txtSearch.Clear()
        rdbAll.Checked = True
        Me.ShowDialog()
    End Sub
    Private Sub Search()
        ' Changing the caption fires btnOK_TextChanged, which moves the Tag to SearchNext, so the
        ' next OK press continues instead of restarting.
        btnOK.Text = "بعدی"
        IxneVio.MouseWait()
        If rdbAll.Checked Then

            ' Scans row by row and, in each row, visible columns left to right, stopping at the
            ' first hit. The = mode compares the whole cell text. The other mode accepts any
            ' substring, so an empty search text matches the first non-empty visible cell.
            For I = 0 To dgvObj.RowCount - 1
                For J = 0 To dgvObj.ColumnCount - 1
                    If dgvObj.Columns(J).Visible = False Then Continue For
                    If cboCompare.Text = "=" Then
                        If LCase(Convert.ToString(dgvObj.Rows(I).Cells(J).Value)) = LCase(txtSearch.Text) Then
                            IxneVio.SelRow(dgvObj, I)
                            IxneVio.MouseUnWait()
                            Return
                        End If
                    Else
                        If InStr(LCase(Convert.ToString(dgvObj.Rows(I).Cells(J).Value)), LCase(txtSearch.Text)) <> 0 Then
                            IxneVio.SelRow(dgvObj, I)
                            IxneVio.MouseUnWait()
                            Return
                        End If
                    End If
                Next
            Next

        Else

            For I = 0 To dgvObj.RowCount - 1
                If cboCompare.Text = "=" Then
                    ' SelectedValue holds the column Name, so the cell is looked up by name rather
                    ' than index.
                    If LCase(Convert.ToString(dgvObj.Rows(I).Cells(cboCols.SelectedValue).Value)) = LCase(txtSearch.Text) Then
                        IxneVio.SelRow(dgvObj, I)
                        IxneVio.MouseUnWait()
                        Return
                    End If
                Else
                    If InStr(LCase(Convert.ToString(dgvObj.Rows(I).Cells(cboCols.SelectedValue).Value)), LCase(txtSearch.Text)) <> 0 Then
                        IxneVio.SelRow(dgvObj, I)
                        IxneVio.MouseUnWait()
                        Return
                    End If
                End If
            Next

        End If
        ' Reached only when no row matched. Clearing the selection before the message shows the
        ' user that nothing is selected. Restoring the caption returns the Tag to Search.
        For Each dgvRow As DataGridViewRow In dgvObj.Rows
            dgvRow.Selected = False
        Next
        IxneVio.MouseUnWait()
        MsgBox("متن مورد نظر یافت نشد", MsgBoxStyle.Critical, "حسابداری فارس")
        btnOK.Text = "جستجو"
    End Sub
    Private Sub SearchNext()
        ' Saves the previous hit. If the rest of the grid has no match, that row is selected again
        ' instead of leaving the last row.
        I1 = I
        IxneVio.MouseWait()
        If rdbAll.Checked Then

            For I = I + 1 To dgvObj.RowCount - 1
                For J = 0 To dgvObj.ColumnCount - 1
                    If dgvObj.Columns(J).Visible = False Then Continue For
                    If cboCompare.Text = "=" Then
                        If LCase(Convert.ToString(dgvObj.Rows(I).Cells(J).Value)) = LCase(txtSearch.Text) Then
                            IxneVio.SelRow(dgvObj, I)
                            IxneVio.MouseUnWait()
                            I1 = I
                            Return
                        End If
                    Else
                        If InStr(LCase(Convert.ToString(dgvObj.Rows(I).Cells(J).Value)), LCase(txtSearch.Text)) <> 0 Then
                            IxneVio.SelRow(dgvObj, I)
                            IxneVio.MouseUnWait()
                            I1 = I
                            Return
                        End If
                    End If
                Next
            Next

        Else

            For I = I + 1 To dgvObj.RowCount - 1
                If cboCompare.Text = "=" Then
                    If LCase(Convert.ToString(dgvObj.Rows(I).Cells(cboCols.SelectedValue).Value)) = LCase(txtSearch.Text) Then
                        IxneVio.SelRow(dgvObj, I)
                        IxneVio.MouseUnWait()
                        I1 = I
                        Return
                    End If
                Else
                    If InStr(LCase(Convert.ToString(dgvObj.Rows(I).Cells(cboCols.SelectedValue).Value)), LCase(txtSearch.Text)) <> 0 Then
                        IxneVio.SelRow(dgvObj, I)
                        IxneVio.MouseUnWait()
                        I1 = I
                        Return
                    End If
                End If
            Next

        End If
        ' Reaching the end does not wrap to the top. Resetting the caption makes the next press
        ' start over from row 0 through Search.
        IxneVio.MouseUnWait()
        MsgBox("شما به انتهای جستجو رسیدید", MsgBoxStyle.Information, "حسابداری فارس")
        btnOK.Text = "جستجو"
        IxneVio.SelRow(dgvObj, I1)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If btnOK.Tag = "Search" Then
            Search()
        Else
            SearchNext()
        End If
    End Sub

    ''' <summary>
    ''' The column combo is used only when searching a single column. Any change of scope restarts
    ''' the search.
    ''' </summary>
    Private Sub rdbSpecial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbSpecial.CheckedChanged
        If rdbSpecial.Checked Then
            cboCols.Enabled = True
        Else
            cboCols.Enabled = False
        End If
        btnOK.Text = "جستجو"
    End Sub

    Private Sub cboCols_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCols.KeyPress
        IxneVio.FocusNextControl(Me, sender, e)
    End Sub

    Private Sub cboCols_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCols.SelectedIndexChanged
        btnOK.Text = "جستجو"
    End Sub

    Private Sub btnOK_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.TextChanged
        ' The Tag is derived only from the caption, so captions and the Tag strings compared in
        ' btnOK_Click must stay in step.
        If btnOK.Text = "جستجو" Then btnOK.Tag = "Search" Else btnOK.Tag = "SearchNext"
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        IxneVio.FocusNextControl(Me, sender, e)
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        btnOK.Text = "جستجو"
    End Sub

    Private Sub cboCompare_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCompare.KeyPress
        IxneVio.FocusNextControl(Me, sender, e)
    End Sub

    Private Sub rdbSpecial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdbSpecial.KeyPress
        IxneVio.FocusNextControl(Me, sender, e)
    End Sub

    Private Sub rdbAll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdbAll.KeyPress
        IxneVio.FocusNextControl(Me, sender, e)
    End Sub

    Private Sub frmSearch_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its window handle is gone. The Disposing check keeps this from
        ' calling Dispose again while disposal is already under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub
End Class
