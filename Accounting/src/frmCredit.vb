' A dialog that records a person's credit receipt or payment, either as a new entry on a document
' or as an edit of an existing credit row. MeIni must be called first: it loads persons into ds,
' copies context from frmDocInsert when that form exists or from frmCredits, stores the mode in
' Me.Tag and shows the form modally. btnOK checks permission, person, date and the person's credit
' ceiling, then saves through stpCredit and mirrors the change into the calling form's grid. An
' installment option splits one amount into equal rows spaced a fixed number of days apart. The
' person combo's type-ahead handlers all share ds's "PName" table.
Option Compare Text
Imports System.Data.SqlClient
Imports System
Imports System.Data

Public Class frmCredit
    ''' <summary>
    ''' Holds the "PName" table loaded by FillcboPName. Its primary key is Code, so btnOK can map
    ''' the combo's selected Code to the person's ID. It is disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
#Region "Methods"
    ''' <summary>
    ''' Action is kept in Me.Tag and read again by btnOK to choose between update and insert. The
    ''' method returns without showing anything when CYear is false or when loading persons fails.
    ''' ShowDialog runs inside Using Me, so the form is disposed after it closes and the call
    ''' returns only at that point.
    ''' </summary>
    Friend Sub MeIni(ByVal Action As Enums.TriAction)
        If Not CYear Then Exit Sub
        Me.Tag = Action
        cboAmaliat.SelectedIndex = 0
        ' The saved person-filter setting is read from the registry with an empty default and kept
        ' in cboPName.Tag. Later it decides whether type-ahead filtering is attached.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(cboPName.Tag) Then Exit Sub
        ' When the document entry form is open, a positive person value chosen there is carried
        ' over. The person combo is locked unless that form's cboBabat value is -50 or -5.
        If frmDocInsert.Created Then
            If frmDocInsert.cboPName.SelectedValue > 0 Then
                cboPName.SelectedValue = frmDocInsert.cboPName.SelectedValue
            End If
            If frmDocInsert.cboBabat.SelectedValue <> -50 AndAlso frmDocInsert.cboBabat.SelectedValue <> -5 Then
                cboPName.Enabled = False
            End If
        End If
        'cboBabat
        '----------------------------------------
        cboBabat.DataSource = dsAccounting.Tables("Babat")
        ' The combo shows the Babat column and uses DID as its value.
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"
        ' Babat, issue date and document number are copied from the open document, so the new
        ' credit is tied to that document.
        If frmDocInsert.Created Then
            cboBabat.SelectedValue = frmDocInsert.cboBabat.SelectedValue
            mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
            txtSanadID.Text = frmDocInsert.txtSanadID.Text
        End If
        ' Update mode reads the selected grid row of frmDocInsert when it is open, and otherwise
        ' of frmCredits. The sign of Amount picks the operation and the minus is stripped for
        ' display: for example, -2500 selects index 1 and shows "2500".
        If Me.Tag = Enums.TriAction.Update Then
            If frmDocInsert.Created Then
                cboAmaliat.SelectedIndex = 0
                If frmDocInsert.dgv.SelectedRows(0).Cells("Amount").Value < 0 Then cboAmaliat.SelectedIndex = 1
                txtAmount.Text = frmDocInsert.dgv.SelectedRows(0).Cells("Amount").Value.ToString.Replace("-", "")
                txtDescription.Text = frmDocInsert.dgv.SelectedRows(0).Cells("Description").Value
                mskRDate.SelectedDate = frmDocInsert.dgv.SelectedRows(0).Cells("RDate").Value
                txtCrID.Text = frmDocInsert.dgv.SelectedRows(0).Cells("CrID").Value
                ' A positive PID is turned into the person's Code by a query, because the combo's
                ' value member is Code and not ID. If the query returns no row, the combo is left
                ' unchanged. Otherwise only the stored free-text name is shown.
                If frmDocInsert.dgv.SelectedRows(0).Cells("PID").Value > 0 Then
                    Dim dt As Object = Nothing
                    Using cmd As New SqlClient.SqlCommand
                        cmd.CommandText = "select Code from Persons where ID=@ID"
                        cmd.Parameters.AddWithValue("@ID", frmDocInsert.dgv.SelectedRows(0).Cells("PID").Value)
                        cmd.Connection = cnnAccounting
                        dt = cmd.ExecuteScalar
                    End Using
                    If Not IsNothing(dt) AndAlso Not IsDBNull(dt) Then
                        cboPName.SelectedValue = dt
                    End If
                Else
                    cboPName.Text = frmDocInsert.dgv.SelectedRows(0).Cells("PName").Value
                End If
                chkRDate.Checked = frmDocInsert.dgv.SelectedRows(0).Cells("State").Value
            Else
                cboAmaliat.SelectedIndex = 0
                If frmCredits.dgv.SelectedRows(0).Cells("Amount").Value < 0 Then cboAmaliat.SelectedIndex = 1
                txtAmount.Text = frmCredits.dgv.SelectedRows(0).Cells("Amount").Value.ToString.Replace("-", "")
                txtDescription.Text = frmCredits.dgv.SelectedRows(0).Cells("Description").Value
                mskRDate.SelectedDate = frmCredits.dgv.SelectedRows(0).Cells("RDate").Value
                txtCrID.Text = frmCredits.dgv.SelectedRows(0).Cells("ID").Value
                cboPName.Text = frmCredits.dgv.SelectedRows(0).Cells("PName").Value
                chkRDate.Checked = frmCredits.dgv.SelectedRows(0).Cells("State").Value
                cboBabat.Text = frmCredits.dgv.SelectedRows(0).Cells("Babat").Value
                mskIDate.SelectedDate = frmCredits.dgv.SelectedRows(0).Cells("IDate").Value
                txtSanadID.Text = frmCredits.dgv.SelectedRows(0).Cells("SanadID").Value
                ' When editing from frmCredits, every control except the buttons, the due-date
                ' checkbox and picker, and the description box and its label is disabled. Only
                ' those fields can then be changed.
                For Each c In Me.Controls
                    If TypeOf c Is Button Then Continue For
                    If c Is chkRDate Then Continue For
                    If c Is mskRDate Then Continue For
                    If c Is txtDescription Then Continue For
                    If c Is lblDescription Then Continue For
                    c.Enabled = False
                Next
            End If
        Else
            ' Insert mode takes its defaults from the document: the person text, the amount from
            ' txtMandeh without its minus, and the document date as the due date. When txtMandeh
            ' has no minus, index 1 is chosen; otherwise the index 0 set earlier stays.
            cboPName.Text = frmDocInsert.cboPName.Text
            txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
            txtDescription.Text = frmDocInsert.txtDescription.Text
            mskRDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
            If Not frmDocInsert.txtMandeh.Text.Contains("-") Then cboAmaliat.SelectedIndex = 1
        End If
        ' A Babat value of -50 re-enables the person combo even if it was locked above.
        If cboBabat.SelectedValue = -50 Then cboPName.Enabled = True
        ' The drop-down is widened to span from the combo's left edge to the right edge of
        ' mskIDate.
        cboPName.DropDownWidth = mskIDate.Right - cboPName.Left
        ' Type-ahead filtering is attached only when the filter setting is not blank.
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then
            AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        End If
        Using Me
            ShowDialog()
        End Using
    End Sub
#End Region

#Region "EventHandlers"
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The RCheck code is 7001 for index 0 and 7002 for index 1. A failed check leaves the
        ' dialog open without saving.
        If cboAmaliat.SelectedIndex = 0 Then 'Daryaft
            If Not RCheck(CurrentUser_Value, 7001) Then Exit Sub
        ElseIf cboAmaliat.SelectedIndex = 1 Then 'Pardakht
            If Not RCheck(CurrentUser_Value, 7002) Then Exit Sub
        End If
        'Check Person
        If cboPName.SelectedValue Is Nothing Then
            MsgBox("امکان پرداخت/دریافت اعتباری به شخص متفرقه وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
            If cboPName.Enabled Then cboPName.Focus()
            Exit Sub
        End If
        'Check Date
        If Not CheckDate(mskRDate) Then Exit Sub
        'PName
        Dim PID As Object = ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID")
        'creidt
        Dim pCredit As Object = Nothing
        ' The query sums all existing Credit amounts for the person. In update mode the row being
        ' edited is excluded, so its old amount is not counted along with the new one. A null sum,
        ' as when there are no rows, becomes 0.
        Using sqlcmd1 As New SqlCommand
            sqlcmd1.CommandText = "select sum(Amount) from Credit where Credit.PID=@PID"
            sqlcmd1.Parameters.AddWithValue("@PID", PID)
            sqlcmd1.Connection = cnnAccounting
            If Me.Tag = Enums.TriAction.Update Then
                sqlcmd1.CommandText &= " AND ID<>@CrID"
                sqlcmd1.Parameters.AddWithValue("@CrID", txtCrID.Text)
            End If
            pCredit = sqlcmd1.ExecuteScalar
        End Using
        If IsNothing(pCredit) OrElse IsDBNull(pCredit) Then pCredit = 0
        'Check Credit
        Dim Thresh As Object = Nothing
        ' Only index 0 is checked against the ceiling: the new amount is added and compared with
        ' the person's Credit value, and a ceiling of 0 or null means no limit. For example, an
        ' existing sum of 800 plus a new 300 against a ceiling of 1000 gives 1100 > 1000, so a
        ' Yes/No prompt appears with No as the default; answering No aborts.
        If cboAmaliat.SelectedIndex = 0 Then
            pCredit += Val(txtAmount.Text.Replace(",", ""))
            Using sqlcmd1 As New SqlCommand
                sqlcmd1.CommandText = "select Credit from Persons where ID=@PID"
                sqlcmd1.Parameters.AddWithValue("@PID", PID)
                sqlcmd1.Connection = cnnAccounting
                Thresh = sqlcmd1.ExecuteScalar
            End Using
            If IsNothing(Thresh) OrElse IsDBNull(Thresh) Then Thresh = 0
            If Thresh > 0 AndAlso pCredit > Thresh Then
                If MsgBox("بدهی این شخص از سقف اعتباری خواهد گذشت" & vbNewLine & vbNewLine & "آیا ادامه می دهید؟", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "حسابداری فارس") = MsgBoxResult.No Then Exit Sub
            End If
        End If
        ' txtAmount.Tag holds the signed amount after commas are stripped, negated for index 1.
        ' For example, "1,500" with index 1 becomes -1500. This signed value is what gets stored
        ' and shown in the grids.
        txtAmount.Tag = Val(txtAmount.Text.Replace(",", ""))
        If cboAmaliat.SelectedIndex = 1 Then
            txtAmount.Tag *= -1
        End If
        If Me.Tag = Enums.TriAction.Update Then '****************Update Mode
            ' A result below 1 aborts before the log entry is written or any grid is changed.
            If stpCredit(Enums.TriAction.Update, txtSanadID.Text, PID, txtAmount.Tag, mskRDate.SelectedDate, txtDescription.Text.Trim, chkRDate.Checked, txtCrID.Text, True) < 1 Then Exit Sub
            InsertToLog("ویرایش اعتبار به شماره سند " & txtSanadID.Text, LogType.EditCredit)
            If frmDocInsert.Created Then
                Dim cNum As Integer = frmDocInsert.dgv.SelectedRows(0).Index
                ' In the document grid, when the document itself is being updated and the row has
                ' an empty RState, the old row is marked "Update" and hidden. A replacement marked
                ' "New" is then inserted right after it and selected, so both rows stay. Otherwise
                ' the replacement keeps the old RState and the old row is removed.
                If frmDocInsert.Tag = "Update" AndAlso frmDocInsert.dgv.Rows(cNum).Cells("RState").Value = String.Empty Then
                    frmDocInsert.dgv.Rows(cNum).Cells("RState").Value = "Update"
                    frmDocInsert.dgv.Rows(cNum).Visible = False
                    frmDocInsert.dgvRowAdd(cNum + 1,
                                     txtAmount.Tag,
                                     cboAmaliat.Text,
                                     Me.Text,
                                     PID,
                                     String.Empty, , , ,
                                     mskRDate.SelectedDate, , , , , ,
                                     Math.Abs(Val(chkRDate.Checked)), , , , , , txtCrID.Text, "", , , , , , txtDescription.Text.Trim, "New")
                    frmDocInsert.dgv.Rows(cNum + 1).Selected = True
                Else
                    frmDocInsert.dgvRowAdd(cNum + 1,
                                     txtAmount.Tag,
                                     cboAmaliat.Text,
                                     Me.Text,
                                     PID,
                                     String.Empty, , , ,
                                     mskRDate.SelectedDate, , , , , ,
                                     Math.Abs(Val(chkRDate.Checked)), , , , , , txtCrID.Text, "", , , , , , txtDescription.Text.Trim, frmDocInsert.dgv.Rows(cNum).Cells("RState").Value)
                    frmDocInsert.dgv.Rows.RemoveAt(cNum)
                End If
            Else
                ' The edited row is inserted just after the selected one, with values in the
                ' grid's column order, and the original is then removed. The replacement therefore
                ' ends up at the original index, with cNum + 1 as its row number.
                Dim cNum As Integer = frmCredits.dgv.SelectedRows(0).Index
                frmCredits.dgv.Rows.Insert(cNum + 1,
                                     cNum + 1,
                                     cboAmaliat.Text & " اعتباري",
                                     txtSanadID.Text,
                                     mskIDate.SelectedDate,
                                     mskRDate.SelectedDate,
                                     txtAmount.Tag,
                                     cboPName.Text,
                                     cboBabat.Text,
                                     txtDescription.Text.Trim,
                                     txtCrID.Text,
                                     Val(chkRDate.Checked))
                frmCredits.dgv.Rows.RemoveAt(cNum)
            End If
        Else '****************Insert Mode
            If rdbCredit.Checked Then
                ' stpCredit returns the new credit's ID, which is kept in txtCrID. A value below 1
                ' aborts. Otherwise the credit is logged, linked to the document through
                ' stpSHistory and appended to the document grid with RState "Delete".
                txtCrID.Text = stpCredit(Enums.TriAction.Insert, txtSanadID.Text, PID, txtAmount.Tag, mskRDate.SelectedDate, txtDescription.Text.Trim, chkRDate.Checked, 0, True)
                If Val(txtCrID.Text) < 1 Then Exit Sub
                InsertToLog("ثبت اعتبار به شماره سند " & txtSanadID.Text, LogType.EditCredit)
                If stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, , , , , , , , , , , txtCrID.Text, , True, TriState.False) < 1 Then Exit Sub
                frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount,
                                       txtAmount.Tag,
                                       cboAmaliat.Text,
                                       Me.Text,
                                       PID,
                                       String.Empty, , , ,
                                       mskRDate.SelectedDate, , , , , ,
                                       Val(chkRDate.Checked) * -1, , , , , , txtCrID.Text, , , , , , , txtDescription.Text.Trim, "Delete")
            Else
                ' Installments split the amount equally: for example, 1200 over a quantity of 3
                ' gives 400 each. The start date is taken from the due-date text by position (year
                ' from characters 0–3, month 5–6, day 8–9), which assumes a yyyy/MM/dd layout.
                Dim Value As Object = txtAmount.Tag / Val(txtQuantity.Text)
                dtp.Value.Year = mskRDate.SelectedDate.ToString.Substring(0, 4)
                dtp.Value.Month = mskRDate.SelectedDate.ToString.Substring(5, 2)
                dtp.Value.Day = mskRDate.SelectedDate.ToString.Substring(8, 2)
                ' Installment i falls i × txtLength days after the start. For example, a length of
                ' 30 and a quantity of 3 give offsets of 0, 30 and 60. The date is formatted with
                ' a two-digit month and day and appended to the description. A failing stpCredit
                ' or stpSHistory ends the loop, and installments from earlier passes are not
                ' revisited.
                For i As Integer = 0 To Val(txtQuantity.Text) - 1
                    Dim d As FreeControls.PersianDate = dtp.Value.AddDays(Val(txtLength.Text) * i)
                    Dim dt As Object = d.Year & "/" & Format(d.Month, "0#") & "/" & Format(d.Day, "0#")
                    Dim desc As Object = txtDescription.Text.Trim & " " & dt
                    txtCrID.Text = stpCredit(Enums.TriAction.Insert, txtSanadID.Text, PID, Value, dt, desc, chkRDate.Checked, 0, True)
                    If Val(txtCrID.Text) < 1 Then Exit Sub
                    If stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, , , , , , , , , , , txtCrID.Text, , True, TriState.False) < 1 Then Exit Sub
                    frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, _
                                       Value,
                                       cboAmaliat.Text,
                                       Me.Text,
                                       PID,
                                       String.Empty, , , ,
                                       dt, , , , , ,
                                       Val(chkRDate.Checked) * -1, , , , , , txtCrID.Text, , , , , , , desc, "Delete")
                Next
            End If
        End If
        ' Only a fully successful save reaches this point and closes the dialog; every early exit
        ' leaves it open.
        btnClose.PerformClick()
    End Sub
    Private Sub txtAmount_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender)
    End Sub
    Private Sub frmCredit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub
    Private Sub cboAmaliat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboAmaliat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    ''' <summary>
    ''' These two handlers have no Handles clause, so they run only if they are attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub mskRDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskRDate_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkRDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkRDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    ''' <summary>
    ''' Holds the trimmed text last typed into cboPName, updated on KeyUp, so it can be restored
    ''' after the drop-down closes.
    ''' </summary>
    Private ComboTxt = String.Empty
    Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        ' Numeric text is left alone. Otherwise, when no item was picked, the selection is cleared
        ' and the typed text is put back instead of whatever the list showed.
        If IsNumeric(ComboTxt) Then Exit Sub
        If sender.SelectedItem Is Nothing Then
            sender.SelectedIndex = -1
            sender.Text = ComboTxt
        End If
    End Sub
    Private Sub cboPName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
        ComboTxt = sender.Text.Trim
    End Sub
    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub
    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        ' Leaving the combo trims its text, and blank text clears the selection.
        sender.Text = sender.Text.Trim
        If String.IsNullOrWhiteSpace(sender.Text) Then
            sender.SelectedIndex = -1
        End If
    End Sub
    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' A typing key opens the list, so the filtered matches are visible while the user types.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            ' Numeric text with no match is treated as a Code. The full table is restored if the
            ' list was filtered, and the number is tried as the selected value; for example, "105"
            ' selects the person whose Code is 105. If there is no such Code, the typed text is
            ' put back.
            If Not String.IsNullOrWhiteSpace(sender.Text) Then
                sender.Text = sender.Text.Trim
                If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
                    Dim comboVal As Object = cboPName.Text
                    If cboPName.DataSource IsNot ds.Tables("PName") Then
                        RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember)
                    End If
                    If Long.TryParse(comboVal, Nothing) Then cboPName.SelectedValue = CLng(comboVal)
                    If cboPName.SelectedValue Is Nothing Then cboPName.Text = comboVal
                End If
            End If
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        ' The method does nothing until the combo has been bound and ValueMember is set. Non-blank
        ' text filters the names with LIKE on the escaped text; when nothing matches, the full
        ' list is kept. Blank text restores the full list. Because rebinding replaces the text,
        ' the typed text is restored and the caret is moved to its end.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim cboPName_Text As Object = cboPName.Text
        If Not String.IsNullOrWhiteSpace(cboPName_Text) Then
            Dim dv As New DataView(ds.Tables("PName"))
            dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(cboPName_Text), cboPName.DisplayMember)
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, cboPName.DisplayMember, cboPName.ValueMember)
            Else
                If cboPName.DataSource IsNot ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember)
                End If
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember)
        End If
        cboPName.Text = cboPName_Text

        cboPName.SelectionStart = cboPName.Text.Length
    End Sub
    Private Function FillcboPName(ByVal p1 As String) As Boolean
        ' All persons are loaded by name into "PName", with Code as the key and the value member.
        ' A failed load returns False, so MeIni stops before showing the form.
        If LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting) = False Then Return False
        ds.Tables("PName").PrimaryKey = New DataColumn() {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code")
        Return True
    End Function
    Private Sub rdbTaghsit_CheckedChanged(sender As Object, e As EventArgs) Handles rdbTaghsit.CheckedChanged
        ' The quantity and interval boxes are usable only while the installment option is checked.
        txtQuantity.Enabled = sender.Checked
        txtLength.Enabled = sender.Checked
    End Sub
#End Region

End Class
