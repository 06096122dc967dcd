Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Defines a new person or edits one. The data work goes through DAPerson/BOPerson. The owner is
''' the form that opened the dialog: a new or edited person is shown in the owner's grid when the
''' owner is the persons list (or the debtors list for an edit); invoices refill their own list
''' after the dialog closes.
''' </summary>
Public Class frmPInsert
    Dim ds As New DataSet
    Dim frmOwner As Form
    Dim Action As Enums.TriAction = Enums.TriAction.Insert

    ''' <summary>
    ''' ID is the Persons.ID of the person to edit. An edit with ID 0 takes the ID of the row
    ''' selected in the owner's grid (frmPersons, frmPerBed).
    ''' </summary>
    Friend Sub MeIni(ByVal owner As Form, ByVal Action As Enums.TriAction, ByVal ID As Long)
        If Not CYear Then Exit Sub
        If Action = Enums.TriAction.Update Then
            If Not RCheck(CurrentUser_Value, 102) Then Exit Sub
        Else
            If Not RCheck(CurrentUser_Value, 101) Then Exit Sub
        End If
        frmOwner = owner
        Me.Action = Action
        Me.Tag = IIf(Action = Enums.TriAction.Update, "Update", "Insert")

        ' The first row, with a null ID, stands for "no group".
        If Not LoadData("select '-- هیچکدام --' PGName,NULL ID UNION select PGName,ID from PGroups order by PGName", "PGroups", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboPGName, ds.Tables("PGroups"), "PGName", "ID", False)
        cboPGName.SelectedIndex = 0
        cboFi.SelectedIndex = 0
        mskBirthDate.SelectedDate = frmMain.lblNow.Text

        If Action = Enums.TriAction.Update Then
            If ID = 0 Then
                Dim g As DataGridView = OwnerGrid()
                If g Is Nothing OrElse g.SelectedRows.Count < 1 Then Exit Sub
                ID = Val(g.SelectedRows(0).Cells("ID").Value.ToString)
            End If
            If Not FillPerson(ID) Then Exit Sub
            Me.Text = "اصلاح شخص"
        Else
            txtCode.Text = MaxCode("Persons", cnnAccounting)
            Me.Text = "شخص جدید"
        End If
        Using Me
            ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the person's row into the controls. False when the row is gone.
    ''' </summary>
    Private Function FillPerson(ByVal ID As Long) As Boolean
        Dim dt As New DataTable
        Using cmd As New SqlCommand("select * from Persons where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", ID)
            dt.Load(cmd.ExecuteReader)
        End Using
        If dt.Rows.Count < 1 Then
            MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Return False
        End If
        Dim r As DataRow = dt.Rows(0)
        txtID.Text = r("ID").ToString
        txtCode.Text = r("Code").ToString
        ' Every text box is named txt + its column, so the text columns fill in one loop.
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox AndAlso c IsNot txtID AndAlso c IsNot txtCode AndAlso c IsNot txtCredit Then
                If dt.Columns.Contains(c.Name.Substring(3)) Then c.Text = r(c.Name.Substring(3)).ToString
            End If
        Next
        txtCredit.Text = Val(r("Credit").ToString)
        If Not IsDBNull(r("PGID")) AndAlso Val(r("PGID").ToString) > 0 Then cboPGName.SelectedValue = r("PGID")
        Dim fi As Integer = Val(r("FiCode").ToString)
        If fi >= 0 AndAlso fi < cboFi.Items.Count Then cboFi.SelectedIndex = fi
        nudMtPercent.Value = Math.Min(nudMtPercent.Maximum, CDec(Val(r("MtPercent").ToString)))
        nudDiscountPercent.Value = Math.Min(nudDiscountPercent.Maximum, CDec(Val(r("DiscountPercent").ToString)))
        chkActive.Checked = Not IsDBNull(r("Active")) AndAlso CBool(r("Active"))
        chkIsDriver.Checked = Not IsDBNull(r("IsDriver")) AndAlso CBool(r("IsDriver"))
        If Not String.IsNullOrWhiteSpace(r("BirthDate").ToString) Then
            chkBirthDate.Checked = True
            mskBirthDate.SelectedDate = r("BirthDate").ToString.Trim
        End If
        Return True
    End Function

    ''' <summary>
    ''' The grid of the owner that lists persons, or Nothing.
    ''' </summary>
    Private Function OwnerGrid() As DataGridView
        If TypeOf frmOwner Is frmPersons Then Return DirectCast(frmOwner, frmPersons).dgv
        If TypeOf frmOwner Is frmPerBed Then Return DirectCast(frmOwner, frmPerBed).dgv
        Return Nothing
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim code As Long = Val(txtCode.Text.Replace(",", ""))
        If code < 1 OrElse code > UInteger.MaxValue Then
            MsgBox("کد وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtCode.Focus()
            Exit Sub
        End If
        If txtPName.Text.Trim = "" Then
            MsgBox("نام شخص وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtPName.Focus()
            Exit Sub
        End If
        If chkBirthDate.Checked AndAlso Not CheckDate(mskBirthDate) Then Exit Sub
        Dim DA As New DAPerson
        Dim ID As UInteger = CUInt(Val(txtID.Text))
        ' A duplicate code stops the save; a duplicate name only asks.
        If Not DA.DuplicateCode(CUInt(code), ID) Then
            txtCode.Focus()
            Exit Sub
        End If
        If Not DA.DuplicatePName(txtPName.Text.Trim, ID) Then
            txtPName.Focus()
            Exit Sub
        End If

        Dim p As New BOPerson
        p.ID = ID
        p.Code = CUInt(code)
        p.Caption = txtCaption.Text.Trim
        p.PName = txtPName.Text.Trim
        p.HTel = txtHTel.Text.Trim
        p.STel = txtSTel.Text.Trim
        p.MTel = txtMTel.Text.Trim
        p.Fax = txtFax.Text.Trim
        p.HAddress = txtHAddress.Text.Trim
        p.SAddress = txtSAddress.Text.Trim
        p.Credit = Val(txtCredit.Text.Replace(",", ""))
        p.MtPercent = nudMtPercent.Value
        p.Description = txtDescription.Text.Trim
        ' The "no group" row has a null ID, which is stored as 0.
        If cboPGName.SelectedValue Is Nothing OrElse IsDBNull(cboPGName.SelectedValue) Then p.PGID = 0 Else p.PGID = CUInt(cboPGName.SelectedValue)
        p.FiCode = CUShort(Math.Max(0, cboFi.SelectedIndex))
        p.Active = chkActive.Checked
        If chkBirthDate.Checked Then p.BirthDate = mskBirthDate.SelectedDate Else p.BirthDate = ""
        p.NickName = txtNickName.Text.Trim
        p.CompanyName = txtCompanyName.Text.Trim
        p.BusinessTitle = txtBusinessTitle.Text.Trim
        p.EconomicCode = txtEconomicCode.Text.Trim
        p.PostalCode = txtPostalCode.Text.Trim
        p.NationalCode = txtNationalCode.Text.Trim
        p.AccountNo = txtAccountNo.Text.Trim
        p.ShabaNo = txtShabaNo.Text.Trim
        p.ATMCardNo = txtATMCardNo.Text.Trim
        p.DiscountPercent = nudDiscountPercent.Value
        p.IsDriver = chkIsDriver.Checked

        If Action = Enums.TriAction.Update Then
            If Not DA.Update(p) Then Exit Sub
            InsertToLog("ویرایش شخص " & p.PName, 8)
            ShowInOwner(p)
            Me.Close()
        Else
            ' Nothing means the row was not written (DAPerson has shown the message).
            If DA.Insert(p) Is Nothing Then Exit Sub
            InsertToLog("ثبت شخص " & p.PName, 8)
            ShowInOwner(p)
            ' The dialog stays open and is cleared for the next person.
            For Each c As Control In Me.Controls
                If TypeOf c Is TextBoxBase Then c.Text = ""
            Next
            cboPGName.SelectedIndex = 0
            cboFi.SelectedIndex = 0
            nudMtPercent.Value = 0
            nudDiscountPercent.Value = 0
            chkActive.Checked = True
            chkIsDriver.Checked = False
            chkBirthDate.Checked = False
            txtCode.Text = MaxCode("Persons", cnnAccounting)
            txtCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows the saved person in the owner's grid: an edit rewrites the person's row, and a new
    ''' person is added to frmPersons and selected there.
    ''' </summary>
    Private Sub ShowInOwner(ByVal p As BOPerson)
        Dim g As DataGridView = OwnerGrid()
        If g Is Nothing OrElse g.IsDisposed OrElse g.Columns.Count = 0 Then Exit Sub
        Dim v As New Dictionary(Of String, Object)
        v("Code") = p.Code : v("Caption") = p.Caption : v("PName") = p.PName : v("NickName") = p.NickName
        v("CompanyName") = p.CompanyName : v("BusinessTitle") = p.BusinessTitle : v("EconomicCode") = p.EconomicCode
        v("PostalCode") = p.PostalCode : v("NationalCode") = p.NationalCode : v("AccountNo") = p.AccountNo
        v("ShabaNo") = p.ShabaNo : v("ATMCardNo") = p.ATMCardNo : v("HTel") = p.HTel : v("STel") = p.STel
        v("MTel") = p.MTel : v("Fax") = p.Fax : v("HAddress") = p.HAddress : v("SAddress") = p.SAddress
        v("Credit") = p.Credit : v("Description") = p.Description
        v("PGName") = If(p.PGID = 0, "", cboPGName.Text)
        v("Fee") = "فی فروش" & (p.FiCode + 1)
        v("MtPercent") = p.MtPercent : v("DiscountPercent") = p.DiscountPercent : v("Active") = p.Active
        v("BirthDate") = p.BirthDate : v("ID") = p.ID : v("IsDriver") = p.IsDriver
        If Action = Enums.TriAction.Update Then
            For Each r As DataGridViewRow In g.Rows
                If Val(r.Cells("ID").Value.ToString) = p.ID Then
                    For Each k In v.Keys
                        If g.Columns.Contains(k) Then r.Cells(k).Value = v(k)
                    Next
                End If
            Next
        ElseIf TypeOf frmOwner Is frmPersons Then
            ' The values follow the grid's column order; balances start at 0 and the row number
            ' is one past the count.
            Dim vals(g.Columns.Count - 1) As Object
            For Each col As DataGridViewColumn In g.Columns
                If col.Name = "RadifNo" Then
                    vals(col.Index) = g.RowCount + 1
                ElseIf col.Name = "Bed" OrElse col.Name = "Bes" Then
                    vals(col.Index) = 0
                ElseIf v.ContainsKey(col.Name) Then
                    vals(col.Index) = v(col.Name)
                Else
                    vals(col.Index) = ""
                End If
            Next
            g.Rows.Insert(g.RowCount, vals)
            g.ClearSelection()
            SelRow(g, g.RowCount - 1)
        End If
    End Sub

    Private Sub frmPInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus, txtCaption.GotFocus, txtPName.GotFocus, txtNickName.GotFocus,
        txtCompanyName.GotFocus, txtBusinessTitle.GotFocus, txtEconomicCode.GotFocus, txtNationalCode.GotFocus, txtPostalCode.GotFocus,
        txtAccountNo.GotFocus, txtShabaNo.GotFocus, txtATMCardNo.GotFocus, txtHTel.GotFocus, txtSTel.GotFocus, txtMTel.GotFocus, txtFax.GotFocus,
        txtHAddress.GotFocus, txtSAddress.GotFocus, txtCredit.GotFocus, txtDescription.GotFocus, nudMtPercent.GotFocus, nudDiscountPercent.GotFocus
        Sel(sender)
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCaption.KeyPress, txtPName.KeyPress, txtNickName.KeyPress,
        txtCompanyName.KeyPress, txtBusinessTitle.KeyPress, txtEconomicCode.KeyPress, txtNationalCode.KeyPress, txtPostalCode.KeyPress,
        txtAccountNo.KeyPress, txtShabaNo.KeyPress, txtATMCardNo.KeyPress, txtHTel.KeyPress, txtSTel.KeyPress, txtMTel.KeyPress, txtFax.KeyPress,
        txtHAddress.KeyPress, txtSAddress.KeyPress, txtDescription.KeyPress, cboPGName.KeyPress, cboFi.KeyPress, nudMtPercent.KeyPress,
        nudDiscountPercent.KeyPress, chkBirthDate.KeyPress, chkActive.KeyPress, chkIsDriver.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredit.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtCredit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCredit.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub mskBirthDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskBirthDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBirthDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkBirthDate.CheckedChanged
        mskBirthDate.Enabled = chkBirthDate.Checked
    End Sub
End Class
