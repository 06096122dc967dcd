' Lists the application's users in a grid and sends update, password, permission and delete
' actions for the selected row to other forms or to the stpUsers helper. MeIni must be called to
' open the form. It checks access, loads vewUsers into the shared DataSet and fills the grid.
' Every button then reads the selected row's ID cell. Before opening another form, the update,
' password and permission buttons re-count that ID in Users, because another user may have deleted
' it. Closing runs the settings helpers and disposes the DataSet.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmUsers

    ''' <summary>
    ''' Shared by every button handler and replaced with a new command on each click.
    ''' </summary>
    Dim cmd As SqlCommand
    Dim ds As New DataSet
    Friend Sub MeIni()
        ' The form is never shown if RCheck rejects the current user for code 1000.
        If Not RCheck(CurrentUser_Value, 1000, True) Then Exit Sub

        Me.MdiParent = frmMain

        GridSettings(dgv, False)

        ' If LoadData fails, MeIni stops before the grid is filled or the form shown.
        If Not LoadData("select * from vewUsers", "Users", ds, cnnAccounting, True) Then Exit Sub

        For Each dr As DataRow In ds.Tables.Item("Users").Rows
            ' The first cell is a running number taken from the grid's row count plus one, so rows
            ' are numbered in load order.
            dgv.Rows.Add(dgv.RowCount + 1, dr.Item("UName"), dr.Item("Active"), dr.Item("ID"))
        Next

        dgv.Font = New Font(Me.Font.Name, 10, FontStyle.Regular)
        Me.Show()
        InsertToLog("مشاهده ی کاربران ", LogsActionID.Show)
    End Sub

    Private Sub frmUsers_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The same helpers run here with True that MeIni runs with False, so grid setup at opening
        ' is paired with this call on closing.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub btnUInsert_Click(sender As Object, e As EventArgs) Handles btnUInsert.Click
        frmMain.mnuUInsert.PerformClick()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        'اگر ردیفی انتخاب نشده باشد خروج از سابروتین

        cmd = New SqlCommand("select count(ID) from Users where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
        ' A count of zero means the selected ID is gone from Users, so editing is refused.
        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine &
                   "این ردیف توسط کاربر دیگری حذف شده است",
                   MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If
        'اگر ردیف در حین کار توسط کاربر دیگری حذف شده باشد

        frmUInsert.Tag = "Update"
        ' Tag is set before MeIni so frmUInsert can read it; the insert button instead goes
        ' through the main menu item.
        frmUInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' CYear is checked first, and the permission check for code 10003 comes next.
        If Not CYear Then Exit Sub
        If Not RCheck(CurrentUser_Value, 10003, True) Then Exit Sub

        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' The user with ID 1 can never be deleted.
        If dgv.SelectedRows(0).Cells("ID").Value = 1 Then
            MsgBox("امکان حذف این کاربر وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
            Exit Sub
        End If

        ' A user cannot delete the account they are logged in with.
        If dgv.SelectedRows(0).Cells("ID").Value = CurrentUser_Value Then
            MsgBox("امکان حذف کاربر جاری وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
            Exit Sub
        End If

        ' Counts the active users other than the selected one. If the selected user is the only
        ' active one, the count is 0 and deletion is refused so that someone can still log in.
        cmd = New SqlCommand("select count(ID) from Users where Active=1 and ID<>@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
        If Val(cmd.ExecuteScalar.ToString) = 0 Then
            MsgBox("با حذف اين كاربر كليه كاربران غير فعال شده" & vbNewLine &
                   "و ديگر امكان ورود به برنامه وجود نخواهد داشت",
                   MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cmd.Dispose()
            Exit Sub
        End If


        'اگر پس از حذف این کاربر هیچ کاربر فعالی در برنامه وجود نداشته باشد با درج پیغام خطر = توجه می دهیم و بلافاصله تابع را ترک می کنیم

        If stpUsers(Enums.TriAction.Delete, " ", " ", True, dgv.SelectedRows(0).Cells("ID").Value, True) = 0 Then Exit Sub

        ' Reached only when stpUsers returned non-zero. The log entry runs before the row is
        ' removed because the name is read from that row.
        InsertToLog("حذف کاربر " + dgv.SelectedRows(0).Cells("UName").Value, LogsActionID.Show)

        ' Only the grid row is removed; the DataSet keeps its loaded copy.
        dgv.Rows.Remove(dgv.SelectedRows(0))
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dgv_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgv.ColumnWidthChanged
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 opens the search form for this form and grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub

    Private Sub dgv_Resize(sender As Object, e As EventArgs) Handles dgv.Resize
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Each added row is selected, so after loading the last row is the selected one.
        SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub btnPass_Click(sender As Object, e As EventArgs) Handles btnPass.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        'اگر ردیفی انتخاب نشده باشد خروج از سابروتین

        cmd = New SqlCommand("select count(ID) from Users where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
        ' Password change gets the same existence check as update.
        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine &
                   "این ردیف توسط کاربر دیگری حذف شده است",
                   MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If
        'اگر ردیف در حین کار توسط کاربر دیگری حذف شده باشد

        frmPassCh.MeIni()
    End Sub

    Private Sub btnPolicy_Click(sender As Object, e As EventArgs) Handles btnPolicy.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        'اگر ردیفی انتخاب نشده باشد خروج از سابروتین

        cmd = New SqlCommand("select count(ID) from Users where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine &
                   "این ردیف توسط کاربر دیگری حذف شده است",
                   MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If
        'اگر ردیف در حین کار توسط کاربر دیگری حذف شده باشد

        If dgv.SelectedRows(0).Cells("ID").Value = 1 Then
            MsgBox("امکان تغییر مجوز این کاربر وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
            Exit Sub
        End If

        frmRestriction.MeIni()
    End Sub
End Class
