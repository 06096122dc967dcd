' Shows the rows of the GGroups table in a grid and handles adding, renaming and deleting them
' through the cnnAccounting connection. MeIni must be called first: it loads the rows, sets the
' grid font and shows the form. After that, the grid is kept in step by editing its rows directly
' instead of reloading. btnOK does both insert and rename, choosing by the text in gbxGGroups.Tag,
' which Option Compare Text compares without regard to case.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data

Public Class frmGGroups

#Region "SelectData"
    ''' <summary>
    ''' Filled by LoadData in MeIni and disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
#End Region
#Region "Insert Update Delete"
    ''' <summary>
    ''' Shared by all handlers; each one assigns a new command before using it, so none depends on a
    ''' command left by another.
    ''' </summary>
    Dim cmd As SqlCommand
#End Region

    ''' <summary>
    ''' Opens the form as an MDI child of frmMain, fills the grid from GGroups ordered by ID, and
    ''' applies font settings stored in the registry.
    ''' </summary>
    Friend Sub MeIni()
        MdiParent = frmMain

        '-------------------  Init  ---------------------- 
        FormSettings(Me, False, 0)
        GridSettings(Me.dgv, False)

        '-------------------  Select  ---------------------- 
        If LoadData("select GGName,Description,ID from GGroups order by ID", _
            "GGroups", ds, cnnAccounting, True) = False Then Exit Sub
        ' Each grid row starts with a running number, RowCount + 1, followed by name, description
        ' and ID; the third row read gets 3.
        For Each dr As DataRow In ds.Tables("GGroups").Rows
            dgv.Rows.Add(dgv.RowCount + 1, dr("GGName"), dr("Description"), dr("ID"))
        Next
        '--------------------------------------------------------
        Dim fs As FontStyle = FontStyle.Regular
        ' A stored FontStyle of 1 makes the grid bold; the default 0 or any other value keeps it
        ' regular. FontSize falls back to the form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), fs)

        ' The form is shown only after the grid is filled; if LoadData fails, MeIni exits before
        ' reaching this point.
        Me.Show()
        '--------------------------------------------------------
        InsertToLog("مشاهده ی لیست گروه کالا ها ", UsersActivities.Reports)
        '--------------------------------------------------------

    End Sub
#Region "EndForm"
    Private Sub frmGGroups_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(Me.dgv, True)
        ds.Dispose()
    End Sub
#End Region

