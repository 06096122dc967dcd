Option Compare Text
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frmCategory
    Dim dsGCategory As New DataSet
    Dim cmdGCategory As SqlCommand
    Friend Sub MeIni()
        ' When RCheck returns False for the current user, the method exits before logging, docking
        ' or loading anything, so the form is never shown.
        If RCheck(CLng(CurrentUser_Value), 100L, True) = False Then Exit Sub
        InsertToLog("مشاهده ی دسته بندی", CLogSection.SEC_GCategory)
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(Me.dgv, False)
        ' Categories are read in ID order through a reader that is loaded into a DataTable and
        ' closed before any grid work, which frees the shared connection for later commands.
        Dim dtr As SqlDataReader = New SqlCommand("select CName,Color,ID from GCategory order by ID", cnnAccounting).ExecuteReader
        Dim dt As DataTable = New DataTable
        dt.Load(dtr)
        dtr.Close()
        For Each r As DataRow In dt.Rows
            ' Each row gets a running number (the first category gets 1), the name, an empty cell
            ' for the colour swatch, the ID and the stored colour value.
            Me.dgv.Rows.Add(Me.dgv.RowCount + 1, r("CName"), "", r("ID"), r("Color"))
        Next
        For Each r As DataGridViewRow In Me.dgv.Rows
            ' Only rows with a non-null, non-empty colour value get a swatch; the stored value is
            ' treated as a packed ARGB integer.
            If Not IsDBNull(r.Cells("ColorRgb").Value()) And r.Cells("ColorRgb").Value().ToString() <> "" Then
                r.Cells(2).Style.BackColor = System.Drawing.Color.FromArgb(CInt(r.Cells("ColorRgb").Value()))
            End If
        Next
        Dim fs As FontStyle = FontStyle.Regular
        ' The font style comes from the registry and defaults to regular; the size defaults to the
        ' form's own font size when no value is saved.
        If GetRegistryValue("Settings", "FontStyle", 0) = CFontStyle.BOLD Then fs = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), fs)
        Me.Show()
    End Sub

    Private Sub frmCategory_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the form and grid settings on close, mirroring the load calls in MeIni that pass
        ' False.
        FormSettings(Me, True, 0)
        GridSettings(Me.dgv, True)
        dsGCategory.Dispose()
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(CType(sender, DataGridView), False)
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCategory_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the grid ending one pixel above the bottom button panel as the form resizes.
        dgv.Height = pnlBottom.Top - 1
    End Sub

    Private Sub btnInsert_Click(sender As System.Object, e As System.EventArgs) Handles btnInsert.Click
        frmMain.rmnuCategoryInsert.PerformClick()
    End Sub

    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' The Tag is set before MeIni so it is already in place when the insert form runs its
        ' setup.
        frmCategoryInsert.Tag = "Update"
        frmCategoryInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        ' When strV is longer than 20 characters and its 21st character is not "1", a message is
        ' shown and this form is disposed instead of deleting.
        If strV.ToString.Length() > 20 Then
            If strV.PadRight(20, "0").Substring(20, 1) <> "1" Then
                MsgBox(".برای استفاده از این امکان باید بسته مخصوص به آن را خریداری کنید" & vbCrLf &
                "برای اطلاعات بیشتر با شرکت نمونه افزار به شماره  00 11 22 33 - 000 و یا همراه 0000 000 0000  تماس بگیرید", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
                Me.Dispose()
                Exit Sub
            End If
        End If
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        Dim i As Integer
        Try
            ' The row index is taken before any delete so the same grid row can be removed after
            ' the commit.
            i = dgv.SelectedRows(0).Index
            cmdGCategory = New SqlCommand("delete  from GCategory where ID=@ID", cnnAccounting)
            cmdGCategory.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
            ' The user is asked first; the category row is deleted inside a transaction only when
            ' the answer is Yes.
            If MsgBox(("در صورت حذف امکان بازیابی وجود ندارد" & vbCrLf & "آیا مطمئن به حذف دسته بندی زیر هستید؟" & vbCrLf) + dgv.SelectedRows(0).Cells("CName").Value, CType(MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.MsgBoxRight, MsgBoxStyle), "حسابداری نمونه") = MsgBoxResult.Yes Then
                ' The command is given the transaction because SqlClient requires commands on a
                ' connection with a pending transaction to carry it.
                cmdGCategory.Transaction = cnnAccounting.BeginTransaction
                cmdGCategory.ExecuteNonQuery()
                ' The transaction is kept here because cmdGCategory is replaced by the second
                ' command on the next line.
                Dim tr As SqlTransaction = cmdGCategory.Transaction
                ' Buttons with this CID are deleted in the same transaction as the category,
                ' and both are committed together.
                cmdGCategory = New SqlCommand("delete  from GButton where CID=@CID", cnnAccounting)
                cmdGCategory.Parameters.AddWithValue("@CID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
                cmdGCategory.Transaction = tr
                cmdGCategory.ExecuteNonQuery()
                cmdGCategory.Transaction.Commit()
            Else
                cmdGCategory.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            ' Rolls back only when the current command holds a transaction, so a failure before
            ' BeginTransaction does not try to roll back.
            If cmdGCategory IsNot Nothing AndAlso cmdGCategory.Transaction IsNot Nothing Then cmdGCategory.Transaction.Rollback()
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbCrLf & "ردیف انتخاب شده حذف نگردید" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Err.Number)
            cmdGCategory.Dispose()
            Exit Sub
        End Try
        ' Reached only after the commit; the No and error paths exit first, leaving the grid
        ' unchanged.
        dgv.Rows.RemoveAt(i)
        ' Renumbers the remaining rows, then selects the row just above the removed one, so
        ' deleting index 3 selects index 2.
        Radif(dgv, False)
        SelRow(dgv, i - 1)
        cmdGCategory.Dispose()
    End Sub

    Private Sub btnCHistory_Click(sender As System.Object, e As System.EventArgs)
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Opens the history form only when it has not been created yet, then brings the existing
        ' instance to the front.
        If frmCHistory.Created = False Then frmCHistory.MeIni()
        frmCHistory.BringToFront()
    End Sub

    Private Sub dgv_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the search form for this form and its grid.
            frmSearch.MeIni(Me, CType(sender, DataGridView))
        End If
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' SelRow is called with the index of every newly added row, including each row added
        ' during loading.
        SelRow(Me.dgv, e.RowIndex)
    End Sub

    Private Sub txtSum_TextChanged(sender As System.Object, e As System.EventArgs)
        FormatCur(sender, False, False)
    End Sub
End Class
