' Runs one document form whose kind is held in pnlTop.Tag (-1, -2, -11 or -22) and whose
' final-or-draft state is held in pnlBottom.Tag. MeText builds the caption from these tags. The
' person combo's Leave handler adds the STel value and that person's Credit total up to the
' document date. On closing, the form asks before discarding unsaved rows and may delete a header
' created for an insert; once closed, it lowers the shared per-kind counters in IxneVio and saves
' settings. Option Compare Text makes the Tag string tests below case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports ZalleNix.Utility
Imports Microsoft.Win32
Imports CrystalDecisions.Shared
Imports Telerik.WinControls.UI
Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

#Region "Local"
    ''' <summary>
    ''' Returns the caption for the document kind. For -1 and -2, pnlBottom.Tag = 1 with chkBnf
    ''' picks between two final captions, and any other pnlBottom.Tag gives the draft caption. An
    ''' unlisted tag leaves the result as Nothing. Every call also runs setTabs, so reading the
    ''' caption reconfigures tabs as a side effect.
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
            Case -11 : MeText = "فاکتور برگشت از فروش"
            Case -2
                If pnlBottom.Tag = 1 Then
                    If chkBnf.Checked Then
                        MeText = "فاکتور فروش سریع"
                    Else
                        MeText = "انتقال از انبار به انبار"
                    End If
                Else
                    MeText = "پیش فاکتور فروش"
                End If
            Case -22 : MeText = "فاکتور برگشت از خرید"
        End Select
        setTabs()
    End Function

    ''' <summary>
    ''' Each open document kind has a counter in IxneVio. The last form of a kind to close
    ''' removes that kind's key from IVCollection.
    ''' </summary>
    Private Sub frmInFact_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Settings go back through IxneVio first, while dgv and the tags still hold this form's
        ' state.
        IxneVio.GridSettings(dgv, True)
        IxneVio.FormSettings(Me, True, 0)
        Select Case pnlTop.Tag
            Case -1
                ' A form whose dgv.Tag is "convert" counts as the draft kind even when
                ' pnlBottom.Tag is 1, so it lowers the P counter and removes the suffixed key; for
                ' example, kind -1 removes "-1P".
                If pnlBottom.Tag = 1 AndAlso dgv.Tag.ToString.ToLower <> "convert" Then
                    IxneVio.IFCounter -= 1
                    If IxneVio.IFCounter = 0 Then IxneVio.IVCollection.Remove(pnlTop.Tag.ToString)
                Else
                    IxneVio.IFPCounter -= 1
                    If IxneVio.IFPCounter = 0 Then IxneVio.IVCollection.Remove(pnlTop.Tag.ToString & "P")
                End If
            Case -2
                If pnlBottom.Tag = 1 AndAlso dgv.Tag.ToString.ToLower <> "convert" Then
                    IxneVio.OFCounter -= 1
                    If IxneVio.OFCounter = 0 Then IxneVio.IVCollection.Remove(pnlTop.Tag.ToString)
                Else
                    IxneVio.OFPCounter -= 1
                    If IxneVio.OFPCounter = 0 Then IxneVio.IVCollection.Remove(pnlTop.Tag.ToString & "P")
                End If
            ' Return kinds have a single counter and no draft variant.
            Case -11
                IxneVio.OFMCounter -= 1
                If IxneVio.OFMCounter = 0 Then IxneVio.IVCollection.Remove(pnlTop.Tag.ToString)
            Case -22
                IxneVio.IFMCounter -= 1
                If IxneVio.IFMCounter = 0 Then IxneVio.IVCollection.Remove(pnlTop.Tag.ToString)
        End Select
        ' chkSimilar is stored per kind under a key built from the form name followed by the tag,
        ' such as Me.Name & "-2".
        IxneVio.SetRegistryValue(Me.Name & pnlTop.Tag, chkSimilar.Name, chkSimilar.Checked, RegistryValueKind.String)
        ' ds is disposed last, so nothing after this point may read InFactP.
        ds.Dispose()
    End Sub

    Private Sub frmInFact_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Checks only apply when IxneVio.CYear is set and the header panel is still editable.
        If IxneVio.CYear AndAlso pnlTop.Enabled Then
            ' In update mode only a row with a non-empty RState counts as unsaved. The first such
            ' row raises a single prompt, and answering No cancels the close.
            If Me.Tag = "Update" Then
                For Each row As DataGridViewRow In dgv.Rows
                    If row.Cells("RState").Value <> "" Then
                        If MsgBox("فاكتور ثبت نشده است" & vbCrLf & vbCrLf & "آيا ادامه مي دهيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = vbNo Then
                            e.Cancel = True
                            Exit Sub
                        End If
                        Exit For
                    End If
                Next
            ElseIf Me.Tag = "Insert" Then
                ' In insert mode any row at all counts as unsaved.
                If dgv.RowCount > 0 Then
                    If MsgBox("فاكتور ثبت نشده است" & vbCrLf & vbCrLf & "آيا ادامه مي دهيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = vbNo Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
            ' When an insert is closed, a header whose ID is in txtSanadID is deleted through
            ' stpD, and a result below 1 cancels the close.
            If Me.Tag = "Insert" Then
                If Val(txtSanadID.Text) > 0 Then
                    If modTables.stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, CLng(Val(txtSanadID.Text)), False) < 1 Then e.Cancel = True
                End If
            End If
        End If
    End Sub
#End Region

#Region "Control"
    ''' <summary>
    ''' When the list closes with nothing picked, the text typed earlier (kept by KeyUp in PNameTxt)
    ''' is restored. Numeric text is left alone because Enter resolves it as a code.
    ''' </summary>
    Private Sub cboPName_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.DropDownClosed
        If IsNumeric(PNameTxt) Then Exit Sub
        If cboPName.SelectedItem Is Nothing Then
            cboPName.SelectedIndex = -1
            cboPName.Text = PNameTxt
        End If
    End Sub

    Private Sub cboPName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPName.KeyUp
        PNameTxt = cboPName.Text.Trim
    End Sub

    Private Sub cboPName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.Enter
        sender.BackColor = Color.Empty
        IxneVio.Sel(sender)
    End Sub

    ''' <summary>
    ''' Leaving the combo resets the discount. It then either loads the chosen person's details, or
    ''' turns the field red, keeps the typed name in lblPName.Tag and zeroes fiCodeValue.
    ''' </summary>
    Private Sub cboPName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.Leave
        txtDiscount.Clear()
        PersonDiscount = False
        If cboPName.SelectedValue IsNot Nothing Then
            sender.BackColor = Color.Empty
            lblPName.Tag = String.Empty
            ' Rows.Find looks up InFactP by its primary key. The person's FiCode becomes the fee
            ' list index, so it must be a valid index into cboFee.
            cboFee.SelectedIndex = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("FiCode")
            cboDType.SelectedIndex = 0
            txtDiscount.Text = Val(ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("DiscountPercent").ToString)
            If Val(txtDiscount.Text) > 0 Then PersonDiscount = True
            ' With an invalid date the caption and balance stay as they were, although fee and
            ' discount are already set.
            If Not modDate.CheckDate(mskIDate) Then Exit Sub

            Dim CI As Object = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")

            Dim STel As Object = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("STel").ToString
            Text = MeText()
            Text += " " + STel
            Dim KolValue As Object = Nothing
            Using cmd As New SqlCommand
                With cmd
                    ' Sums Amount over every Credit row of this person whose Sanad is dated on or
                    ' before the document date. The date is passed as a string.
                    .CommandText = "SELECT sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID"
                    .Parameters.AddWithValue("@IDate", Convert.ToString(mskIDate.SelectedDate))
                    .Parameters.AddWithValue("@PID", CI)
                    .Connection = IxneVio.cnnAccounting
                    KolValue = .ExecuteScalar
                End With
            End Using
            ' SUM over no rows yields NULL, so a person with no credits shows 0.
            If IsNothing(KolValue) OrElse IsDBNull(KolValue) Then KolValue = 0
            ' For example, 1234567.5 shows as 1,234,567.5 and 1000 shows as 1,000.
            txtBedBes.Text = Format(KolValue, "###,0.####")
        Else
            sender.BackColor = Color.Red
            lblPName.Tag = cboPName.Text.Trim
            fiCodeValue = 0
        End If
    End Sub

    Private Sub cboPName_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' With the chkPageDown setting on, the list stays closed; otherwise any typing key opens
        ' it.
        If IxneVio.GetRegistryValue("Settings\IV", "chkPageDown", False) Then
            cboPName.DroppedDown = False
        Else
            If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
        End If
    End Sub

    Private Sub cboPName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPName.KeyDown
        Dim i As Integer
        ' The Left arrow opens the person search, prefilled with the typed text and already run
        ' through btnOK_Click. Unless cancelled, the Code of its first selected row becomes the
        ' selection.
        If e.KeyCode = Keys.Left Then
            Using frm As New frmPersons(True)
                frm.chkBedBes.Checked = False
                frm.cboPName.Text = cboPName.Text
                frm.btnOK_Click(Nothing, Nothing)
                If frm.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    cboPName.SelectedValue = frm.dgv.SelectedRows(0).Cells("Code").Value
                End If
            End Using
            cboPName.SelectAll()
        End If
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        cboPName.Text = cboPName.Text.Trim
        ' An unmatched numeric entry is treated as a person code. It is converted to Long when it
        ' parses as one, and the full InFactP table is rebound first if the combo shows another
        ' source. If the code is still not found, the text stays as typed.
        If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text) Then
            Dim txt As Object = cboPName.Text : If Long.TryParse(txt, Nothing) Then txt = CLng(txt)
            If Not cboPName.DataSource Is ds.Tables("InFactP") Then
                IxneVio.RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
            End If
            cboPName.SelectedValue = txt
            cboPName.SelectedValue = txt : If cboPName.SelectedValue Is Nothing Then cboPName.Text = txt
        End If
        ' Searches pnlTop for a visible tab stop with a higher TabIndex, skipping btnPInsert. If
        ' none exists, the loop ends with i equal to the count and focus jumps to cboGName.
        For i = 0 To pnlTop.Controls.Count - 1
            If pnlTop.Controls(i).Visible AndAlso pnlTop.Controls(i) IsNot sender AndAlso pnlTop.Controls(i) IsNot btnPInsert Then
                If pnlTop.Controls(i).TabStop AndAlso pnlTop.Controls(i).TabIndex > sender.TabIndex Then Exit For
            End If
        Next
        If i = pnlTop.Controls.Count Then
            cboGName.Focus()
        Else
            IxneVio.FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub mskDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        IxneVio.Sel(sender)
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        IxneVio.Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        IxneVio.Sel(sender)
    End Sub

    Private Sub mskDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskIDate.KeyPress
        ' Only Enter (code 13) acts. The search below is the same as the combo's, except that
        ' invisible controls are not skipped.
        If Asc(e.KeyChar) <> 13 Then Exit Sub
        Dim i As Integer
        For i = 0 To Me.pnlTop.Controls.Count - 1
            If pnlTop.Controls(i) IsNot btnPInsert AndAlso pnlTop.Controls(i) IsNot sender AndAlso (pnlTop.Controls(i).TabStop AndAlso pnlTop.Controls(i).TabIndex > sender.TabIndex) Then Exit For
        Next
        If i = Me.pnlTop.Controls.Count Then
            cboGName.Focus()
        Else
            IxneVio.FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        If Asc(e.KeyChar) <> 13 Then Exit Sub
        Dim i As Integer
        For i = 0 To Me.pnlTop.Controls.Count - 1
            If pnlTop.Controls(i) IsNot btnPInsert AndAlso pnlTop.Controls(i) IsNot sender AndAlso (pnlTop.Controls(i).TabStop AndAlso pnlTop.Controls(i).TabIndex > sender.TabIndex) Then Exit For
        Next
        If i = Me.pnlTop.Controls.Count Then
            cboGName.Focus()
        Else
            IxneVio.FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown
        ' When cboMtID can take focus, the key goes to FocusNextControl; otherwise only Enter
        ' acts, jumping to cboGName.
        If cboMtID.Enabled AndAlso cboMtID.TabStop Then
            IxneVio.FocusNextControl(sender.Parent, sender, e)
        Else
            If e.KeyCode = Keys.Enter Then cboGName.Focus()
        End If
    End Sub
#End Region
    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        ' Uses the same FormatCur call as txtSum, with both flags off.
        IxneVio.FormatCur(sender, False, False)
    End Sub

#Region "Value"
    Private Sub txtSum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        IxneVio.FormatCur(sender, False, False)
        ' For -2 and -22 the sum is added to the balance, and for -1 and -11 it is subtracted. For
        ' example, a balance of 5,000 and a sum of 1,200 give 6200 or 3800. Commas are stripped
        ' first because Val stops at the first comma.
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then
            txtBedBesKol.Text = Val(txtBedBes.Text.Replace(",", "")) + Val(txtSum.Text.Replace(",", ""))
        ElseIf pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then
            txtBedBesKol.Text = Val(txtBedBes.Text.Replace(",", "")) - Val(txtSum.Text.Replace(",", ""))
        End If
        ' txtPureSum is the sum less txtDiscountAmount; for example, 1,200 minus 200 gives 1000.
        txtPureSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
    End Sub
#End Region

End Class