#Region "dgv Commands"

    Private Sub dgvGGroups_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(CType(sender, DataGridView), False)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmMain.mnuGGInsert.PerformClick()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.gbxGGroups.Visible = False
        Me.dgv.Enabled = True
        Me.pnlBottom.Enabled = True
        Me.CancelButton = btnClose
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A name that is blank after trimming is rejected before any database call.
        If txtGroupName.Text.Trim = "" Then
            MsgBox("نام گروه وارد نشده است", MsgBoxStyle.Critical, _
            "نرم افزار آرمان")
            txtGroupName.Focus()
            Exit Sub
        End If

        ' The duplicate check for a rename excludes the row's own ID, so saving an unchanged name
        ' still passes.
        If Me.gbxGGroups.Tag = "Insert" Then
            cmd = New SqlCommand("select count(ID) from GGroups where GGName=@GroupName", cnnAccounting)
            cmd.Parameters.AddWithValue("@GroupName", txtGroupName.Text.Trim)
        Else 'Update
            cmd = New SqlCommand("select count(ID) from GGroups where GGName=@GroupName and ID<>@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@GroupName", txtGroupName.Text.Trim)
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        End If
        Dim R As Integer = cmd.ExecuteScalar()
        cmd.Dispose()
        ' Any count above zero means another group already uses this name, so nothing is written.
        If R > 0 Then
            MsgBox("گروهی با این نام قبلا تعریف شده است", MsgBoxStyle.Critical, _
            "نرم افزار آرمان")
            txtGroupName.Focus()
            Exit Sub
        End If
        Dim RowIndex As Integer, NewID As Integer
        Try
            If Me.gbxGGroups.Tag = "Insert" Then
                ' SCOPE_IDENTITY in the same batch returns the ID just created, which
                ' ExecuteScalar hands back as NewID.
                cmd = New SqlCommand("insert into GGroups(GGName) values(@GroupName);select SCOPE_IDENTITY()", cnnAccounting)
                cmd.Parameters.AddWithValue("@GroupName", txtGroupName.Text.Trim)
            Else 'Update
                RowIndex = dgv.SelectedRows(0).Index
                cmd = New SqlCommand("update GGroups set GGName=@GroupName where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@GroupName", txtGroupName.Text.Trim)
                cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            End If
            ' The transaction is begun on the shared connection and attached to the command before
            ' it runs, so the commit and the rollback both reach it through cmd.Transaction.
            cmd.Transaction = cnnAccounting.BeginTransaction
            If Me.gbxGGroups.Tag = "Insert" Then NewID = cmd.ExecuteScalar Else cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
        Catch ex As Exception
            ' Rollback is attempted only when a transaction was begun; a failure before
            ' BeginTransaction leaves none to undo.
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & _
            "اطلاعات ثبت نشد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, Err.Number)
            cmd.Dispose()
            Exit Sub
        End Try
        If Me.gbxGGroups.Tag = "Insert" Then
            ' The new row has an empty description and the database ID. The box is cleared and
            ' stays open, so more names can be entered one after another.
            dgv.Rows.Add(dgv.RowCount + 1, txtGroupName.Text.Trim, "", NewID)
            cmd.Dispose()

            SelRow(Me.dgv, dgv.RowCount - 1)
            txtGroupName.Clear()
            txtGroupName.Focus()
        Else 'Update
            ' Adding at RowIndex + 1 and then removing RowIndex leaves the new row at the old position. For
            ' example, editing index 2 adds a row numbered 3 at index 3, and removing index 2
            ' moves it to 2.
            dgv.Rows.Insert(RowIndex + 1, RowIndex + 1, txtGroupName.Text.Trim, dgv.SelectedRows(0).Cells("Description").Value, dgv.SelectedRows(0).Cells("ID").Value)
            dgv.Rows.RemoveAt(RowIndex)

            ' Both Insert arguments are read from the old selected row before it is removed, so
            ' description and ID carry over. After removal, btnCancel hides the edit box and
            ' re-enables the grid.
            SelRow(Me.dgv, RowIndex)
            btnCancel.PerformClick()
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Nothing happens when no row is selected.
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Tag is set before MeIni runs, so the mode is already in place when frmGGInsert
        ' initialises.
        frmGGInsert.Tag = "Update"
        frmGGInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Deletion goes ahead only when CYear is True.
        If CYear = False Then Exit Sub
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        ' A group that any row in Good references through GGID cannot be deleted.
        cmd = New SqlCommand("select count(ID) from Good where GGID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        Dim R As Integer = cmd.ExecuteScalar
        If R > 0 Then

            MsgBox("شما مجاز به حذف این گروه نیستید" & vbNewLine & "کالاهایی عضو این گروه می باشند", MsgBoxStyle.Critical + _
            MsgBoxStyle.MsgBoxRight, "نرم افزار آرمان")
            cmd.Dispose()

            Exit Sub
        End If

        Dim RowIndex As Integer
        Try
            ' The index is saved before the delete so the same grid row can be removed after the
            ' commit.
            RowIndex = dgv.SelectedRows(0).Index
            cmd = New SqlCommand("delete  from GGroups where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)

            ' The user confirms first; only Yes runs the delete inside the transaction, and an error
            ' rolls it back.
            If MsgBox("در صورت حذف امکان بازیابی وجود ندارد" & vbNewLine & _
            "آیا مطمئن به حذف گروه زیر هستید؟" & vbNewLine & _
            dgv.SelectedRows(0).Cells("GGName").Value, _
          MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + _
          MsgBoxStyle.MsgBoxRight, "نرم افزار آرمان") = MsgBoxResult.Yes Then
                cmd.Transaction = cnnAccounting.BeginTransaction
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                '----------------------------------
                InsertToLog("حذف گروه کالای " & dgv.SelectedRows(0).Cells("GGName").Value.ToString, UsersActivities.Reports)
                '----------------------------------
            Else
                cmd.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbNewLine & _
            "ردیف انتخاب شده حذف نگردید" & vbNewLine & ex.Message, _
            MsgBoxStyle.Critical, Err.Number)
            cmd.Dispose()
            Exit Sub
        End Try

        ' The grid row is removed only after the commit succeeds. Its name was still available for
        ' the log entry written just above.
        dgv.Rows.RemoveAt(RowIndex)
        Radif(Me.dgv, False)
        SelRow(Me.dgv, RowIndex - 1)
        cmd.Dispose()
    End Sub
#End Region

#Region "txt commands"
    Private Sub txtGroupName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtGroupName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtGroupName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtGroupName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
#End Region

    ''' <summary>
    ''' Fires for rows added in MeIni, after an insert and after the rename's Insert, passing each
    ''' new row's index to SelRow.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(CType(sender, DataGridView), e.RowIndex)
    End Sub
End Class
