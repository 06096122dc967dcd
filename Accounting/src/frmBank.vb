' Lists every bank account in a grid on the main MDI window, with each account's running balance
' and a second, narrower balance, both computed by one SQL query up to the date shown on the main
' form. MeIni must run first: it checks the permission, loads the rows and shows the form. As each
' row is added, the RowsAdded handler adds its two amounts to the total boxes below the grid.
' Buttons and grid events hand off to other forms for insert, update, history and search, and one
' button asks the database for a bank's full balance.
Imports System.Data.SqlClient

Public Class frmBank
    ''' <summary>
    ''' Disposed in FormClosed.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Shared by the handlers that query or delete, and replaced on each use.
    ''' </summary>
    Dim cmd As SqlCommand

    ''' <summary>
    ''' Entry point for opening the list; without permission 300 for the current user it returns
    ''' before logging, loading or showing anything.
    ''' </summary>
    Friend Sub MeIni()

        If Not RCheck(CurrentUser_Value, 300, True) Then Return

        InsertToLog(" مشاهده ی بانک ها", 6)
        Me.MdiParent = frmMain

        ' Called with False here and with True in FormClosed, so the two calls pair up around the
        ' form's lifetime.
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' SAmount sums every BHistory amount up to the date in frmMain.lblNow. RSAmount sums the
        ' positive amounts and only those negative amounts whose State is 1 or whose ID appears in
        ' OBHistory. The LEFT JOINs keep banks with no history, and ISNULL turns their missing
        ' sums into 0.
        Dim temp = LoadTable(String.Format("SELECT A.*,B.BID,ISNULL(B.SumAmount,0)SAmount,ISNULL(C.SumAmount,0)RSAmount FROM (SELECT * FROM Bank)A LEFT OUTER JOIN (SELECT BID,SUM(Amount)SumAmount FROM BHistory WHERE RDate <= '{0}' GROUP BY BID )B ON A.ID=B.BID LEFT OUTER JOIN (select BID,SUM(Amount)SumAmount FROM BHistory WHERE RDate<='{0}' AND (Amount>0 OR(Amount<0 AND(ISNULL(State,0)=1 OR ID IN(SELECT BHID FROM OBHistory)))) GROUP BY BID )C ON A.ID=C.BID ORDER BY A.ID", frmMain.lblNow.Text), cnnAccounting)
        ' If no table comes back, the method stops and the form is never shown.
        If temp Is Nothing Then Exit Sub

        Dim PosName As String = ""
        For Each r As DataRow In temp.Rows
            ' PosType codes 0 to 3 are mapped to display names for the POS column.
            If r("PosType") = 1 Then
                PosName = "به پرداخت ملت"
            ElseIf r("PosType") = 0 Then
                PosName = "آسان پرداخت"
            ElseIf r("PosType") = 2 Then
                PosName = "سامان کیش"
            ElseIf r("PosType") = 3 Then
                PosName = "پارسیان"
            End If
            ' Each row is appended at the end, and its first cell is a 1-based row number
            ' (RowCount + 1 before the insert). Each insert raises RowsAdded, which builds up the
            ' totals.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, r("Code"), r("BName"), r("AccountNo"), r("AccountType"), r("SAmount"), r("RSAmount"), r("Description"), r("PosIP"), r("ID"), PosName, r("PosPort"))
        Next

        Dim a As FontStyle = FontStyle.Regular
        ' A registry FontStyle of 1 makes the grid bold; any other value keeps it regular. The
        ' size falls back to the form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then
            a = FontStyle.Bold
        End If

        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), a)

        Me.Show()
    End Sub

    Private Sub frmBank_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgvBank_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A RowIndex of -1 is the header row, so double-clicking a header does not open the
        ' history.
        If e.RowIndex >= 0 Then
            btnBHistory.PerformClick()
        End If
    End Sub

    Private Sub dgvBank_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        ' Passes False, the same as after a row is removed, so the row numbers are redrawn in the
        ' new sort order.
        Radif(sender, False)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ' Reuses the main menu's insert command so both paths open the bank entry form the same
        ' way.
        frmMain.mnuBInsert.PerformClick()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        ' The tag is set before MeIni so that frmBInsert sees "Update" when it initializes.
        frmBInsert.Tag = "Update"
        frmBInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        cmd = New SqlCommand("select count(ID) from PCheque where BID=@BID", cnnAccounting)
        cmd.Parameters.AddWithValue("@BID", dgv.SelectedRows(0).Cells("ID").Value)
        Dim RowSel As Integer
        Dim count As Integer = cmd.ExecuteScalar
        cmd.Dispose()
        If count > 0 Then
            MsgBox("شما مجاز به حذف این بانک نیستید" & vbNewLine & "چکهایی از طریق این بانک صادر شده اند", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cmd.Dispose()
            Exit Sub
        End If

        Try
            RowSel = dgv.SelectedRows(0).Index
            cmd = New SqlCommand("delete  from Bank where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            ' The user is asked first; the delete runs inside a transaction only on Yes, and an
            ' error rolls it back.
            If MsgBox("در صورت حذف امکان بازیابی وجود ندارد" & vbNewLine & "آیا مطمئن به حذف بانک زیر هستید؟" & vbNewLine & dgv.SelectedRows(0).Cells("BName").Value, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                cmd.Transaction = cnnAccounting.BeginTransaction
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
            Else
                cmd.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbNewLine & "ردیف انتخاب شده حذف نگردید" & vbNewLine & ex.Message, MsgBoxStyle.Critical, Err.Number)
            cmd.Dispose()
            Exit Sub
        End Try
        dgv.Rows.RemoveAt(RowSel)
        Radif(dgv, False)
        SelRow(dgv, RowSel - 1)
        cmd.Dispose()
    End Sub

    Private Sub txtIAccountNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtIAccountType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtIBName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtICode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtIDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUAccountNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUAccountType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUBName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtIAccountNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtIAccountType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtIBName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtICode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtIDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtUAccountNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtUAccountType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtUBName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtUCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtUDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnBHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBHistory.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        ' The history form is initialized only when it does not exist yet; if it is already open,
        ' it is just brought forward and keeps the bank it was opened with.
        If Not frmBHistory.Created Then
            frmBHistory.MeIni(CLng(dgv.SelectedRows(0).Cells("ID").Value), CStr(dgv.SelectedRows(0).Cells("BName").Value))
        End If

        frmBHistory.BringToFront()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 opens the search form and passes it this form and the grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' The commas added by FormatCur are removed first, because Val stops at the first comma
        ' ("1,200" would read as 1). For example, "1,200" plus a row Amount of 300 gives 1500, and
        ' the TextChanged handler then formats that again.
        txtAmount.Text = Val(txtAmount.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value)
        txtRAmount.Text = Val(txtRAmount.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("RAmount").Value)

        ' Each new row becomes selected, so after loading the last row is the one selected.
        SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub btnAmount_Click(sender As Object, e As EventArgs) Handles btnAmount.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' Unlike the grid's SAmount, this sum has no date limit and covers all of the bank's
        ' history.
        cmd = New SqlCommand("select sum(Amount) from BHistory where BID=@BID", cnnAccounting)
        cmd.Parameters.AddWithValue("@BID", dgv.SelectedRows(0).Cells("ID").Value)


        ' With no history rows, SUM returns DBNull, whose ToString is empty, so Val gives 0 and
        ' the else branch shows 0. The query runs again for the text of the message.
        If Val(cmd.ExecuteScalar().ToString) < 0 Then
            ' A negative balance is turned positive and shown with a trailing minus from the
            ' format, so -1500.5 appears as "1,500.5-".
            MsgBox("کل موجودی این بانک برابر با " & Format(Val(cmd.ExecuteScalar().ToString) * -1, "###,0.##-") & " است", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "موجودی بانک")
        Else
            MsgBox("کل موجودی این بانک برابر با " & Format(Val(cmd.ExecuteScalar().ToString), "###,0.####") & " است", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "موجودی بانک")
        End If
        InsertToLog("مشاهده ی موجودی  " & Me.Text, 6)
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        ' Reformats the running total each time RowsAdded writes a new sum into it.
        FormatCur(sender, False, False)
    End Sub

    Private Sub txtRAmount_TextChanged(sender As Object, e As EventArgs) Handles txtRAmount.TextChanged
        FormatCur(sender, False, False)
    End Sub
End Class
