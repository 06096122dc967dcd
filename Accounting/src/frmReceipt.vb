' Shows receipt records in a grid inside the main MDI window and lets the user filter, refresh,
' open for editing, delete, search and print them. Goods and persons are loaded once into the
' shared DataSet and bound to two combo boxes, which resolve typed names, codes, special codes or
' barcodes into a selected Code. The filter dialog builds a SQL string that is stored in a field,
' and Refresh runs whatever query that field holds. Every data table (goods, persons, receipts and
' the print table) lives in the same DataSet, keyed by table name.
Option Compare Text
Imports Enums
Imports System.Data.SqlClient

Public Class frmReceipt

    ''' <summary>
    ''' The last query built: the view query from MeIni, or the filtered join from btnOK_Click.
    ''' btnRefresh_Click reruns it unchanged.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Shared by the GName, PName, Receipt and rct tables; LoadData and PrintTable fill tables in
    ''' it by name.
    ''' </summary>
    Private ds As DataSet = New DataSet

    ''' <summary>
    ''' Prepares the form and then shows it. No receipt rows are loaded here, so the grid stays
    ''' empty until Refresh or OK is pressed.
    ''' </summary>
    Friend Sub MeIni()
        MdiParent = frmMain

        ' Called with False here and with True in FormClosed, so the two calls act as a pair for
        ' this form and its grid.
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' The combo's Tag holds a filter setting read from the registry. The live-filter
        ' TextUpdate handler is attached only when that setting is non-blank.
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
        ' If the goods list cannot be loaded, setup stops and the form is never shown.
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(cboPName.Tag) Then Exit Sub
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' Default query used by the first Refresh before any filter has been applied.
        SQL = "SELECT * from vewReceipt"

        ' Widens each dropdown so it runs from the combo's left edge to its label's right edge.
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        cboGName.DropDownWidth = lblGName.Right - cboGName.Left

        dgv.Font = New Font(Font.Name, 10.0F, FontStyle.Regular)
        [Show]()
    End Sub

    Private Sub frmReceipt_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        With frmMain
            .mnuRcpInsert.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Checks that the selected receipt still exists in the database before opening the edit form,
    ''' because another user may have deleted it since the grid was filled.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        Dim RecordCount As Object = Nothing
        Using Cmd As New SqlCommand
            Cmd.CommandText = "select count(ID) from Receipt where ID=@ID"
            Cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            Cmd.Connection = cnnAccounting
            RecordCount = Cmd.ExecuteScalar
        End Using
        ' ExecuteScalar can return Nothing or DBNull. Both are treated as a count of zero, so the
        ' comparison below does not fail.
        If IsNothing(RecordCount) OrElse IsDBNull(RecordCount) Then RecordCount = 0
        If RecordCount < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
            Exit Sub
        End If

        With frmRcpInsert
            ' The Tag value "Update" is set before MeIni so the insert form opens in update mode.
            .Tag = "Update"
            .MeIni()
        End With
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Uses the same existence check as update, then deletes through stpReceipt. Only the ID
    ''' argument comes from the grid; the other arguments are fixed values.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub

        Dim RecordCount As Object = Nothing
        Using Cmd As New SqlCommand
            Cmd.CommandText = "select count(ID) from Receipt where ID=@ID"
            Cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            Cmd.Connection = cnnAccounting
            RecordCount = Cmd.ExecuteScalar
        End Using
        If IsNothing(RecordCount) OrElse IsDBNull(RecordCount) Then RecordCount = 0
        If RecordCount < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
            Exit Sub
        End If

        ' The grid row is removed only when stpReceipt returns at least one. Any lower result
        ' leaves the grid unchanged.
        If stpReceipt(cnnAccounting, TriAction.Delete, 0, -1, " ", " ", " ", " ", " ", " ", " ", " ", 0, TriState.UseDefault, CLng(dgv.SelectedRows(0).Cells("ID").Value), True) < 1 Then Exit Sub

        ' Removing the row raises RowsRemoved, which renumbers the row-number column through
        ' Radif.
        dgv.Rows.Remove(dgv.SelectedRows(0))
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub dgvFiches_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgv.RowsRemoved
        ' Keeps the row-number column sequential after rows are removed; the Sorted handler below
        ' does the same after sorting.
        Radif(dgv, False)
    End Sub

    Private Sub dgvFiches_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Radif(dgv, False)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' While the filter box is visible, the bottom panel and toolbar are disabled and Esc maps to
    ''' Cancel. When the box is hidden, Esc maps to Close.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Call Center(sender, sender.Parent)
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    ''' <summary>
    ''' Builds a filtered join query from the date range and the two combos, then reloads the grid.
    ''' Each condition ends with "and" so that the trailing connector can be cut off once at the
    ''' end.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        SQL = "SELECT Receipt.Code, Receipt.PID,Persons.PName, Receipt.PName RcpPName, Receipt.IDate, Receipt.GID, Good.GName, Receipt.SerialNo, Receipt.Description, Receipt.Comment, Receipt.Tel, Receipt.Status, Receipt.Password, Receipt.ID FROM Good INNER JOIN Receipt ON Good.ID = Receipt.GID LEFT OUTER JOIN Persons ON Receipt.PID = Persons.ID"
        ' The date range includes both ends. Quotes are doubled because the dates are placed
        ' inside string literals.
        SQL &= String.Format(" Where IDate<='{0}' and IDate>='{1}' and", mskTDate.SelectedDate.Replace("'", "''"), mskFDate.SelectedDate.Replace("'", "''"))

        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            ' Text that is not a list item is matched as a substring of the name. A selected item
            ' is matched exactly on its Code, which is the combo's ValueMember.
            If cboGName.SelectedValue Is Nothing Then
                SQL &= String.Format(" Good.GName LIKE N'%{0}%' AND", cboGName.Text.Trim.Replace("'", "''"))
            Else
                SQL &= String.Format(" Good.Code = {0} AND", cboGName.SelectedValue)
            End If
        End If

        If Not String.IsNullOrWhiteSpace(cboPName.Text) Then
            If cboPName.SelectedValue Is Nothing Then
                SQL &= " Persons.PName like N'%" & cboPName.Text.Trim.Replace("'", "''") & "%' and"
            Else
                SQL += " Persons.Code = " & cboPName.SelectedValue & " and"
            End If
        End If

        ' Removes the final " and" (four characters including the space). For example,
        ' "...IDate>='x' and" becomes "...IDate>='x'". The next line removes a bare " Where" (six
        ' characters) in the same way.
        If SQL.ToLower.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.ToLower.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        ' The grid's Tag holds a readable date-range caption, which is later passed to the report
        ' and the log.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        ' Runs the new query at once. btnRefresh_Click also hides the filter box when it finishes.
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' Clears the grid and the sum box, reruns the stored SQL into the Receipt table, and copies
    ''' each row into the grid in column order.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        txtSum.Clear()
        dgv.Rows.Clear()

        If Not LoadData(SQL, "Receipt", ds, cnnAccounting, True) Then Exit Sub

        For Each row As DataRow In ds.Tables("Receipt").Rows
            ' The first value is a running row number: with three rows already in the grid, the
            ' next row gets 4. The name cell joins the linked person's name with the name stored
            ' on the receipt.
            dgv.Rows.Add(
                dgv.RowCount + 1,
                row("Code"),
                row("IDate"),
                row("PID"),
                row("PName") & row("RcpPName"),
                row("GID"),
                row("GName"),
                row("SerialNo"),
                row("Tel"),
                row("Status"),
                row("Password"),
                row("Description"),
                row("ID")
            )
        Next
        gbxFilter.Visible = False
    End Sub

    ''' <summary>
    ''' Serves both print menu items. "All rows" prints every visible grid row; the other item
    ''' prints only rows that are both visible and selected.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' Prepares table rct in the shared DataSet with the given name|type columns, and the rows
        ' below are added to it in the same column order.
        PrintTable(ds, "rct", New String() {"Code|Int64", "IDate|String", "PName|String", "GName|String", "SerialNo|String", "Tel|String", "Status|String", "Password|String", "Description|String"})
        If sender Is mnuAllRows Then
            For Each Fch As DataGridViewRow In dgv.Rows
                If Fch.Visible Then
                    ds.Tables("rct").Rows.Add(
                        Fch.Cells("Code").Value.ToString.Replace(",", ""),
                        Fch.Cells("IDate").Value,
                        Fch.Cells("PName").Value,
                        Fch.Cells("GName").Value,
                        Fch.Cells("SerialNo").Value,
                        Fch.Cells("Tel").Value,
                        Fch.Cells("Status").Value,
                        Fch.Cells("Password").Value,
                        Fch.Cells("Description").Value
                    )
                End If
            Next
        Else
            For Each Fch As DataGridViewRow In dgv.Rows
                If Fch.Visible AndAlso Fch.Selected Then
                    ds.Tables("rct").Rows.Add(
                        Fch.Cells("Code").Value.ToString.Replace(",", ""),
                        Fch.Cells("IDate").Value,
                        Fch.Cells("PName").Value,
                        Fch.Cells("GName").Value,
                        Fch.Cells("SerialNo").Value,
                        Fch.Cells("Tel").Value,
                        Fch.Cells("Status").Value,
                        Fch.Cells("Password").Value,
                        Fch.Cells("Description").Value
                    )
                End If
            Next
        End If
        Dim csb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))

        ' Drops the last five characters of the database file's folder. For example, "C:\App\Data"
        ' becomes "C:\App", so reports are read from "C:\App\Reports".
        Dim RPath = IO.Path.GetDirectoryName(csb.AttachDBFilename)
        RPath = RPath.Substring(0, RPath.Length - 5)

        ' Report parameters are passed as one string of name=value pairs joined by "&": the
        ' current date, the filter caption and the sum.
        frmCReporting.Reporting(RPath & "\Reports", "rct", ds.Tables("rct"), "IDate=" & frmMain.lblNow.Text & "&Filter=" & CStr(dgv.Tag) & "&Sum=" & txtSum.Text)

        InsertToLog("چاپ " & Text & " " + dgv.Tag, 12)
    End Sub

    Private Sub chkGName_CheckedChanged(sender As Object, e As EventArgs)
        ' Maps a checkbox to its combo by name, for example chkGName to cboGName, and enables that
        ' combo while the box is checked.
        gbxFilter.Controls.Item("cbo" & sender.Name.Substring(3)).Enabled = sender.Checked
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)

        Sel(sender)

    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress, mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Function FillcboGName(Optional FilterColName As String = Nothing) As Boolean
        If Not LoadData("select ID,Code,SpecialCode,GName,Description from Good order by GName", "GName", ds, cnnAccounting, True) Then Return False
        ' Makes Code the goods table's primary key. This fails if two goods share a Code.
        ds.Tables("GName").PrimaryKey = New DataColumn() {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        Return True
    End Function

    ''' <summary>
    ''' Narrows the goods list to names containing the typed text. When nothing matches, the full
    ''' list stays bound instead of an empty one. Rebinding replaces the combo's text, so the typed
    ''' text and caret position are restored afterwards.
    ''' </summary>
    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim GNameText As String = cboGName.Text

        If Not String.IsNullOrWhiteSpace(GNameText) Then
            Dim dv As New DataView(ds.Tables("GName"))
            dv.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(GNameText))
            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code", True)
            ElseIf cboGName.DataSource IsNot ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If
        cboGName.Text = GNameText
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    ''' <summary>
    ''' The last trimmed text typed into the goods combo, captured on KeyUp and used when the
    ''' dropdown closes.
    ''' </summary>
    Private GNameTxt As Object = String.Empty
    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboGName.DropDownClosed
        ' Numeric text is left for the Enter handler to resolve as a code. Any other text is
        ' restored if the dropdown closed without a selection.
        If IsNumeric(GNameTxt) Then Exit Sub

        If cboGName.SelectedItem Is Nothing Then
            cboGName.SelectedIndex = -1
            cboGName.Text = GNameTxt
        End If
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboGName.KeyUp
        GNameTxt = cboGName.Text.Trim
    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        Sel(sender)
    End Sub

    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        ' Opens the list as soon as a typing key is pressed, so filtered matches show while
        ' typing.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    ''' <summary>
    ''' On Enter, the typed text is resolved to a good in three tries, stopping at the first match:
    ''' as a Code, then as a SpecialCode, then as a barcode. Focus then moves to the next control.
    ''' </summary>
    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
                cboGName.Text = cboGName.Text.Trim
                Dim CVal As Object = cboGName.Text

                If (cboGName.SelectedValue Is Nothing) AndAlso IsNumeric(cboGName.Text) Then
                    ' The full table is rebound first so that a Code hidden by the live filter can
                    ' still be selected.
                    If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    ' IsNumeric accepts text such as "1.5" or "1e3", but Long.TryParse rejects it,
                    ' so CLng is reached only for whole numbers.
                    If Long.TryParse(CVal, Nothing) Then cboGName.SelectedValue = CLng(CVal)
                End If

                If IsNothing(cboGName.SelectedValue) Then
                    ' Second try: the text is matched exactly against SpecialCode in the loaded
                    ' goods, and the first match is selected.
                    Dim Fil As String = String.Format("SpecialCode = '{0}'", CStr(CVal).Replace("'", "''"))
                    Dim drr As DataRow() = ds.Tables("GName").Select(Fil)
                    If drr.Length > 0 Then
                        If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        cboGName.SelectedValue = drr(0).Item("Code")
                    End If
                End If

                ' Last try: the text is looked up in the BarCode table. The GID found there is
                ' matched to the goods table's ID column, and that row's Code is selected.
                If (cboGName.SelectedValue Is Nothing) AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                    Using Cmd As New SqlCommand
                        Dim bcGID As Object
                        Cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                        Cmd.Parameters.AddWithValue("@BarCode", CVal)
                        Cmd.Connection = cnnAccounting
                        bcGID = Cmd.ExecuteScalar
                        If Not IsDBNull(bcGID) AndAlso Not IsNothing(bcGID) Then
                            Dim Fil As String = String.Format("ID = {0}", bcGID)
                            Dim drr As DataRow() = ds.Tables("GName").Select(Fil)
                            If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                            If drr.Length > 0 Then cboGName.SelectedValue = drr(0).Item("Code")
                        End If
                    End Using
                End If
            End If
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private PNameTxt As Object = String.Empty
    ''' <summary>
    ''' Same restore rule as the goods combo: non-numeric text typed before closing without a
    ''' selection is put back.
    ''' </summary>
    Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        If IsNumeric(PNameTxt) Then Exit Sub

        If cboPName.SelectedItem Is Nothing Then
            cboPName.SelectedIndex = -1
            cboPName.Text = PNameTxt
        End If
    End Sub
    Private Sub cboPName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
        PNameTxt = cboPName.Text.Trim
    End Sub

    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Persons are resolved only by numeric Code. When no person has that Code, the typed text is
    ''' put back, because rebinding the list replaced it.
    ''' </summary>
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(sender.Text) Then
                cboPName.Text = cboPName.Text.Trim
                If (cboPName.SelectedValue Is Nothing) AndAlso IsNumeric(cboPName.Text) Then
                    Dim CVal As Object = cboPName.Text
                    If cboPName.DataSource IsNot ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
                    If Long.TryParse(CVal, Nothing) Then cboPName.SelectedValue = CLng(CVal)
                    If cboPName.SelectedValue Is Nothing Then cboPName.Text = CVal
                End If
            End If
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Live substring filter for persons, with the same fallback and text-restore steps as the
    ''' goods version.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim PNameText As String = cboPName.Text

        If Not String.IsNullOrWhiteSpace(PNameText) Then
            Dim dv As New DataView(ds.Tables("PName"))
            dv.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(PNameText))
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code", True)
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If
        cboPName.Text = PNameText
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPName(Optional FilterColName As String = Nothing) As Boolean
        ' Unlike the goods table, no primary key is set on the persons table.
        If Not LoadData("select PName,Code,Description from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' A double-click on the header row (RowIndex -1) is ignored. A double-click on a data row
        ' opens it for editing through the update button.
        If e.RowIndex < 0 Then Exit Sub
        btnUpdate.PerformClick()
    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick
    End Sub

    Private Sub btnUpdate_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles btnUpdate.ChangeUICues

    End Sub

End Class
