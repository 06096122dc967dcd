Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Records a fixed asset (one Furniture row: type, asset code, quantity, amount, person).
''' On its own (InDoc False) the asset is a document of its own: a Sanad with DID -7 (assets), its
''' Furniture row and SHistory link; the payment side is then entered in frmDocInsert, which leaves
''' out the row whose ID is in txtID while this form is open. Opened by frmDocInsert (InDoc True)
''' the asset is one row of the voucher being edited there, written under its SanadID and added to
''' its grid. The caller sets Tag first: "Update" edits the row selected in frmFurniture (or in
''' frmDocInsert).
''' </summary>
Public Class frmFrInsert
    Dim ds As New DataSet
    Dim InDoc As Boolean
    ' The asset's state is not edited here; an edit writes back the value it had.
    Dim AssetDisposed As Boolean = False
    ' An edit's amount as stored before it: the voucher of an edit opens with the change.
    Dim OldAmount As Double

    Friend Sub MeIni(ByVal InDoc As Boolean)
        If Not CYear Then Exit Sub
        If Me.Tag = "Update" Then
            If Not RCheck(CurrentUser_Value, 80002) Then Exit Sub
        Else
            If Not RCheck(CurrentUser_Value, 80001) Then Exit Sub
        End If
        Me.InDoc = InDoc
        If Not LoadData("select FrName,ID from FrType order by FrName", "FrType", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboFrName, ds.Tables("FrType"), "FrName", "ID", False)
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("ID")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        txtQuantity.Text = 1

        If InDoc Then
            txtSanadID.Text = frmDocInsert.txtSanadID.Text
            mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
            mskIDate.Enabled = False
            If Me.Tag = "Update" Then
                If Not FillAsset(Val(frmDocInsert.dgv.SelectedRows(0).Cells("FrID").Value.ToString)) Then Exit Sub
            Else
                If Val(frmDocInsert.cboPName.SelectedValue) > 0 Then cboPName.SelectedValue = frmDocInsert.cboPName.SelectedValue Else cboPName.Text = frmDocInsert.cboPName.Text
                ' The voucher's remainder is offered as the asset's amount.
                txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
                txtDescription.Text = frmDocInsert.txtDescription.Text
                txtCode.Text = MaxCode("Furniture", cnnAccounting)
            End If
        Else
            If Me.Tag = "Update" Then
                If Not FillAsset(Val(frmFurniture.dgv.SelectedRows(0).Cells("ID").Value.ToString)) Then Exit Sub
            Else
                mskIDate.SelectedDate = frmMain.lblNow.Text
                txtCode.Text = MaxCode("Furniture", cnnAccounting)
            End If
        End If
        If Me.Tag = "Update" Then Me.Text = "اصلاح اموال" Else Me.Text = "اموال جدید"
        Using Me
            ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the asset's row and its document date into the controls. False when the row is gone.
    ''' </summary>
    Private Function FillAsset(ByVal ID As Long) As Boolean
        Dim dt As New DataTable
        Using cmd As New SqlCommand("select Furniture.*,Sanad.IDate from Furniture inner join Sanad on Furniture.SanadID=Sanad.ID where Furniture.ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", ID)
            dt.Load(cmd.ExecuteReader)
        End Using
        If dt.Rows.Count < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Return False
        End If
        Dim r As DataRow = dt.Rows(0)
        txtID.Text = r("ID").ToString
        txtSanadID.Text = r("SanadID").ToString
        If Not InDoc Then mskIDate.SelectedDate = r("IDate").ToString
        cboFrName.SelectedValue = r("FTID")
        txtCode.Text = r("Code").ToString
        txtQuantity.Text = Val(r("Quantity").ToString)
        txtAmount.Text = Val(r("Amount").ToString)
        OldAmount = Val(r("Amount").ToString)
        If Val(r("PID").ToString) > 0 AndAlso ds.Tables("PName").Rows.Find(r("PID")) IsNot Nothing Then
            cboPName.SelectedValue = r("PID")
        Else
            cboPName.Text = r("PName").ToString
        End If
        txtDescription.Text = r("Description").ToString
        AssetDisposed = Not IsDBNull(r("Disposed")) AndAlso CBool(r("Disposed"))
        Return True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If cboFrName.SelectedValue Is Nothing Then
            MsgBox("نوع اموال انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboFrName.Focus()
            Exit Sub
        End If
        Dim Code As Long = Val(txtCode.Text.Replace(",", ""))
        If Code < 1 Then
            MsgBox("کد اموال وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtCode.Focus()
            Exit Sub
        End If
        Using cmd As New SqlCommand("select count(ID) from Furniture where Code=@Code and ID<>@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@Code", Code)
            cmd.Parameters.AddWithValue("@ID", Val(txtID.Text))
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("کد اموال وارد شده تکراری است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                txtCode.Focus()
                Exit Sub
            End If
        End Using
        Dim Quantity As Double = Val(txtQuantity.Text.Replace(",", ""))
        If Quantity <= 0 Then
            MsgBox("تعداد وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtQuantity.Focus()
            Exit Sub
        End If
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        If Amount <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtAmount.Focus()
            Exit Sub
        End If
        ' A listed person is kept by ID; a typed name that matches no one is kept as text.
        Dim PID As Long = 0, PName As String = String.Empty
        If cboPName.SelectedValue IsNot Nothing Then PID = cboPName.SelectedValue Else PName = cboPName.Text.Trim
        Dim FTID As Long = cboFrName.SelectedValue
        Dim Description As String = txtDescription.Text.Trim

        If InDoc Then
            If Me.Tag = "Update" Then
                If stpFurniture(cnnAccounting, Enums.TriAction.Update, Val(txtSanadID.Text), PID, PName, Amount, AssetDisposed, Description, Code, FTID, Quantity, Val(txtID.Text), True) < 1 Then Exit Sub
                InsertToLog("ویرایش اموال با کد " & Code & " در سند " & txtSanadID.Text, 9)
                Dim n As Integer = frmDocInsert.dgv.SelectedRows(0).Index
                ' As in the other row dialogs: a saved row of a voucher being edited is hidden and
                ' marked Update with a "New" row below it; otherwise the row is replaced.
                If frmDocInsert.Tag = "Update" AndAlso frmDocInsert.dgv.Rows(n).Cells("RState").Value.ToString = String.Empty Then
                    frmDocInsert.dgv.Rows(n).Cells("RState").Value = "Update"
                    frmDocInsert.dgv.Rows(n).Visible = False
                    frmDocInsert.dgvRowAdd(n + 1, Amount, "دریافت", "اموال", PID, PName, Comment:="", FTID:=FTID, FrID:=Val(txtID.Text), Description:=Description, RState:="New")
                    frmDocInsert.dgv.Rows(n + 1).Selected = True
                Else
                    frmDocInsert.dgvRowAdd(n + 1, Amount, "دریافت", "اموال", PID, PName, Comment:="", FTID:=FTID, FrID:=Val(txtID.Text), Description:=Description, RState:=frmDocInsert.dgv.Rows(n).Cells("RState").Value.ToString)
                    frmDocInsert.dgv.Rows.RemoveAt(n)
                End If
            Else
                txtID.Text = stpFurniture(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), PID, PName, Amount, False, Description, Code, FTID, Quantity, 0, True)
                If Val(txtID.Text) < 1 Then Exit Sub
                InsertToLog("ثبت اموال با کد " & Code & " در سند " & txtSanadID.Text, 9)
                If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), FrID:=Val(txtID.Text)) < 1 Then Exit Sub
                frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, Amount, "دریافت", "اموال", PID, PName, Comment:="", FTID:=FTID, FrID:=Val(txtID.Text), Description:=Description, RState:="Delete")
            End If
            btnClose.PerformClick()
            Exit Sub
        End If

        ' A document of its own (DID -7, assets).
        If Me.Tag = "Update" Then
            If stpD(Enums.TriAction.Update, mskIDate.SelectedDate, PID, PName, Description, -7, -1, Val(txtSanadID.Text), True) < 1 Then Exit Sub
            If stpFurniture(cnnAccounting, Enums.TriAction.Update, Val(txtSanadID.Text), PID, PName, Amount, AssetDisposed, Description, Code, FTID, Quantity, Val(txtID.Text), True) < 1 Then Exit Sub
            InsertToLog("ویرایش اموال با کد " & Code, 9)
        Else
            txtSanadID.Text = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, PName, Description, -7, -1, 0, True)
            If Val(txtSanadID.Text) < 1 Then Exit Sub
            txtID.Text = stpFurniture(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), PID, PName, Amount, False, Description, Code, FTID, Quantity, 0, True)
            If Val(txtID.Text) < 1 Then
                ' The empty document is removed again.
                stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False)
                Exit Sub
            End If
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), FrID:=Val(txtID.Text)) < 1 Then Exit Sub
            InsertToLog("ثبت اموال با کد " & Code, 9)
        End If
        ShowInList(Code, Quantity, Amount, PID)

        ' The payment side of the document. A new document starts with the whole amount as its
        ' remainder, an edited one with the change, as its saved rows are already counted.
        Dim PCode As ULong = 0
        If PID > 0 Then PCode = CULng(ds.Tables("PName").Rows.Find(PID)("Code"))
        frmDocInsert.MeIni(Me, Val(txtSanadID.Text), mskIDate.SelectedDate, PCode, cboPName.Text.Trim, Description, IIf(Me.Tag = "Update", "Update", "Insert"), -7, IIf(Me.Tag = "Update", Amount - OldAmount, Amount))
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the asset in frmFurniture: an edit replaces the selected row, a new asset is added.
    ''' The values follow that grid's columns: RadifNo, SanadID, Code, FTID, FrName, Quantity,
    ''' Amount, IDate, PID, PName, Disposed, Description, DID, ID.
    ''' </summary>
    Private Sub ShowInList(ByVal Code As Long, ByVal Quantity As Double, ByVal Amount As Double, ByVal PID As Long)
        If Not frmFurniture.Created Then Exit Sub
        Dim vals As Object() = {0, CLng(Val(txtSanadID.Text)), Code, CLng(cboFrName.SelectedValue), cboFrName.Text, Quantity, Amount,
                                mskIDate.SelectedDate, PID, cboPName.Text.Trim, AssetDisposed, txtDescription.Text.Trim, -7, CLng(Val(txtID.Text))}
        With frmFurniture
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

    Private Sub frmFrInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus, txtQuantity.GotFocus, txtAmount.GotFocus, txtDescription.GotFocus, cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress, cboFrName.KeyPress, cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress, txtQuantity.KeyPress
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
