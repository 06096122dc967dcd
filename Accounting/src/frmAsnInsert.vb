Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Records a guarantee cheque or document received from (or given to) a person, and its return,
''' through stpAssurance. A given guarantee is stored with a negative amount, as frmAssurance reads
''' it. The caller sets Tag first: "Update" edits the row selected in frmAssurance.
''' </summary>
Public Class frmAsnInsert
    Dim ds As New DataSet

    Friend Sub MeIni()
        If Not CYear Then Exit Sub
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("ID")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        RefreshDataSource(cboOPName, ds.Tables("PName").Copy, "PName", "ID", True)
        ' Kinds and states already used are offered; any other text can be typed.
        If Not LoadData("select distinct AType from Assurance where AType<>'' order by AType", "AType", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboAType, ds.Tables("AType"), "AType", "AType", True)
        If Not LoadData("select distinct State from Assurance where State<>'' order by State", "State", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboState, ds.Tables("State"), "State", "State", True)
        cboAmaliat.SelectedIndex = 0
        mskIDate.SelectedDate = frmMain.lblNow.Text
        mskRDate.SelectedDate = frmMain.lblNow.Text
        mskOIDate.SelectedDate = frmMain.lblNow.Text

        If Me.Tag = "Update" Then
            Dim dt As New DataTable
            Using cmd As New SqlCommand("select * from Assurance where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", frmAssurance.dgv.SelectedRows(0).Cells("ID").Value)
                dt.Load(cmd.ExecuteReader)
            End Using
            If dt.Rows.Count < 1 Then
                MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
            Dim r As DataRow = dt.Rows(0)
            txtID.Text = r("ID").ToString
            If Val(r("Amount").ToString) < 0 Then cboAmaliat.SelectedIndex = 1
            txtAmount.Text = Math.Abs(Val(r("Amount").ToString))
            mskIDate.SelectedDate = r("IDate").ToString
            If Not String.IsNullOrWhiteSpace(r("RDate").ToString) Then mskRDate.SelectedDate = r("RDate").ToString
            SetPerson(cboPName, r("PID"), r("PName"))
            cboAType.Text = r("AType").ToString
            txtSerialNo.Text = r("SerialNo").ToString
            txtBName.Text = r("BName").ToString
            txtAccountNo.Text = r("AccountNo").ToString
            txtAccountOwner.Text = r("AccountOwner").ToString
            txtBabat.Text = r("Babat").ToString
            cboState.Text = r("State").ToString
            txtDescription.Text = r("Description").ToString
            If Not String.IsNullOrWhiteSpace(r("OIDate").ToString) Then
                chkReturn.Checked = True
                mskOIDate.SelectedDate = r("OIDate").ToString
                SetPerson(cboOPName, r("OPID"), r("OPName"))
            End If
            Me.Text = "اصلاح چک/سند ضمانتی"
        Else
            Me.Text = "چک/سند ضمانتی جدید"
        End If
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Selects a listed person by ID, or shows the typed name kept with the row.
    ''' </summary>
    Private Sub SetPerson(ByVal cbo As ComboBox, ByVal PID As Object, ByVal PName As Object)
        If Not IsDBNull(PID) AndAlso Val(PID.ToString) > 0 AndAlso ds.Tables("PName").Rows.Find(PID) IsNot Nothing Then
            cbo.SelectedValue = PID
        Else
            cbo.Text = PName.ToString
        End If
    End Sub

    Private Sub frmAsnInsert_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposing here makes My.Forms build a new instance the next time the form is used.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If Not CheckDate(mskRDate) Then Exit Sub
        If chkReturn.Checked AndAlso Not CheckDate(mskOIDate) Then Exit Sub
        If cboPName.SelectedValue Is Nothing AndAlso cboPName.Text.Trim = "" Then
            MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboPName.Focus()
            Exit Sub
        End If
        If cboAType.Text.Trim = "" Then
            MsgBox("نوع ضمانت وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboAType.Focus()
            Exit Sub
        End If
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        If Amount <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtAmount.Focus()
            Exit Sub
        End If
        ' A guarantee given to the person is stored negative.
        If cboAmaliat.SelectedIndex = 1 Then Amount *= -1
        ' A listed person is kept by ID and a typed name as text, for the holder and for the
        ' person it was returned to.
        Dim PID As Long = 0, PName As String = String.Empty
        If cboPName.SelectedValue IsNot Nothing Then PID = cboPName.SelectedValue Else PName = cboPName.Text.Trim
        Dim OIDate As String = String.Empty, OPID As Long = 0, OPName As String = String.Empty
        If chkReturn.Checked Then
            OIDate = mskOIDate.SelectedDate
            If cboOPName.SelectedValue IsNot Nothing Then OPID = cboOPName.SelectedValue Else OPName = cboOPName.Text.Trim
        End If
        Dim Action As Enums.TriAction = IIf(Me.Tag = "Update", Enums.TriAction.Update, Enums.TriAction.Insert)
        Dim res As Long = stpAssurance(cnnAccounting, Action, mskIDate.SelectedDate, PID, PName, cboAType.Text.Trim, txtSerialNo.Text.Trim, Amount,
                                       txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountOwner.Text.Trim, mskRDate.SelectedDate, txtBabat.Text.Trim,
                                       txtDescription.Text.Trim, cboState.Text.Trim, OIDate, OPID, OPName, Val(txtID.Text), True)
        If res < 1 Then Exit Sub
        txtID.Text = res
        If Action = Enums.TriAction.Update Then
            InsertToLog("ویرایش ضمانت نامه شماره " & res.ToString, 16)
        Else
            InsertToLog("ثبت ضمانت نامه شماره " & res.ToString, 16)
        End If

        If frmAssurance.Created Then
            ' Values follow the list's columns; the list shows the amount unsigned beside its kind.
            Dim vals As Object() = {0, cboAmaliat.Text, mskIDate.SelectedDate, PID, cboPName.Text.Trim, cboAType.Text.Trim, txtSerialNo.Text.Trim, Math.Abs(Amount),
                                    txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountOwner.Text.Trim, mskRDate.SelectedDate, txtBabat.Text.Trim,
                                    txtDescription.Text.Trim, cboState.Text.Trim, OIDate, OPID, If(chkReturn.Checked, cboOPName.Text.Trim, ""), res}
            If Action = Enums.TriAction.Update Then
                Dim i As Integer = frmAssurance.dgv.SelectedRows(0).Index
                vals(0) = i + 1
                frmAssurance.dgv.Rows.Insert(i + 1, vals)
                frmAssurance.dgv.Rows.RemoveAt(i)
            Else
                vals(0) = frmAssurance.dgv.RowCount + 1
                frmAssurance.dgv.Rows.Insert(frmAssurance.dgv.RowCount, vals)
            End If
        End If

        If Action = Enums.TriAction.Update Then
            Me.Close()
        Else
            ' After an insert the dialog stays open and is cleared for the next guarantee.
            For Each c As Control In Me.Controls
                If TypeOf c Is TextBoxBase Then c.Text = ""
            Next
            ' A bound list moved off a chosen row lands on its first row at the first -1 (Mono),
            ' so it is cleared twice, and a name typed next stays a typed name.
            cboPName.SelectedIndex = -1 : cboPName.SelectedIndex = -1 : cboPName.Text = ""
            cboAType.SelectedIndex = -1 : cboAType.Text = ""
            cboState.SelectedIndex = -1 : cboState.Text = ""
            chkReturn.Checked = False
            cboPName.Focus()
        End If
    End Sub

    Private Sub chkReturn_CheckedChanged(sender As Object, e As EventArgs) Handles chkReturn.CheckedChanged
        mskOIDate.Enabled = chkReturn.Checked
        cboOPName.Enabled = chkReturn.Checked
        If Not chkReturn.Checked Then
            cboOPName.SelectedIndex = -1 : cboOPName.SelectedIndex = -1
            cboOPName.Text = ""
        End If
    End Sub

    Private Sub frmAsnInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub ctl_GotFocus(sender As Object, e As EventArgs) Handles txtSerialNo.GotFocus, txtAmount.GotFocus, txtBName.GotFocus, txtAccountNo.GotFocus,
        txtAccountOwner.GotFocus, txtBabat.GotFocus, txtDescription.GotFocus, cboPName.Enter, cboAType.Enter, cboState.Enter, cboOPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboAmaliat.KeyPress, cboPName.KeyPress, cboAType.KeyPress, txtSerialNo.KeyPress,
        txtBName.KeyPress, txtAccountNo.KeyPress, txtAccountOwner.KeyPress, txtBabat.KeyPress, cboState.KeyPress, chkReturn.KeyPress, cboOPName.KeyPress,
        txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub msk_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown, mskRDate.KeyDown, mskOIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub cbo_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave, cboOPName.Leave
        sender.Text = sender.Text.Trim
        If String.IsNullOrWhiteSpace(sender.Text) Then sender.SelectedIndex = -1
    End Sub
End Class
