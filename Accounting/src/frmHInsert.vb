Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Records an expense or an income (one Hazineh row). Stored amounts are positive for expenses and
''' negative for incomes, as frmHazineh reads them.
''' On its own (InDoc False) the entry is a document of its own: a Sanad whose DID is the expense
''' type's ID (any positive DID reads as "expense/income"), its Hazineh row and SHistory link; the
''' payment side is then entered in frmDocInsert, which leaves out the row whose ID is in txtID
''' while this form is open. Opened by frmDocInsert (InDoc True) the entry is one row of the voucher
''' being edited there, written under its SanadID and added to its grid.
''' The caller sets Tag first: "Update" edits the row selected in frmHazineh (or in frmDocInsert).
''' </summary>
Public Class frmHInsert
    Dim ds As New DataSet
    Dim InDoc As Boolean
    ' An edit's amount as stored before it: the voucher of an edit opens with the change.
    Dim OldAmount As Double

    Friend Sub MeIni(ByVal InDoc As Boolean)
        If Not CYear Then Exit Sub
        If Me.Tag = "Update" Then
            If Not RCheck(CurrentUser_Value, 702) Then Exit Sub
        Else
            If Not RCheck(CurrentUser_Value, 701) Then Exit Sub
        End If
        Me.InDoc = InDoc
        If Not LoadData("select HName,ID from HType order by HName", "HType", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboHName, ds.Tables("HType"), "HName", "ID", True)
        ' Parts are listed by ID, so the first part is the default one (stpHazineh accepts only
        ' that part when the licence has no parts).
        If Not LoadData("select PtName,ID from Part order by ID", "Part", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboPtName, ds.Tables("Part"), "PtName", "ID", False)
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("ID")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        cboAmaliat.SelectedIndex = 0

        If InDoc Then
            txtSanadID.Text = frmDocInsert.txtSanadID.Text
            mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
            mskIDate.Enabled = False
            If Me.Tag = "Update" Then
                With frmDocInsert.dgv.SelectedRows(0)
                    If .Cells("Amount").Value < 0 Then cboAmaliat.SelectedIndex = 1
                    txtAmount.Text = Math.Abs(Val(Convert.ToString(.Cells("Amount").Value)))
                    cboHName.SelectedValue = .Cells("HTID").Value
                    cboPtName.SelectedValue = .Cells("PtID").Value
                    If Val(Convert.ToString(.Cells("PID").Value)) > 0 Then cboPName.SelectedValue = .Cells("PID").Value Else cboPName.Text = Convert.ToString(.Cells("PName").Value)
                    txtDescription.Text = Convert.ToString(.Cells("Description").Value)
                    txtID.Text = Convert.ToString(.Cells("HID").Value)
                End With
            Else
                If Val(frmDocInsert.cboPName.SelectedValue) > 0 Then cboPName.SelectedValue = frmDocInsert.cboPName.SelectedValue Else cboPName.Text = frmDocInsert.cboPName.Text
                ' The voucher's remainder is offered; a positive remainder is balanced by an
                ' income (a negative row), any other by an expense.
                txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
                If Val(frmDocInsert.txtMandeh.Text.Replace(",", "")) > 0 Then cboAmaliat.SelectedIndex = 1
                txtDescription.Text = frmDocInsert.txtDescription.Text
            End If
        Else
            If Me.Tag = "Update" Then
                Dim dt As New DataTable
                Using cmd As New SqlCommand("select Hazineh.*,Sanad.IDate from Hazineh inner join Sanad on Hazineh.SanadID=Sanad.ID where Hazineh.ID=@ID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@ID", frmHazineh.dgv.SelectedRows(0).Cells("ID").Value)
                    dt.Load(cmd.ExecuteReader)
                End Using
                If dt.Rows.Count < 1 Then
                    MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Exit Sub
                End If
                Dim r As DataRow = dt.Rows(0)
                txtID.Text = r("ID").ToString
                txtSanadID.Text = r("SanadID").ToString
                mskIDate.SelectedDate = r("IDate").ToString
                If Val(r("Amount").ToString) < 0 Then cboAmaliat.SelectedIndex = 1
                txtAmount.Text = Math.Abs(Val(r("Amount").ToString))
                OldAmount = Val(r("Amount").ToString)
                cboHName.SelectedValue = r("HTID")
                cboPtName.SelectedValue = r("PtID")
                If Val(r("PID").ToString) > 0 AndAlso ds.Tables("PName").Rows.Find(r("PID")) IsNot Nothing Then
                    cboPName.SelectedValue = r("PID")
                Else
                    cboPName.Text = r("PName").ToString
                End If
                txtDescription.Text = r("Description").ToString
            Else
                mskIDate.SelectedDate = frmMain.lblNow.Text
            End If
        End If
        If Me.Tag = "Update" Then Me.Text = "اصلاح هزینه/درآمد" Else Me.Text = "ثبت هزینه/درآمد"
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If cboHName.SelectedValue Is Nothing Then
            MsgBox("نوع هزینه/درآمد انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboHName.Focus()
            Exit Sub
        End If
        If cboPtName.SelectedValue Is Nothing Then
            MsgBox("بخش انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboPtName.Focus()
            Exit Sub
        End If
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        If Amount <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtAmount.Focus()
            Exit Sub
        End If
        ' Incomes are stored negative.
        If cboAmaliat.SelectedIndex = 1 Then Amount *= -1
        ' A listed person is kept by ID; a typed name that matches no one is kept as text.
        Dim PID As Long = 0, PName As String = String.Empty
        If cboPName.SelectedValue IsNot Nothing Then PID = cboPName.SelectedValue Else PName = cboPName.Text.Trim
        Dim HTID As Long = cboHName.SelectedValue, PtID As Long = cboPtName.SelectedValue
        Dim Description As String = txtDescription.Text.Trim
        Dim Amaliaat As String = IIf(Amount < 0, "دریافت", "پرداخت")

        If InDoc Then
            If Me.Tag = "Update" Then
                If stpHazineh(Enums.TriAction.Update, Val(txtSanadID.Text), PID, PName, Amount, PtID, Description, HTID, Val(txtID.Text), True) < 1 Then Exit Sub
                InsertToLog("ویرایش هزینه/درآمد به شماره سند " & txtSanadID.Text, 10)
                Dim n As Integer = frmDocInsert.dgv.SelectedRows(0).Index
                ' As in the other row dialogs: a saved row of a voucher being edited is hidden and
                ' marked Update with a "New" row below it; otherwise the row is replaced.
                If frmDocInsert.Tag = "Update" AndAlso frmDocInsert.dgv.Rows(n).Cells("RState").Value = String.Empty Then
                    frmDocInsert.dgv.Rows(n).Cells("RState").Value = "Update"
                    frmDocInsert.dgv.Rows(n).Visible = False
                    frmDocInsert.dgvRowAdd(n + 1, Amount, Amaliaat, cboHName.Text, PID, PName, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, PtID, Nothing, "", HTID, Val(txtID.Text), Nothing, Nothing, Nothing, Description, "New")
                    frmDocInsert.dgv.Rows(n + 1).Selected = True
                Else
                    frmDocInsert.dgvRowAdd(n + 1, Amount, Amaliaat, cboHName.Text, PID, PName, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, PtID, Nothing, "", HTID, Val(txtID.Text), Nothing, Nothing, Nothing, Description, frmDocInsert.dgv.Rows(n).Cells("RState").Value)
                    frmDocInsert.dgv.Rows.RemoveAt(n)
                End If
            Else
                txtID.Text = stpHazineh(Enums.TriAction.Insert, Val(txtSanadID.Text), PID, PName, Amount, PtID, Description, HTID, 0, True)
                If Val(txtID.Text) < 1 Then Exit Sub
                InsertToLog("ثبت هزینه/درآمد به شماره سند " & txtSanadID.Text, 10)
                If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), HID:=Val(txtID.Text)) < 1 Then Exit Sub
                frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, Amount, Amaliaat, cboHName.Text, PID, PName, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, PtID, Nothing, "", HTID, Val(txtID.Text), Nothing, Nothing, Nothing, Description, "Delete")
            End If
            btnClose.PerformClick()
            Exit Sub
        End If

        ' A document of its own: the Sanad carries the type's ID as DID.
        If Me.Tag = "Update" Then
            If stpD(Enums.TriAction.Update, mskIDate.SelectedDate, PID, PName, Description, HTID, -1, Val(txtSanadID.Text), True) < 1 Then Exit Sub
            If stpHazineh(Enums.TriAction.Update, Val(txtSanadID.Text), PID, PName, Amount, PtID, Description, HTID, Val(txtID.Text), True) < 1 Then Exit Sub
            InsertToLog("ویرایش هزینه/درآمد به شماره سند " & txtSanadID.Text, 10)
        Else
            txtSanadID.Text = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, PName, Description, HTID, PtID, 0, True)
            If Val(txtSanadID.Text) < 1 Then Exit Sub
            txtID.Text = stpHazineh(Enums.TriAction.Insert, Val(txtSanadID.Text), PID, PName, Amount, PtID, Description, HTID, 0, True)
            If Val(txtID.Text) < 1 Then
                ' The empty document is removed again.
                stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False)
                Exit Sub
            End If
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), HID:=Val(txtID.Text)) < 1 Then Exit Sub
            InsertToLog("ثبت هزینه/درآمد به شماره سند " & txtSanadID.Text, 10)
        End If
        ShowInList(Amount)

        ' The payment side of the document. A new document starts with the whole amount as its
        ' remainder, an edited one with the change, as its saved rows are already counted.
        Dim PCode As ULong = 0
        If PID > 0 Then PCode = CULng(ds.Tables("PName").Rows.Find(PID)("Code"))
        ' Babat 3 is the "expense/income" entry that every positive DID reads as.
        frmDocInsert.MeIni(Me, Val(txtSanadID.Text), mskIDate.SelectedDate, PCode, cboPName.Text.Trim, Description, IIf(Me.Tag = "Update", "Update", "Insert"), 3, IIf(Me.Tag = "Update", Amount - OldAmount, Amount))
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the entry in frmHazineh: an edit replaces the selected row, a new entry is added.
    ''' The list shows amounts with their sign flipped.
    ''' </summary>
    Private Sub ShowInList(ByVal Amount As Double)
        If Not frmHazineh.Created Then Exit Sub
        Dim vals As Object() = {0, IIf(Amount > 0, "پرداخت", "دریافت"), CLng(Val(txtSanadID.Text)), cboHName.SelectedValue, cboHName.Text, Amount * -1, mskIDate.SelectedDate,
                                IIf(cboPName.SelectedValue Is Nothing, 0, cboPName.SelectedValue), cboPName.Text.Trim, cboPtName.SelectedValue, cboPtName.Text, txtDescription.Text.Trim, CLng(Val(txtID.Text)), CLng(cboHName.SelectedValue)}
        With frmHazineh
            If Me.Tag = "Update" Then
                Dim i As Integer = .dgv.SelectedRows(0).Index
                vals(0) = i + 1
                ' The row added raises the list's total by the new amount; the old amount is taken
                ' off before the old row goes.
                .dgv.Rows.Insert(i + 1, vals)
                .txtSum.Text = Val(.txtSum.Text.Replace(",", "")) - Val(.dgv.Rows(i).Cells("Amount").Value.ToString.Replace(",", ""))
                .dgv.Rows.RemoveAt(i)
            Else
                vals(0) = .dgv.RowCount + 1
                ' Insert at the end rather than Add: Mono raises RowsAdded before Add has set the values.
                .dgv.Rows.Insert(.dgv.RowCount, vals)
            End If
        End With
    End Sub

    Private Sub frmHInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus, cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress, cboAmaliat.KeyPress, cboHName.KeyPress, cboPName.KeyPress, cboPtName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        cboPName.Text = cboPName.Text.Trim
        If String.IsNullOrWhiteSpace(cboPName.Text) Then cboPName.SelectedIndex = -1
    End Sub
End Class
