' Lists the voucher records whose DID is -50, lets the user filter, edit, delete and print them,
' and writes each view and print to a log. MeIni must run first: it loads the Users table into the
' user combo and sets the SQL field, and it shows the form only if that load succeeds. Applying
' the filter rebuilds SQL from the date range and the optional user, then the refresh handler runs
' it into the "Sanad" table of ds and rebuilds the grid. The refresh also puts the date range in
' dgv.Tag, which printing passes to the report. Option Compare Text makes the = and Like string
' operators here ignore case.
Option Compare Text

Imports System.Data.SqlClient
Public Class frmDocsM
    ''' <summary>
    ''' The current list query: MeIni and btnOK_Click set it, and btnRefresh_Click runs it.
    ''' </summary>
    Friend SQL As String
    ''' <summary>
    ''' One DataSet holds the "Users", "Sanad" and "snd" tables of this form.
    ''' </summary>
    Private ds As New DataSet
    Private cmd As SqlCommand

    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' If the user list fails to load, the form is never shown.
        If LoadData("select UName,ID from Users order by UName", "Users", ds, cnnAccounting, True) = False Then
            Exit Sub
        End If

        cboUName.DataSource = ds.Tables("Users")
        cboUName.DisplayMember = "UName"
        cboUName.ValueMember = "ID"

        ' Clears every combo in the filter box so no user is preselected until the user check box
        ' is ticked.
        For Each c As Object In gbxFilter.Controls
            If TypeOf c Is ComboBox Then c.SelectedIndex = -1
        Next

        ' Refreshing before any filter is applied lists every DID -50 record, with no date limit.
        SQL = "SELECT Sanad.ID,Sanad.IDate,Sanad.ITime,Sanad.DID,Sanad.Description,Sanad.UserID,Users.UName FROM Sanad INNER JOIN Users ON Sanad.UserID = Users.ID where DID=-50"

        Dim Fst As System.Drawing.FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then
            Fst = FontStyle.Bold
        End If

        ' The registry font size falls back to the form's own size, and a FontStyle value of 1
        ' makes the grid bold.
        dgv.Font = New System.Drawing.Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), Fst)

        Me.Show()
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Double-clicking the header row (index -1) does not open the editor.
        If e.RowIndex > -1 Then btnUpdate.PerformClick()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmDocsM_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        ' A stpD result below 1 leaves the row in the grid. Only the first selected row is
        ' deleted.
        If stpD(TriAction.Delete, " ", -1, " ", " ", 0, -1, dgv.SelectedRows(0).Cells("SanadID").Value, True) < 1 Then Exit Sub

        dgv.Rows.Remove(dgv.SelectedRows(0))
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(CType(sender, DataGridView), e.RowIndex)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the rest of the form is locked and Escape closes only the
        ' filter box.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Quotes in the dates are doubled, and the trailing " and" lets optional conditions be
        ' appended.
        SQL = "SELECT Sanad.ID,Sanad.IDate,Sanad.ITime,Sanad.DID,Sanad.Description,Sanad.UserID,Users.UName FROM Sanad INNER JOIN Users ON Sanad.UserID = Users.ID where DID=-50 and IDate>='" & mskFDate.SelectedDate.Replace("'", "''") & "' and IDate<='" & mskTDate.SelectedDate.Replace("'", "''") & "' and"

        ' Val turns the selected ID into a number, so only digits reach the SQL text.
        If chkUName.Checked Then SQL &= " UserID=" & Val(cboUName.SelectedValue).ToString & " and"

        ' Trims the dangling " and" (4 characters with its space). For example, "...<='x' and"
        ' becomes "...<='x'".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)

        btnRefresh_Click(sender, New System.EventArgs)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If LoadData(SQL, "Sanad", ds, cnnAccounting, True) = False Then
            Exit Sub
        End If

        ' Column one is a running row number: it is the row count before each row is added, plus
        ' one.
        dgv.Rows.Clear()
        For Each Snd As DataRow In ds.Tables("Sanad").Rows
            dgv.Rows.Add(dgv.RowCount + 1, Snd("ID"), Snd("IDate"), Snd("ITime"), Snd("Description"), Snd("UName"))
        Next

        ' Takes the range from the date pickers as they are now, even if the query that ran did
        ' not filter on dates.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        InsertToLog("مشاهده ی لیست اسناد متفرقه", 3)

        ' Hiding the filter box re-enables the panel and toolbar through gbxFilter_VisibleChanged.
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkUName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUName.CheckedChanged
        ' Not on a Boolean gives -1 for False and 0 for True. So ticking the box selects the first
        ' user, and clearing it selects nothing.
        cboUName.Enabled = sender.Checked
        If cboUName.Items.Count > 0 Then cboUName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The "snd" table must exist after this call, because rows are added to it next.
        PrintTable(ds, "snd", New String() {"SanadID|Int64", "IDate|String", "ITime|String", "Babat|String", "UName|String"})

        If sender Is mnuAllRows Then
            For Each row As DataGridViewRow In dgv.Rows
                ' Commas are stripped from the ID text so it fits the Int64 column, and the Babat
                ' column gets a fixed label.
                If row.Visible Then ds.Tables("snd").Rows.Add(row.Cells("SanadID").Value.ToString.Replace(",", ""), row.Cells("IDate").Value, row.Cells("ITime").Value, "سند متفرقه", row.Cells("UName").Value)
            Next
        Else
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible AndAlso row.Selected Then ds.Tables("snd").Rows.Add(row.Cells("SanadID").Value.ToString.Replace(",", ""), row.Cells("IDate").Value, row.Cells("ITime").Value, "سند متفرقه", row.Cells("UName").Value)
            Next
        End If

        Dim CB As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))

        Dim Pth As String = System.IO.Path.GetDirectoryName(CB.AttachDBFilename)
        ' Drops the last 5 characters of the database folder. For example, "C:\App\Data" becomes
        ' "C:\App", so reports load from "C:\App\Reports".
        Pth = Pth.Substring(0, Pth.Length - 5)

        frmCReporting.Reporting(Pth & "\Reports", "snd", ds.Tables("snd"), "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag, New DataTable() {})

        InsertToLog("چاپ  " & Me.Text & " " + dgv.Tag, 3)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        ' Checks that the record still exists before the editor opens, since another user may have
        ' deleted it.
        cmd = New SqlCommand("select count(ID) from Sanad where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("SanadID").Value.ToString)
        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", vbMsgBoxRight + vbExclamation, "حسابداری فارس")
            Exit Sub
        End If

        ' Opens the insert form in "Update" mode with the record's ID, date and description and
        ' DID -50.
        frmDocInsert.MeIni(Me, Val(dgv.SelectedRows(0).Cells("SanadID").Value), dgv.SelectedRows(0).Cells("IDate").Value.ToString, 0, "", dgv.SelectedRows(0).Cells("Description").Value.ToString, "Update", -50, 0, 0)
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        ' The licence enables the ribbon's item only (frmMain_Shown); the classic one stays off.
        If frmMain.rmnuSndInsert.Enabled Then frmMain.rmnuSndInsert.PerformClick()
    End Sub

End Class
