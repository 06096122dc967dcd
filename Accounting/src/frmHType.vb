' Lists the HType records in a grid and lets the user add or edit them. MeIni loads the table into
' dsHType, copies each row into dgv with a running row number, applies the font settings from the
' registry and shows the form. btnInsert fires the main menu's mnuHTInsert item, and btnUpdate
' fills frmHTInsert from the selected row. btnOK validates the input and writes it through the
' shared cmdHType, choosing insert or update from gbxHType.Tag. After a successful write the grid
' is changed in place rather than reloaded, and Option Compare Text makes the Tag string tests
' case-insensitive.
Option Compare Text

Public Class frmHType
    ''' <summary>
    ''' Holds the HType table loaded in MeIni and is disposed when the form closes.
    ''' </summary>
    Dim dsHType As New DataSet
    ''' <summary>
    ''' Reused by btnOK for each count query and for the final insert or update.
    ''' </summary>
    Dim cmdHType As SqlClient.SqlCommand


    Friend Sub MeIni()

        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        InsertToLog("مشاهده ی " & Me.Text, 10)

        'load data
        If Not LoadData("select * from HType order by HType.ID", "HType", dsHType, cnnAccounting, True) Then Exit Sub

        For Each dr As DataRow In dsHType.Tables("HType").Rows
            ' The first column is a 1-based row counter, so with 3 rows already added the next row
            ' gets 4. ID goes in the last column so later edits can find the record.
            dgv.Rows.Add(dgv.RowCount + 1, dr("Code"), dr("HName"), dr("Description"), dr("ID"))
        Next

        Dim FontStyles As Drawing.FontStyle = FontStyle.Regular
        ' A stored FontStyle of 1 means bold, and any other value leaves the grid font regular.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FontStyles = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), FontStyles)

        Me.Show()

    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click

        frmMain.mnuHTInsert.PerformClick()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        gbxHType.Visible = False
        dgv.Enabled = True

        pnlBottom.Enabled = True
        ' Once editing ends, Escape closes the form again.
        Me.CancelButton = btnClose

    End Sub

    Private Sub frmHType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Called here with True, the counterpart of the False calls in MeIni.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        dsHType.Dispose()

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        ' With nothing selected there is nothing to edit, so the sub returns silently.
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        frmHTInsert.Tag = "Update"

        'fill together
        For Each ctl As Object In frmHTInsert.Controls
            If TypeOf ctl Is TextBoxBase Then
                ' Each text box name minus its three-character prefix must equal a grid column
                ' name; for example, txtCode reads column "Code".
                ctl.Text = dgv.SelectedRows(0).Cells(ctl.Name.Substring(3)).Value
            End If
        Next
        frmHTInsert.txtID.Text = dgv.SelectedRows(0).Cells("ID").Value

        'focus
        frmHTInsert.MeIni()
        frmHTInsert.txtCode.Focus()

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Val turns the code text into a number, so "007" is checked as 7 and an empty box as 0.
        ' On update the record's own ID is excluded, so keeping an unchanged code does not count
        ' as a duplicate.
        cmdHType = New SqlClient.SqlCommand("select count(ID) from HType where Code=" & Val(txtCode.Text.Trim()).ToString, cnnAccounting)
        If gbxHType.Tag = "Update" Then cmdHType.CommandText &= " and ID<>" & dgv.SelectedRows(0).Cells("ID").Value.ToString

        Dim rowindex As Integer, NewID As Integer
        If Val(cmdHType.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد وارد شده تکراری است", MsgBoxStyle.Critical, "خطا")
            txtCode.Focus()
            cmdHType.Dispose()
            Exit Sub
        Else
            cmdHType.Dispose()
            'Check validate Start 
            If txtHName.Text.Trim = "" Then
                MsgBox("نوع هزینه/درآمد وارد نشده است", MsgBoxStyle.Critical, "حسابداری نمونه")
                txtHName.Focus()
                Exit Sub
            End If
            cmdHType = New SqlClient.SqlCommand("select count(ID) from HType where HName=@HName", cnnAccounting)
            cmdHType.Parameters.AddWithValue("@HName", txtHName.Text.Trim())
            If gbxHType.Tag = "Update" Then cmdHType.CommandText &= " and ID<>" & dgv.SelectedRows(0).Cells("ID").Value.ToString
            If Val(cmdHType.ExecuteScalar.ToString) > 0 Then
                MsgBox("نوع هزینه/درآمد تکراری است", MsgBoxStyle.Critical, "خطا")
                txtHName.Focus()
                cmdHType.Dispose()
                Exit Sub
            Else
                cmdHType.Dispose()
                'Check validate End 
                'Update Start 
                Try
                    If gbxHType.Tag = "Insert" Then
                        ' SCOPE_IDENTITY returns the ID generated by this insert, and
                        ' ExecuteScalar reads it into NewID for the new grid row.
                        cmdHType = New SqlClient.SqlCommand("insert into HType(Code,HName,Description) values(" & Val(txtCode.Text.Trim()).ToString & ",@HName,@Description);select SCOPE_IDENTITY()", cnnAccounting)
                    Else
                        ' rowindex is captured before the write so the grid row can be replaced
                        ' afterwards.
                        rowindex = dgv.SelectedRows(0).Index
                        cmdHType = New SqlClient.SqlCommand("update HType set Code=" & Val(txtCode.Text.Trim()).ToString & ",HName=@HName,Description=@Description where ID=" & dgv.SelectedRows(0).Cells("ID").Value.ToString, cnnAccounting)
                    End If
                    cmdHType.Parameters.AddWithValue("@HName", txtHName.Text.Trim())
                    cmdHType.Parameters.AddWithValue("@Description", txtDescription.Text.Trim())
                    ' The transaction is attached to this command so that a failure can be rolled
                    ' back in the Catch.
                    cmdHType.Transaction = cnnAccounting.BeginTransaction()
                    If gbxHType.Tag = "Insert" Then NewID = cmdHType.ExecuteScalar Else cmdHType.ExecuteNonQuery()
                    cmdHType.Transaction.Commit()
                Catch ex As Exception
                    ' Transaction is still Nothing if the failure happened before
                    ' BeginTransaction.
                    If cmdHType.Transaction IsNot Nothing Then cmdHType.Transaction.Rollback()
                    MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Err.Number)
                    cmdHType.Dispose()
                    Exit Sub
                End Try
                'Updata End 
                If gbxHType.Tag = "Insert" Then
                    dgv.Rows.Add(dgv.RowCount + 1, Val(txtCode.Text.Trim()), txtHName.Text.Trim(), txtDescription.Text.Trim(), NewID)
                    cmdHType.Dispose()
                    SelRow(dgv, dgv.RowCount - 1)
                    'clear textboxes
                    For Each ctl As Object In gbxHType.Controls
                        If TypeOf ctl Is TextBoxBase Then ctl.Clear()
                    Next
                    ' The text boxes are cleared and the code is refilled from MaxCode so the next
                    ' record can be entered straight away.
                    txtCode.Text = MaxCode("HType", cnnAccounting, 0)
                    txtCode.Focus()
                Else
                    ' The edited row is inserted just below the old one with the same row number.
                    ' For example, an old row at index 4 shows 5; the new row goes to index 5, and
                    ' removing index 4 slides it back to 4. The ID is read from the still-selected
                    ' old row before it is removed.
                    dgv.Rows.Insert(rowindex + 1, rowindex + 1, Val(txtCode.Text.Trim()), txtHName.Text.Trim(), txtDescription.Text.Trim(), dgv.SelectedRows(0).Cells("ID").Value)
                    dgv.Rows.RemoveAt(rowindex)
                    SelRow(dgv, rowindex)
                    ' Reuses the cancel handler to hide the edit box and re-enable the grid.
                    btnCancel.PerformClick()
                End If
            End If
        End If

    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress

        ' Only digits are let through, which matches the numeric Val conversion in btnOK.
        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress

        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub txtHName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHName.KeyPress

        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp

        ' F3 opens the search form, passing this form and the grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not CYear Then Exit Sub
    End Sub
End Class
