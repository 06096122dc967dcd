Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Defines a good or edits one through stpGood. GID is the good's ID: 0 defines a new good, any
''' other ID edits that good (frmGood also sets Tag "Insert"/"Update"; the invoices pass only the
''' ID). The owner is the form that opened the dialog: a saved good is shown in frmGood's grid;
''' invoices refill their own list after the dialog closes.
''' </summary>
Public Class frmGoodInsert
    Dim ds As New DataSet
    Dim frmOwner As Form

    Friend Sub MeIni(ByVal owner As Form, ByVal GID As Long)
        If Not CYear Then Exit Sub
        Me.Tag = IIf(GID > 0, "Update", "Insert")
        If Me.Tag = "Update" Then
            If Not RCheck(CurrentUser_Value, 202) Then Exit Sub
        Else
            If Not RCheck(CurrentUser_Value, 201) Then Exit Sub
        End If
        frmOwner = owner
        ' The first rows, with a null ID, stand for "no group" and "no storage" (a good that is
        ' not kept in stock).
        If Not LoadData("select '-- هیچکدام --' GGName,NULL ID UNION select GGName,ID from GGroups order by GGName", "GGroups", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboGGName, ds.Tables("GGroups"), "GGName", "ID", False)
        cboGGName.SelectedIndex = 0
        If Not LoadData("select '-- هیچکدام --' SName,NULL ID UNION select SName,ID from Storage order by SName", "Storage", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboSName, ds.Tables("Storage"), "SName", "ID", False)
        cboSName.SelectedIndex = 0
        ' Parts are listed by ID, so the first part is the default one.
        If Not LoadData("select PtName,ID from Part order by ID", "Part", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboPtName, ds.Tables("Part"), "PtName", "ID", False)
        cboDType.SelectedIndex = 0

        If Me.Tag = "Update" Then
            Dim dt As New DataTable
            Using cmd As New SqlCommand("select * from Good where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", GID)
                dt.Load(cmd.ExecuteReader)
            End Using
            If dt.Rows.Count < 1 Then
                MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
            Dim r As DataRow = dt.Rows(0)
            txtID.Text = r("ID").ToString
            ' Every text box is named txt + its column.
            For Each c As Control In Me.Controls
                If TypeOf c Is TextBox AndAlso c IsNot txtID AndAlso dt.Columns.Contains(c.Name.Substring(3)) Then c.Text = r(c.Name.Substring(3)).ToString
            Next
            If Not IsDBNull(r("GGID")) AndAlso Val(r("GGID").ToString) > 0 Then cboGGName.SelectedValue = r("GGID")
            If Not IsDBNull(r("SID")) AndAlso Val(r("SID").ToString) > 0 Then cboSName.SelectedValue = r("SID")
            If Not IsDBNull(r("PtID")) Then cboPtName.SelectedValue = r("PtID")
            nudExpireWarn.Value = Math.Min(nudExpireWarn.Maximum, Math.Max(0D, CDec(Val(r("ExpireWarn").ToString))))
            nudMtPercent.Value = Math.Min(nudMtPercent.Maximum, Math.Max(0D, CDec(Val(r("MtPercent").ToString))))
            If Not IsDBNull(r("Rial")) AndAlso CBool(r("Rial")) Then cboDType.SelectedIndex = 1
            chkTax.Checked = Not IsDBNull(r("Tax")) AndAlso CBool(r("Tax"))
            chkActive.Checked = Not IsDBNull(r("Active")) AndAlso CBool(r("Active"))
            Me.Text = "اصلاح کالا"
        Else
            NewGood()
            Me.Text = "کالای جدید"
        End If
        Using Me
            ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Defaults of a new good: the next code and a unit ratio of 1.
    ''' </summary>
    Private Sub NewGood()
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBoxBase Then c.Text = ""
        Next
        txtCode.Text = MaxCode("Good", cnnAccounting)
        txtRatio.Text = 1
        cboGGName.SelectedIndex = 0
        cboSName.SelectedIndex = 0
        If cboPtName.Items.Count > 0 Then cboPtName.SelectedIndex = 0
        cboDType.SelectedIndex = 0
        nudExpireWarn.Value = 0
        nudMtPercent.Value = 0
        chkTax.Checked = False
        chkActive.Checked = True
    End Sub

    ''' <summary>
    ''' The number in a text box, without its thousands separators.
    ''' </summary>
    Private Function Num(ByVal t As TextBox) As Double
        Return Val(t.Text.Replace(",", ""))
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim Code As Long = Num(txtCode)
        If Code < 1 Then
            MsgBox("کد کالا وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtCode.Focus()
            Exit Sub
        End If
        If txtGName.Text.Trim = "" Then
            MsgBox("نام کالا وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtGName.Focus()
            Exit Sub
        End If
        If cboPtName.SelectedValue Is Nothing Then
            MsgBox("بخش انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboPtName.Focus()
            Exit Sub
        End If
        If Num(txtRatio) < 1 Then
            MsgBox("نسبت واحد باید حداقل 1 باشد", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtRatio.Focus()
            Exit Sub
        End If
        If Num(txtMaxFee) > 0 AndAlso Num(txtMinFee) > Num(txtMaxFee) Then
            MsgBox("حداقل قیمت از حداکثر قیمت بیشتر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtMinFee.Focus()
            Exit Sub
        End If
        ' Code, special code and name must each be unique; the good's own row is left out when
        ' editing.
        For Each chk In {New Object() {"Code", Code, txtCode, "کد کالا وارد شده تکراری است"},
                         New Object() {"SpecialCode", txtSpecialCode.Text.Trim, txtSpecialCode, "کد ویژه وارد شده تکراری است"},
                         New Object() {"GName", txtGName.Text.Trim, txtGName, "کالایی با این نام قبلا تعریف شده است"}}
            If chk(0) = "SpecialCode" AndAlso chk(1) = "" Then Continue For
            Using cmd As New SqlCommand("select count(ID) from Good where " & chk(0) & "=@Value and ID<>@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@Value", chk(1))
                cmd.Parameters.AddWithValue("@ID", Val(txtID.Text))
                If Val(cmd.ExecuteScalar.ToString) > 0 Then
                    MsgBox(chk(3), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    chk(2).Focus()
                    Exit Sub
                End If
            End Using
        Next

        ' "No group" and "no storage" are stored as NULL.
        Dim GGID As Object = cboGGName.SelectedValue, SID As Object = cboSName.SelectedValue
        If GGID Is Nothing Then GGID = DBNull.Value
        If SID Is Nothing Then SID = DBNull.Value
        ' The hidden per-price columns (Fi11..Fi51, PFi1..PFi5) are not edited here: a new good
        ' gets 0/False in them and an edit leaves them as they are.
        Dim NewRow As Boolean = (Me.Tag <> "Update")
        Dim Zero As Object = If(NewRow, CObj(0), Nothing), No As Object = If(NewRow, CObj(False), Nothing)
        Dim res As Long = stpGood(IIf(NewRow, Enums.TriAction.Insert, Enums.TriAction.Update),
                                  Code, txtSpecialCode.Text.Trim, txtGName.Text.Trim, GGID, SID, cboPtName.SelectedValue,
                                  Num(txtFi), Num(txtFi1), Num(txtFi2), Num(txtFi3), Num(txtFi4), Num(txtFi5),
                                  Zero, Zero, Zero, Zero, Zero, No, No, No, No, No,
                                  Num(txtRatio), txtRUnit.Text.Trim, txtWUnit.Text.Trim, CInt(nudExpireWarn.Value), Num(txtMinFee), Num(txtMaxFee),
                                  Num(txtOrderPoint), chkTax.Checked, Num(txtDiscountAmount), cboDType.SelectedIndex = 1, CDbl(nudMtPercent.Value),
                                  chkActive.Checked, txtDescription.Text.Trim, 0, Val(txtID.Text), True)
        If res < 1 Then Exit Sub
        txtID.Text = res
        If NewRow Then
            InsertToLog("ثبت کالای " & txtGName.Text.Trim, 17)
        Else
            InsertToLog("ویرایش کالای " & txtGName.Text.Trim, 17)
        End If
        ShowInOwner(Code)
        If NewRow Then
            ' After an insert the dialog stays open and is cleared for the next good.
            NewGood()
            txtGName.Focus()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows the saved good in frmGood's grid: an edit rewrites its row (stock and value columns
    ''' keep what the list computed), and a new good is added with no stock and selected.
    ''' </summary>
    Private Sub ShowInOwner(ByVal Code As Long)
        If Not TypeOf frmOwner Is frmGood Then Exit Sub
        Dim g As DataGridView = DirectCast(frmOwner, frmGood).dgv
        If g Is Nothing OrElse g.IsDisposed OrElse g.Columns.Count = 0 Then Exit Sub
        Dim v As New Dictionary(Of String, Object)
        v("Code") = Code : v("SpecialCode") = txtSpecialCode.Text.Trim : v("Gname") = txtGName.Text.Trim
        v("ExpireWarn") = CInt(nudExpireWarn.Value) : v("RUnit") = txtRUnit.Text.Trim : v("WUnit") = txtWUnit.Text.Trim : v("Ratio") = Num(txtRatio)
        v("Fi") = Num(txtFi) : v("Fi1") = Num(txtFi1) : v("Fi2") = Num(txtFi2) : v("Fi3") = Num(txtFi3) : v("Fi4") = Num(txtFi4) : v("Fi5") = Num(txtFi5)
        v("MinFee") = Num(txtMinFee) : v("MaxFee") = Num(txtMaxFee) : v("Description") = txtDescription.Text.Trim
        v("SName") = If(IsDBNull(cboSName.SelectedValue) OrElse cboSName.SelectedValue Is Nothing, "", cboSName.Text)
        v("PtName") = cboPtName.Text
        v("GGName") = If(IsDBNull(cboGGName.SelectedValue) OrElse cboGGName.SelectedValue Is Nothing, "", cboGGName.Text)
        v("OrderPoint") = Num(txtOrderPoint) : v("Tax") = chkTax.Checked
        ' The list shows the discount with its kind, as in "5 %" or "1000 ريال".
        v("DiscountAmount") = Num(txtDiscountAmount).ToString & If(cboDType.SelectedIndex = 1, " ريال", " %")
        v("MtPercent") = CDbl(nudMtPercent.Value) : v("Active") = chkActive.Checked : v("ID") = CLng(Val(txtID.Text))
        If Me.Tag = "Update" Then
            For Each r As DataGridViewRow In g.Rows
                If Val(r.Cells("ID").Value.ToString) = Val(txtID.Text) Then
                    For Each k In v.Keys
                        If g.Columns.Contains(k) Then r.Cells(k).Value = v(k)
                    Next
                End If
            Next
        Else
            Dim vals(g.Columns.Count - 1) As Object
            For Each col As DataGridViewColumn In g.Columns
                If col.Name = "RadifNo" Then
                    vals(col.Index) = g.RowCount + 1
                ElseIf v.ContainsKey(col.Name) Then
                    vals(col.Index) = v(col.Name)
                ElseIf TypeOf col Is DataGridViewCheckBoxColumn Then
                    vals(col.Index) = False
                ElseIf col.Name = "WTedad" Then
                    vals(col.Index) = ""
                Else
                    ' Stock, value, last prices and the hidden price columns start at 0.
                    vals(col.Index) = 0
                End If
            Next
            g.Rows.Insert(g.RowCount, vals)
            g.ClearSelection()
            SelRow(g, g.RowCount - 1)
        End If
    End Sub

    Private Sub frmGoodInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus, txtSpecialCode.GotFocus, txtGName.GotFocus, txtRUnit.GotFocus,
        txtWUnit.GotFocus, txtRatio.GotFocus, txtOrderPoint.GotFocus, txtFi.GotFocus, txtFi1.GotFocus, txtFi2.GotFocus, txtFi3.GotFocus, txtFi4.GotFocus,
        txtFi5.GotFocus, txtMinFee.GotFocus, txtMaxFee.GotFocus, txtDiscountAmount.GotFocus, txtDescription.GotFocus, nudExpireWarn.GotFocus, nudMtPercent.GotFocus
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSpecialCode.KeyPress, txtGName.KeyPress, txtRUnit.KeyPress, txtWUnit.KeyPress,
        txtDescription.KeyPress, cboGGName.KeyPress, cboPtName.KeyPress, cboSName.KeyPress, cboDType.KeyPress, nudExpireWarn.KeyPress, nudMtPercent.KeyPress,
        chkTax.KeyPress, chkActive.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub num_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRatio.KeyPress, txtOrderPoint.KeyPress, txtFi.KeyPress, txtFi1.KeyPress,
        txtFi2.KeyPress, txtFi3.KeyPress, txtFi4.KeyPress, txtFi5.KeyPress, txtMinFee.KeyPress, txtMaxFee.KeyPress, txtDiscountAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub num_TextChanged(sender As Object, e As EventArgs) Handles txtOrderPoint.TextChanged, txtFi.TextChanged, txtFi1.TextChanged,
        txtFi2.TextChanged, txtFi3.TextChanged, txtFi4.TextChanged, txtFi5.TextChanged, txtMinFee.TextChanged, txtMaxFee.TextChanged, txtDiscountAmount.TextChanged
        FormatCur(sender, False, True)
    End Sub
End Class
