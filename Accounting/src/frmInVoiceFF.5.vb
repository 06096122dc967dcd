' Option Compare Text makes string comparisons in this file case-insensitive, so Me.Tag = "Update"
' also matches "update". The partial form sets its window title and keeps per-kind instance
' counters, where pnlTop.Tag holds one of -1, -2, -11 or -22, and pnlBottom.Tag and chkBnf choose
' among the variants. It also guards closing against unsaved rows and drives the person combo box.
' When the person is chosen, the code looks them up in ds.Tables("InFactP") to fill the fee,
' discount and running balance. txtSum_TextChanged then combines that balance with the invoice
' sum. Enter-key handlers move focus through pnlTop and fall back to cboGName.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class frmInVoiceFF
    Inherits Form

    ''' <summary>
    ''' Builds the title from pnlTop.Tag. For -1 and -2, pnlBottom.Tag = 1 together with chkBnf
    ''' picks one of two texts, and any other bottom tag picks a third. An unlisted tag leaves the
    ''' result Nothing.
    ''' </summary>
    Private Function MeText() As String
        Select Case pnlTop.Tag
            Case -1
                If pnlBottom.Tag = 1 Then
                    If chkBnf.Checked Then
                        MeText = "فاکتور خرید"
                    Else
                        MeText = "رسید انبار"
                    End If
                Else
                    MeText = "پیش فاکتور خريد"
                End If
            Case -11
                MeText = "فاکتور برگشت از فروش"
            Case -2
                If pnlBottom.Tag = 1 Then
                    If chkBnf.Checked Then
                        MeText = "فاکتور فروش"
                        ' This title lookup also shows chkPrice2, and nothing here hides it again.
                        chkPrice2.Visible = True
                    Else
                        MeText = "انتقال از انبار به انبار"
                    End If
                Else
                    MeText = "پیش فاکتور فروش"
                End If
            Case -22
                MeText = "فاکتور برگشت از خرید"
        End Select
    End Function

    ''' <summary>
    ''' Saves grid and form layout, then decrements the open counter for this kind. When the counter
    ''' reaches zero, it removes the kind's key from IVCollection. Kind -1 with bottom tag 1 uses
    ''' key "-1", while its other variant, or a grid tagged "convert", uses "-1P".
    ''' </summary>
    Private Sub frmInFact_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.GridSettings(dgv, True)
        IxneVio.FormSettings(Me, True, 0)

        Select Case pnlTop.Tag
            Case -1
                ' dgv.Tag must be set here, because ToString is called on it. "Convert" in any
                ' letter case sends the form to the P counter even when pnlBottom.Tag is 1.
                If pnlBottom.Tag = 1 AndAlso dgv.Tag.ToString.ToLower <> "convert" Then
                    IFCounter -= 1
                    If IFCounter = 0 Then IVCollection.Remove(pnlTop.Tag.ToString)
                Else
                    IFPCounter -= 1
                    If IFPCounter = 0 Then IVCollection.Remove(pnlTop.Tag.ToString & "P")
                End If
            Case -2
                If pnlBottom.Tag = 1 AndAlso dgv.Tag.ToString.ToLower <> "convert" Then
                    OFCounter -= 1
                    If OFCounter = 0 Then IVCollection.Remove(pnlTop.Tag.ToString)
                Else
                    OFPCounter -= 1
                    If OFPCounter = 0 Then IVCollection.Remove(pnlTop.Tag.ToString & "P")
                End If
            Case -11
                OFMCounter -= 1
                If OFMCounter = 0 Then IVCollection.Remove(pnlTop.Tag.ToString)
            Case -22
                IFMCounter -= 1
                If IFMCounter = 0 Then IVCollection.Remove(pnlTop.Tag.ToString)
        End Select

        ' The key includes the kind, for example Name & "-2", so each kind remembers its own
        ' chkSimilar state.
        Call SetRegistryValue(Me.Name & pnlTop.Tag, chkSimilar.Name, chkSimilar.Checked, Microsoft.Win32.RegistryValueKind.String)
        ' ds is disposed last, because the steps above no longer read it.
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Skips all checks when CYear is false or pnlTop is disabled. Answering No to a prompt cancels
    ''' the close before any deletion is attempted below.
    ''' </summary>
    Private Sub frmInFact_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Not CYear OrElse Not pnlTop.Enabled Then Return
        If Me.Tag = "Update" Then
            For Each row As DataGridViewRow In dgv.Rows
                ' An empty RState marks a row as saved. The first non-empty one prompts once: No
                ' cancels, and Yes ends the scan.
                If row.Cells("RState").Value <> "" Then
                    If MsgBox("فاكتور ثبت نشده است" & vbCrLf & vbCrLf & "آيا ادامه مي دهيد؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        Exit For
                    End If
                End If
            Next
        ElseIf Me.Tag = "Insert" Then
            If dgv.RowCount > 0 Then
                If MsgBox("فاكتور ثبت نشده است" & vbCrLf & vbCrLf & "آيا ادامه مي دهيد؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        ' In Insert mode, a positive txtSanadID is deleted through stpD on close. If stpD returns
        ' less than 1, the close is cancelled so the form stays open.
        If Me.Tag = "Insert" AndAlso Val(txtSanadID.Text) > 0 Then
            If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, CLng(Val(txtSanadID.Text)), False) < 1 Then e.Cancel = True
        End If
    End Sub

    Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        ' Numeric text is left for the Enter handler's code lookup.
        If IsNumeric(PNameTxt) Then Exit Sub
        ' Without a selection, the text typed before opening the list, captured in KeyUp, is
        ' restored.
        If cboPName.SelectedItem Is Nothing Then
            cboPName.SelectedIndex = -1
            cboPName.Text = CStr(PNameTxt)
        End If
    End Sub

    Private Sub cboPName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
        PNameTxt = cboPName.Text.Trim
    End Sub
#Region "SelTextOnFocus"
    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        sender.BackColor = Color.Empty
        Sel(sender)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        ' Discount and PersonDiscount are reset on every leave, so a stale person's discount never
        ' carries over.
        txtDiscount.Clear()

        PersonDiscount = False
        If cboPName.SelectedValue IsNot Nothing Then
            sender.BackColor = Color.Empty : lblPName.Tag = String.Empty
            ' Rows.Find needs a primary key on InFactP. FiCode is used directly as the fee index,
            ' so it must be within cboFee's item range.
            cboFee.SelectedIndex = CInt(ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("FiCode"))
            cboDType.SelectedIndex = 0
            txtDiscount.Text = Val(ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("DiscountPercent").ToString)
            ' PersonDiscount is true only for a positive percent. For example, "0" or "" gives Val
            ' = 0, so it stays False.
            If Val(txtDiscount.Text) > 0 Then PersonDiscount = True
            ' With an invalid date, the method stops here, so the title and txtBedBes keep their
            ' previous values.
            If Not CheckDate(mskIDate) Then Exit Sub
            Dim PID = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")

            Dim Tel As Object = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("STel").ToString

            Me.Text = MeText() : Me.Text += " " + Tel

            Dim sum As Object = Nothing
            Using cmd As New Data.SqlClient.SqlCommand
                ' Sums this person's credit amounts on documents dated up to the form's date. The
                ' date is sent as its string form.
                cmd.CommandText = "SELECT sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID"
                cmd.Parameters.AddWithValue("@IDate", Convert.ToString(mskIDate.SelectedDate))
                ' A Nothing ID is sent as DBNull.
                cmd.Parameters.AddWithValue("@PID", If(PID, DBNull.Value))
                cmd.Connection = IxneVio.cnnAccounting
                sum = cmd.ExecuteScalar()
            End Using
            ' SUM over no rows returns NULL, so 0 is shown instead. For example, 1234567.5 is
            ' formatted as "1,234,567.5".
            If IsNothing(sum) OrElse IsDBNull(sum) Then sum = 0
            txtBedBes.Text = Format(sum, "###,0.####")
        Else
            ' An unmatched name is kept in lblPName.Tag and marked red.
            sender.BackColor = Color.Red
            lblPName.Tag = cboPName.Text.Trim
            fiCodeValue = "0"
        End If
    End Sub
#End Region
    Private Sub cboPName_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' When the registry setting chkPageDown is on, typing never opens the list.
        If CBool(GetRegistryValue("Settings\IV", "chkPageDown", False)) Then cboPName.DroppedDown = False : Exit Sub
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    Private Sub cboPName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPName.KeyDown
        Dim PCode As Object, i As Integer
        ' Left arrow opens the person picker seeded with the current text. btnOK_Click runs its
        ' search before the dialog shows, and the Code of the first selected row is taken unless
        ' the dialog is cancelled.
        If e.KeyCode = Keys.Left Then
            Using frm As New frmPersons(True)
                frm.chkBedBes.Checked = False
                frm.cboPName.Text = Me.cboPName.Text
                frm.btnOK_Click(Nothing, Nothing)
                If frm.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                    cboPName.SelectedValue = frm.dgv.SelectedRows(0).Cells("Code").Value
                End If
            End Using
            cboPName.SelectAll()
        End If
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            Me.cboPName.Text = Me.cboPName.Text.Trim
            ' Numeric text with no selection is treated as a person code. It becomes a Long when
            ' it parses, so "0042" becomes 42.
            If Me.cboPName.SelectedValue Is Nothing AndAlso IsNumeric(Me.cboPName.Text) = True Then
                PCode = Me.cboPName.Text : If Long.TryParse(PCode, Nothing) Then PCode = CLng(PCode)
                If cboPName.DataSource IsNot ds.Tables("InFactP") Then RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
                cboPName.SelectedValue = PCode
                cboPName.SelectedValue = PCode
                ' When no person has that code, the code stays visible as text.
                If cboPName.SelectedValue Is Nothing Then Me.cboPName.Text = CStr(PCode)
            End If
            ' Looks for any later visible tab-stop control in pnlTop other than the sender and
            ' btnPInsert. The loop only tests whether one exists, and FocusNextControl picks the
            ' target.
            For i = 0 To pnlTop.Controls.Count - 1
                If pnlTop.Controls(i).Visible AndAlso pnlTop.Controls(i) IsNot sender AndAlso pnlTop.Controls(i) IsNot btnPInsert AndAlso pnlTop.Controls(i).TabStop _
                   AndAlso pnlTop.Controls(i).TabIndex > sender.TabIndex Then
                    Exit For
                End If
            Next
            ' If the loop ran to Count, nothing follows the sender, so focus jumps to cboGName.
            If i = pnlTop.Controls.Count Then cboGName.Focus() : Exit Sub
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "SelTextOnFocus"
    Private Sub mskDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        IxneVio.Sel(sender)
    End Sub
    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        IxneVio.Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        IxneVio.Sel(sender)
    End Sub
#End Region

    Private Sub mskDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskIDate.KeyPress
        Dim x As Integer
        If Asc(e.KeyChar) = Keys.Enter Then

            ' Same scan as the combo's Enter handler, but without the Visible check.
            For x = 0 To pnlTop.Controls.Count - 1
                If pnlTop.Controls(x) IsNot btnPInsert AndAlso pnlTop.Controls(x) IsNot sender AndAlso pnlTop.Controls(x).TabStop AndAlso pnlTop.Controls(x).TabIndex > sender.TabIndex Then
                    Exit For
                End If
            Next
            If x = pnlTop.Controls.Count Then cboGName.Focus() : Exit Sub
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        Dim x As Integer
        If Asc(e.KeyChar) = Keys.Enter Then
            For x = 0 To pnlTop.Controls.Count - 1
                If pnlTop.Controls(x) IsNot btnPInsert AndAlso pnlTop.Controls(x) IsNot sender AndAlso pnlTop.Controls(x).TabStop AndAlso pnlTop.Controls(x).TabIndex > sender.TabIndex Then
                    Exit For
                End If
            Next
            If x = pnlTop.Controls.Count Then cboGName.Focus() : Exit Sub
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub txtDescription_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescription.KeyDown
        ' While cboMtID can take focus, every key goes to FocusNextControl. Otherwise only Enter
        ' moves focus, and it moves to cboGName.
        If cboMtID.Enabled AndAlso cboMtID.TabStop Then
            FocusNextControl(sender.Parent, sender, e)
        Else
            If e.KeyCode = Keys.Enter Then cboGName.Focus()
        End If
    End Sub


    Private Sub txtTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        FormatCur(sender, False, False)
    End Sub


    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)

        ' Commas are stripped because Val stops at the first comma: Val("1,000") is 1. For -2 and
        ' -22, a balance of "1,000" and a sum of "250" give 1250. For -1 and -11, they give 750.
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then
            txtBedBesKol.Text = CStr(Val(txtBedBes.Text.Replace(",", "")) + Val(txtSum.Text.Replace(",", "")))
        ElseIf pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then
            txtBedBesKol.Text = CStr(Val(txtBedBes.Text.Replace(",", "")) - Val(txtSum.Text.Replace(",", "")))
        End If
        ' The pure sum is the sum minus the discount amount. For example, 250 minus 25 gives 225.
        txtPureSum.Text = CStr(Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", "")))
    End Sub
End Class
