Option Compare Text

Imports System.Data.SqlClient

''' <summary>
''' List of fixed-asset types (FrType). frmFTInsert adds to this grid and, for an edit, reads the
''' selected row by column name: FrName, Description and ID.
''' </summary>
Public Class frmFrType
    Dim ds As New DataSet

    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        InsertToLog("مشاهده ی " & Me.Text, 9)

        ' If loading fails, the form is never shown.
        If Not LoadData("select * from FrType order by ID", "FrType", ds, cnnAccounting, True) Then Exit Sub

        For Each dr As DataRow In ds.Tables("FrType").Rows
            ' Values follow the column order RadifNo, FrName, Description, ID. frmFTInsert copies the
            ' cells into text boxes, so an empty description goes in as "".
            dgv.Rows.Add(dgv.RowCount + 1, dr("FrName").ToString, dr("Description").ToString, dr("ID"))
        Next

        Dim FontStyles As Drawing.FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FontStyles = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), FontStyles)

        Me.Show()
    End Sub

    Private Sub frmFrType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmFTInsert.Tag = "Insert"
        frmFTInsert.MeIni()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        frmFTInsert.Tag = "Update"
        frmFTInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not CYear Then Exit Sub
        If dgv.SelectedRows.Count < 1 Then Exit Sub

        ' A type that assets still use is kept, as the asset list joins every asset to its type.
        Using cmd As New SqlCommand("select count(ID) from Furniture where FTID=@FTID", cnnAccounting)
            cmd.Parameters.AddWithValue("@FTID", dgv.SelectedRows(0).Cells("ID").Value)
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("امکان حذف این نوع اموال وجود ندارد" & vbCrLf & "این نوع در لیست اموال استفاده شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
        End Using

        Dim FrName As String = dgv.SelectedRows(0).Cells("FrName").Value.ToString
        ' stpFrType asks for confirmation and returns 0 when the user declines or the delete fails.
        If stpFrType(cnnAccounting, Enums.TriAction.Delete, " ", " ", dgv.SelectedRows(0).Cells("ID").Value, True) < 1 Then Exit Sub

        Dim i As Integer = dgv.SelectedRows(0).Index
        dgv.Rows.RemoveAt(i)
        Radif(dgv, False)
        SelRow(dgv, i - 1)
        InsertToLog("حذف نوع اموال " & FrName, 9)
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Row index -1 is the header row.
        If e.RowIndex > -1 Then btnUpdate.PerformClick()
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 opens the search screen for this grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub
End Class
