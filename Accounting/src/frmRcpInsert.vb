' Runs a dialog that creates or edits a repair receipt. MeIni loads goods and persons into two
' tables of one DataSet, binds them to the two combos, and fills the fields. A new receipt gets a
' fresh code; an edit copies the row selected in frmReceipt's grid. It then shows the form
' modally. Typing in a combo filters its list, and Enter resolves the text to a record.
' btnOK_Click checks for a duplicate code, can print through frmCReporting, saves through
' stpReceipt and copies the result into frmReceipt's grid. Option Compare Text makes Tag checks
' such as "Insert" case-insensitive.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmRcpInsert
    ''' <summary>
    ''' Set from the report call in btnOK_Click. When True, a report viewer was opened; it is raised
    ''' and released from TopMost after an insert, or after the dialog closes from an edit.
    ''' </summary>
    Private blnPreview As Boolean
    ''' <summary>
    ''' One command field is reused for each query in MeIni and for the duplicate-code check.
    ''' </summary>
    Private cmd As SqlCommand
    ''' <summary>
    ''' Holds the GName and PName tables. Each is keyed on Code, so Rows.Find can map a combo's
    ''' SelectedValue back to its row and ID.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Last trimmed text typed into the goods combo, recorded on KeyUp and put back by
    ''' DropDownClosed when the list closes with nothing selected.
    ''' </summary>
    Dim GNameTxt = String.Empty
    Dim PNameTxt = String.Empty
    ''' <summary>
    ''' The caller sets Tag to Insert or Update before calling. Each combo's Tag first holds a
    ''' filter setting read from the registry. Live filtering on TextUpdate is wired only when that
    ''' setting is non-blank. If either list fails to load, setup ends and the form is never shown.
    ''' </summary>
    Sub MeIni()
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(cboPName.Tag) Then Exit Sub
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate

        If Me.Tag = "Insert" Then
            ' A new receipt takes the next code from MaxCode and the date shown on the main form.
            txtCode.Text = MaxCode("Receipt", cnnAccounting, 0)
            mskIDate.SelectedDate = frmMain.lblNow.Text
            Me.Text = "رسید تعمیرات"
        Else
            ' Each text box, combo and date picker is filled from the grid column named by its
            ' name minus the three-letter prefix; for example, txtSerialNo reads column SerialNo.
            ' A control with no matching column raises an error, which is skipped.
            On Error Resume Next
            For Each ctl In Me.Controls
                If TypeOf ctl Is TextBoxBase OrElse TypeOf ctl Is ComboBox Then
                    ctl.Text = frmReceipt.dgv.SelectedRows(0).Cells(ctl.Name.Substring(3)).Value
                End If
                If TypeOf ctl Is ZalleNix.Utility.Controls.DatePicker Then
                    ctl.SelectedDate = frmReceipt.dgv.SelectedRows(0).Cells(ctl.Name.Substring(3)).Value
                End If
            Next
            On Error GoTo 0

            ' Comment, Tel, Password and Status are not taken from the grid, so each is read from
            ' the Receipt row by ID with its own query.
            cmd = New SqlCommand("select Comment from Receipt where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", frmReceipt.dgv.SelectedRows(0).Cells("ID").Value.ToString)
            txtComment.Text = cmd.ExecuteScalar().ToString()
            cmd = New SqlCommand("select Tel from Receipt where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", frmReceipt.dgv.SelectedRows(0).Cells("ID").Value.ToString)
            TxtTel.Text = cmd.ExecuteScalar().ToString()
            cmd = New SqlCommand("select Password from Receipt where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", frmReceipt.dgv.SelectedRows(0).Cells("ID").Value.ToString)
            TxtPass.Text = cmd.ExecuteScalar().ToString()
            cmd = New SqlCommand("select Status from Receipt where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", frmReceipt.dgv.SelectedRows(0).Cells("ID").Value.ToString)
            TxtStaus.Text = cmd.ExecuteScalar().ToString()

            cmd.Dispose()
            Me.Text = "اصلاح رسید"
        End If
        ' The person list drops down as wide as the span from its own left edge to txtCode's right
        ' edge.
        cboPName.DropDownWidth = txtCode.Right - cboPName.Left
        BringToFront()
        ' ShowDialog blocks, so the lines after it run only once the form has closed.
        ShowDialog()

        ' After an edit that printed, the viewer at index Count of clcCRViewer is raised and no
        ' longer kept on top, so it stays in view once the dialog is gone.
        If Me.Tag = "Update" AndAlso blnPreview Then
            clcCRViewer(clcCRViewer.Count).BringToFront()
            clcCRViewer(clcCRViewer.Count).TopMost = False
        End If
    End Sub
    ''' <summary>
    ''' Loads goods into table GName. Only active goods are loaded, except when editing, so an
    ''' inactive good stored on the edited receipt can still be matched. Code becomes the primary
    ''' key used by Rows.Find. Returns False when LoadData fails.
    ''' </summary>
    Private Function FillcboGName(Optional FilterColName As String = Nothing) As Boolean
        Dim strSql = "Select ID,Code,SpecialCode,GName,Description from Good"
        If Me.Tag <> "Update" Then
            strSql = strSql + " Where Good.Active=1"
        End If

        strSql = strSql + " Order by Good.GName"
        If Not LoadData(strSql, "GName", ds, cnnAccounting, True) Then Return False
        ds.Tables("GName").PrimaryKey = {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        Return True
    End Function
    ''' <summary>
    ''' Narrows the list to names containing the typed text, with LIKE wildcards escaped by
    ''' EscapeLike; typing "pho" keeps every GName containing "pho". If nothing matches, the full
    ''' table stays bound rather than an empty list. The typed text and caret are restored at the
    ''' end because rebinding changes the combo's text.
    ''' </summary>
    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        ' A blank ValueMember means the combo is not bound yet, so there is nothing to filter.
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim txt = cboGName.Text

        If Not String.IsNullOrWhiteSpace(txt) Then
            Dim DView = New DataView(ds.Tables("GName"))
            DView.RowFilter = $"GName LIKE '%{EscapeLike(txt)}%'"
            If DView.Count > 0 Then
                RefreshDataSource(cboGName, DView, "GName", "Code", True)
            ElseIf cboGName.DataSource IsNot ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If

        cboGName.Text = txt
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub
    ''' <summary>
    ''' When the list closes without a selection, clears the index and puts back the user's own
    ''' text. Numeric text is left for Enter to resolve as a code.
    ''' </summary>
    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboGName.DropDownClosed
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
    ''' <summary>
    ''' Opens the list as soon as a typing key is pressed, so the filtered matches show while
    ''' typing.
    ''' </summary>
    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then
            sender.DroppedDown = True
        End If
    End Sub
    ''' <summary>
    ''' Enter resolves the text in order: as a numeric Code, then as a SpecialCode, then through the
    ''' BarCode table. For example, "1024" tries Code 1024, then SpecialCode "1024", then barcode
    ''' "1024". Each step first rebinds the full table, since a filtered view may lack the target
    ''' row. Focus moves on whether or not anything matched.
    ''' </summary>
    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            cboGName.Text = cboGName.Text.Trim
            Dim txt = cboGName.Text

            If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                If cboGName.DataSource IsNot ds.Tables("GName") Then
                    RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                End If
                ' Text that is numeric but too large for a Long is not tried as a Code and falls
                ' through to the later lookups.
                If Long.TryParse(txt, Nothing) Then cboGName.SelectedValue = CLng(txt)
            End If

            If IsNothing(cboGName.SelectedValue) Then
                ' Single quotes are doubled so the text forms a valid string literal for
                ' DataTable.Select.
                Dim strSqlCode As String = String.Format("SpecialCode = '{0}'", txt.Replace("'", "''"))
                Dim fila = ds.Tables("GName").Select(strSqlCode)
                If fila.Length > 0 Then
                    If cboGName.DataSource IsNot ds.Tables("GName") Then
                        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    End If
                    cboGName.SelectedValue = fila(0)("Code")
                End If
            End If

            ' The barcode query runs only when the character at index 13 of strV, padded with "0"
            ' to 20 characters, converts to True.
            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                    cmd.Parameters.AddWithValue("@BarCode", txt)
                    cmd.Connection = cnnAccounting
                    Dim retval = cmd.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no barcode row matches and DBNull when GID
                    ' is null; either ends the lookup.
                    If Not IsDBNull(retval) AndAlso Not IsNothing(retval) Then
                        ' The barcode's GID is matched against the good's ID column, not its Code,
                        ' and the row found supplies the Code to select.
                        Dim strSqlCode As String = String.Format("ID = {0}", retval)
                        Dim fila = ds.Tables("GName").Select(strSqlCode)
                        If cboGName.DataSource IsNot ds.Tables("GName") Then
                            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        End If
                        If fila.Length > 0 Then
                            cboGName.SelectedValue = fila(0)("Code")
                        End If
                    End If
                End Using
            End If
        End If
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    ''' <summary>
    ''' Copies the chosen good's ID, found through the Code key, into txtGID, which stpReceipt
    ''' receives as a number.
    ''' </summary>
    Private Sub cboGName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGName.SelectedIndexChanged
        If cboGName.ValueMember = "" OrElse cboGName.SelectedValue Is Nothing Then Exit Sub
        txtGID.Text = Val(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("ID").ToString)
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtComment_GotFocus(sender As Object, e As EventArgs) Handles txtComment.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtSerialNo_GotFocus(sender As Object, e As EventArgs) Handles txtSerialNo.GotFocus
        Sel(sender)
    End Sub
    Private Sub cboPName_GotFocus(sender As Object, e As EventArgs) Handles cboPName.GotFocus
        Sel(sender)
    End Sub
    Private Sub mskDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        ' TextBoxFiltering is given the ten digits as the allowed characters for the receipt code.
        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPrint_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkPrint.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskIDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtSerialNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSerialNo.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub frmRcpInsert_HandleDestroyed(sender As Object, e As EventArgs) Handles MyBase.HandleDestroyed
        ' Mono destroys the handle again inside Dispose, so a Dispose already under way is not restarted.
        If Not Disposing Then Dispose()
    End Sub
    ''' <summary>
    ''' Stops without saving when CheckDate rejects the date or no good is chosen. A code used by
    ''' another receipt is rejected. For a new receipt txtID is blank, so Val gives 0 and any
    ''' receipt with that code counts as a duplicate.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If cboGName.SelectedValue Is Nothing Then cboGName.Focus() : Exit Sub
        cmd = New SqlCommand("select count(ID) from Receipt where Code=" & Val(txtCode.Text.Trim).ToString & " and ID<>" & Val(txtID.Text).ToString, cnnAccounting)
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد'  وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
            cmd.Dispose()
            txtCode.Focus()
            Exit Sub
        End If
        ' A person not in the list is passed by name through cboPName.Tag, replacing the registry
        ' setting stored there. A listed person goes by ID in vPersonCode, and the Tag is emptied.
        If cboPName.SelectedValue Is Nothing Then
            cboPName.Tag = cboPName.Text.Trim
        Else
            cboPName.Tag = ""
        End If
        If chkPrint.Checked Then
            ' The report folder comes from the AttachDBFilename of the DaltanorCS connection
            ' string. The last five characters of its directory are dropped, then "\Reports" is
            ' appended.
            Dim scb = New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
            Dim dir = IO.Path.GetDirectoryName(scb.AttachDBFilename)
            dir = dir.Substring(0, dir.Length - 5)
            ' Fields reach the report as one ampersand-joined name=value string. Commas are
            ' removed from the code before Val, because Val stops at a comma: "1,200" would give 1
            ' instead of 1200.
            blnPreview = frmCReporting.Reporting(dir & "\Reports", "srv", Nothing,
                                                 "Code=" & Val(txtCode.Text.Trim.Replace(",", "")).ToString &
                                                 "&PName=" & cboPName.Text.Trim() &
                                                 "&IDate=" & mskIDate.SelectedDate &
                                                 "&GName=" & cboGName.Text.Trim &
                                                 "&SerialNo=" & txtSerialNo.Text.Trim() &
                                                 "&Tel=" & TxtTel.Text.Trim() &
                                                 "&Password=" & TxtPass.Text.Trim() &
                                                 "&Status=" & TxtStaus.Text.Trim() &
                                                 "&Description=" & txtDescription.Text.Trim() &
                                                 "&Comment=" & txtComment.Text.Trim())
            ' Keeps the newly opened viewer above the modal dialog while it stays open.
            If blnPreview Then clcCRViewer(clcCRViewer.Count).TopMost = True
            InsertToLog("چاپ  " & Me.Text, 12)
        End If
        ' Stays Nothing when the person was typed by name rather than chosen.
        Dim vPersonCode
        If cboPName.SelectedValue IsNot Nothing Then vPersonCode = ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID")
        ' On insert, stpReceipt's result becomes the new ID. A value below 1 means the save
        ' failed, and the form keeps its input. The grid row is added only if frmReceipt exists,
        ' numbered one past the current row count.
        If Me.Tag = "Insert" Then
            txtID.Text = stpReceipt(cnnAccounting, Enums.TriAction.Insert, Val(txtCode.Text.Trim),
                                                vPersonCode,
                                                cboPName.Tag,
                                                mskIDate.SelectedDate,
                                                txtSerialNo.Text.Trim(),
                                                txtDescription.Text.Trim(),
                                                txtComment.Text.Trim(),
                                                TxtPass.Text.Trim(),
                                                TxtStaus.Text.Trim(),
                                                TxtTel.Text.Trim(),
                                                Val(txtGID.Text.Trim),
                                                TriState.UseDefault,
                                                0,
                                                True)
            If Val(txtID.Text) < 1 Then Exit Sub
            InsertToLog(" ثبت رسید تعمیرات شماره ی " & txtCode.Text.Trim, 12)
            If frmReceipt.Created Then frmReceipt.dgv.Rows.Add({frmReceipt.dgv.RowCount + 1,
                                                            txtCode.Text,
                                                            mskIDate.SelectedDate,
                                                            cboPName.SelectedValue,
                                                            cboPName.Text,
                                                           cboGName.SelectedValue,
                                                           cboGName.Text,
                                                           txtSerialNo.Text.Trim,
                                                           TxtTel.Text.Trim,
                                                           TxtStaus.Text.Trim,
                                                           TxtPass.Text.Trim,
                                                           txtDescription.Text.Trim,
                                                           txtID.Text})
            ' Only TextBox controls are cleared and the good is deselected. A fresh code is then
            ' fetched, so the next receipt can be entered at once.
            For Each ctl In Me.Controls
                If TypeOf ctl Is TextBox Then ctl.Clear()
            Next
            cboGName.SelectedIndex = -1
            txtCode.Text = MaxCode("Receipt", cnnAccounting, 0)
            txtCode.Focus()
            If blnPreview Then
                clcCRViewer(clcCRViewer.Count).BringToFront()
                clcCRViewer(clcCRViewer.Count).TopMost = False
            End If
        Else
            ' Update passes the existing ID and stops on a result below 1, leaving the grid
            ' untouched.
            If stpReceipt(cnnAccounting, Enums.TriAction.Update, Val(txtCode.Text.Trim),
                                                vPersonCode,
                                                cboPName.Tag,
                                                mskIDate.SelectedDate,
                                                txtSerialNo.Text.Trim(),
                                                txtDescription.Text.Trim(),
                                                txtComment.Text.Trim(),
                                                TxtPass.Text.Trim(),
                                                TxtStaus.Text.Trim(),
                                                TxtTel.Text.Trim(),
                                                Val(txtGID.Text.Trim),
                                                TriState.UseDefault,
                                                txtID.Text,
                                                True) < 1 Then Exit Sub
            InsertToLog(" ویرایش رسید تعمیرات شماره ی " & txtCode.Text.Trim, 12)
            ' The edited row is replaced in place: new values go in just after it, then the old
            ' row is removed, so the position is kept. The row number written is index+1.
            Dim index = frmReceipt.dgv.SelectedRows(0).Index
            frmReceipt.dgv.Rows.Insert(index + 1, {index + 1,
                                               txtCode.Text,
                                               mskIDate.SelectedDate,
                                               cboPName.SelectedValue,
                                               cboPName.Text,
                                                           cboGName.SelectedValue,
                                                           cboGName.Text,
                                                           txtSerialNo.Text.Trim,
                                                           TxtTel.Text.Trim,
                                                           TxtStaus.Text.Trim,
                                                           TxtPass.Text.Trim,
                                                           txtDescription.Text.Trim,
                                                           txtID.Text})
            frmReceipt.dgv.Rows.RemoveAt(index)
            ' Closes the dialog through Cancel, after which MeIni's code after ShowDialog runs.
            btnCancel.PerformClick()
        End If
    End Sub
    Function GetLastCode(Optional max As Boolean = False) As ULong

    End Function
    ''' <summary>
    ''' Same rule as the goods combo: when the list closes with no selection, non-numeric typed text
    ''' is put back.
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
        If IsTypingKey(e.KeyCode) Then
            sender.DroppedDown = True
        End If
    End Sub
    ''' <summary>
    ''' Enter tries numeric text as a person Code only, after rebinding the full table. If no person
    ''' has that code, the typed text is restored. Persons have no special-code or barcode lookup.
    ''' </summary>
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        If Not String.IsNullOrWhiteSpace(sender.Text) Then
            cboPName.Text = cboPName.Text.Trim
            If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text) Then
                Dim txt = cboPName.Text
                If cboPName.DataSource IsNot ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
                End If
                If Long.TryParse(txt, Nothing) Then cboPName.SelectedValue = CLng(txt)
                If cboPName.SelectedValue Is Nothing Then cboPName.Text = txt
            End If
        End If
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    ''' <summary>
    ''' Same filtering as the goods combo, applied to PName.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim txt = cboPName.Text

        If Not String.IsNullOrWhiteSpace(txt) Then
            Dim DView = New DataView(ds.Tables("PName"))
            DView.RowFilter = $"PName LIKE '%{EscapeLike(txt)}%'"
            If DView.Count > 0 Then
                RefreshDataSource(cboPName, DView, "PName", "Code", True)
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If

        cboPName.Text = txt
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub
    ''' <summary>
    ''' Loads persons into table PName, active ones only unless editing. Code is set as the primary
    ''' key that btnOK_Click uses with Rows.Find to get the person's ID. Returns False when LoadData
    ''' fails.
    ''' </summary>
    Private Function FillcboPName(Optional FilterColName As String = Nothing) As Boolean
        Dim strSql = "select * from Persons "
        If Me.Tag <> "Update" Then
            strSql += "where Active=1 "
        End If
        strSql += "order by PName"
        If Not LoadData(strSql, "PName", ds, cnnAccounting, True) Then Return False
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}

        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function

End Class
