' Handles what happens after a card-terminal payment, sends an optional invoice SMS, keeps the
' invoice grid's totals, moves focus with the keyboard and formats quantities and prices in two
' units. ResponseReady shows the raw reply and has ParseJson fill the shared fields errorPos,
' resultPos and ReasonCode. On success it sets PosSerialNo only for the length of the
' btnPayment_Click call. Adding a row adds that row to the running totals in the text boxes, while
' removing a row renumbers the visible rows and sums them again from the start. WTedadCalc and
' WFiCalc turn a base-unit quantity or price into text that also shows the larger unit.
Imports System.Data.SqlClient

Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    Private Sub ParseJson(ByVal values As Dictionary(Of String, String))
        ' Keys are matched case-sensitively. A key missing from this response leaves the field's
        ' value from the previous response in place.
        For Each dt As KeyValuePair(Of String, String) In values
            If dt.Key.Equals("AccountNo") Then
            ElseIf dt.Key.Equals("PAN") AndAlso dt.Value.Length > 0 Then
            ElseIf dt.Key.Equals("SerialTransaction") Then
                resultPos = dt.Value
            ElseIf dt.Key.Equals("TraceNumber") Then
            ElseIf dt.Key.Equals("TerminalNo") Then
            ElseIf dt.Key.Equals("TransactionDate") Then
            ElseIf dt.Key.Equals("TransactionTime") Then
            ElseIf dt.Key.Equals("ReasonCode") Then
                ReasonCode = dt.Value
            End If

            ' ReturnCode is tested on its own, apart from the ElseIf chain above. Its value is
            ' what ResponseReady checks against "100".
            If dt.Key.Equals("ReturnCode") Then
                errorPos = dt.Value
                If Equals(dt.Value, "100") Then
                Else
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The card terminal's answer to RequestPayment, a JSON object of strings. ReturnCode "100"
    ''' means paid: btnPayment_Click then saves the invoice with the terminal's serial. Any other
    ''' answer leaves the invoice unsaved and unsettled.
    ''' </summary>
    Private Sub ResponseReady(ByVal response As String)
        txt_raw_resp.Text = response
        ' The reply must be a flat JSON object whose values deserialize as strings.
        ParseJson(Newtonsoft.Json.JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(response))
        If errorPos = "100" Then
            ' The serial is used once, whether or not the save then goes through.
            PosSerialNo = resultPos & ""
            ' The handler is passed btnBHIn as sender, so it runs as if that button had been
            ' clicked.
            btnPayment_Click(btnBHIn, EventArgs.Empty)
            PosSerialNo = Nothing
        Else
            ' The message box is critical and right-to-left, and shows the terminal's ReasonCode
            ' on its second line.
            MsgBox("پرداخت با کارتخوان انجام نشد" & vbCrLf & ReasonCode, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        End If
    End Sub

    Private Sub SendSms(pName As String, PID As Integer, dateS As String, invoiceId As String, amount As String)
        ' The 15th character of strV switches this feature on or off, and VB converts it to
        ' Boolean numerically. A strV shorter than 15 characters is padded with "0", which reads
        ' as off.
        If strV.PadRight(20, "0").Substring(14, 1) Then
            Dim cmd As New SqlCommand
            ' ExecuteScalar gives the first column of the first active row. With no active
            ' template it returns Nothing and no SMS is built.
            cmd = New SqlCommand("select Text from InvoiceSms where Active=1", cnnAccounting)
            Dim smsText = cmd.ExecuteScalar
            If Not IsNothing(smsText) Then
                cmd = New SqlCommand("select MTel from Persons where ID=" & Val(PID).ToString, cnnAccounting)
                Dim mobile = cmd.ExecuteScalar
                If Not IsNothing(mobile) Then
                    Dim sms As New DataTable
                    sms.Columns.Add("No", GetType(String))
                    sms.Columns.Add("Comment", GetType(String))
                    cmd = New SqlCommand("select Caption from Persons where ID=" & Val(PID).ToString, cnnAccounting)
                    Dim Caption = cmd.ExecuteScalar
                    If IsNothing(Caption) Then Caption = ""
                    ' A DBNull or blank mobile number gives an empty string here. No row is then
                    ' added, and the check below leaves the method.
                    If Not String.IsNullOrWhiteSpace(mobile.ToString) Then
                        ' The message puts the person's caption, pName, the form's own title, the
                        ' invoice number, the date, the amount and the stored template text into
                        ' one row.
                        sms.Rows.Add(mobile.ToString, " با سلام " & Caption.ToString & " " & pName & vbCrLf & Text & " شما به شماره  " & invoiceId & " در تاریخ " & dateS & vbCrLf & "و به مبلغ " & amount & " " & smsText.ToString)
                    End If
                    If sms.Rows.Count < 1 Then Exit Sub
                    ' The Using block disposes of the dialog once its modal ShowDialog call
                    ' returns.
                    Using frm As New frmSydevioSms(sms, 4)
                        frm.ShowDialog()
                    End Using
                End If
            End If
        End If
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' RowIndex -1 is the header row, so a double-click there does not open the row editor.
        If e.RowIndex < 0 Then Exit Sub
        mnuUpdateRow.PerformClick()
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Commas are removed first because Val stops at the first non-numeric character, so
        ' Val("1,250") is 1. For example, a total of "1,250" plus an Amount of "300" gives 1550.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
        ' Quantity is added as an absolute value, so rows with a negative quantity still raise the
        ' item count.
        txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Math.Abs(Val(dgv.Rows(e.RowIndex).Cells("Quantity").Value.ToString.Replace(",", "")))
        txtWDiscount.Text = Val(txtWDiscount.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Discount").Value.ToString.Replace(",", ""))
        txtWTax.Text = Val(txtWTax.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Tax").Value.ToString.Replace(",", ""))
        SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub dgv_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgv.RowsRemoved
        Radif(dgv, False)
        Dim r As Integer = 0
        txtSum.Clear()
        txtPureSum.Clear()
        txtTotal.Clear()
        txtWDiscount.Clear()
        txtWTax.Clear()
        ' Only visible rows are numbered and summed. With none left, every total stays cleared.
        For Each row As DataGridViewRow In dgv.Rows
            If row.Visible Then
                r += 1
                row.Cells("RadifNo").Value = r
                txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(row.Cells("Amount").Value.ToString.Replace(",", ""))
                ' This is worked out again on each pass, so it ends as the full sum less
                ' txtDiscountAmount.
                txtPureSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
                txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Math.Abs(Val(row.Cells("Quantity").Value.ToString.Replace(",", "")))
                txtWDiscount.Text = Val(txtWDiscount.Text.Replace(",", "")) + Val(row.Cells("Discount").Value.ToString.Replace(",", ""))
                txtWTax.Text = Val(txtWTax.Text.Replace(",", "")) + Val(row.Cells("Tax").Value.ToString.Replace(",", ""))
            End If
        Next
    End Sub

    Private Sub pnlBottom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBottom.Paint
        ' Draws a black separator 6 pixels below txtSum.
        e.Graphics.DrawLine(Pens.Black, 0, txtSum.Bottom + 6, Me.Right, txtSum.Bottom + 6)
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        FormatCur(sender, True, True)
    End Sub

    Private Sub txtSerialNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNo.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtSerialNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNo.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboCName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCName.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPrint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkPrint.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' One handler serves both the combo box and the percentage spinner.
    ''' </summary>
    Private Sub cboMtID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMtID.KeyDown, nudMtPercent.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboMtID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cboMtID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMtID.SelectedIndexChanged
        ' Nothing is looked up until binding has set ValueMember and an item is selected.
        If String.IsNullOrWhiteSpace(cboMtID.ValueMember) Then Exit Sub
        If IsNothing(cboMtID.SelectedValue) Then Exit Sub
        ' Rows.Find needs a primary key on the MtID table, keyed by the combo box's value.
        nudMtPercent.Value = ds.Tables("MtID").Rows.Find(cboMtID.SelectedValue)("MtPercent")
        nudMtPercent.Tag = nudMtPercent.Value
    End Sub

    Private Sub chkPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrint.CheckedChanged
        ' The choice between all rows and selected rows is shown and enabled only while printing
        ' is checked.
        rdbAllRows.Enabled = sender.Checked
        rdbSelectedRows.Enabled = sender.Checked
        rdbAllRows.Visible = sender.Checked
        rdbSelectedRows.Visible = sender.Checked
    End Sub

    Function WTedadCalc(Tedad As Single, Ratio As Single, RUnit As String, WUnit As String) As String
        Dim RU As String = ""
        ' The suffix attached to RUnit depends on its last letter. It is used only after Ratio in
        ' the pack part of the text.
        If RUnit.EndsWith("ا") Then
            RU = RUnit & "یی"
        ElseIf RUnit.EndsWith("ه") Then
            RU = RUnit & " ای"
        Else
            RU = RUnit & "ی"
        End If

        Dim res As Object = String.Empty
        ' A ratio of 0 is treated as 1, so the divisions below never divide by zero.
        If Ratio = 0 Then Ratio = 1
        ' The plain base-unit text is used for a ratio of 1, a zero quantity or less than one
        ' pack. For example, Tedad 5 with Ratio 12 gives "5 RUnit".
        If Ratio = 1 OrElse Math.Abs(Tedad) / Ratio < 1 OrElse Tedad = 0 Then
            res = (CStr(Tedad) & " " & RUnit).Trim
        ElseIf CDec(Tedad) Mod CDec(Ratio) = 0 Then
            res = Format(Math.Floor(CDec(Tedad) / CDec(Ratio)), "###,0.####") & " " & WUnit & " " & Ratio & RU
        Else
            ' Rounding toward zero keeps the sign of the pack count and the remainder the same,
            ' because VB Mod keeps the dividend's sign. For example, 30 with Ratio 12 gives 2
            ' packs and 6, and -30 gives -2 packs and -6.
            If Tedad < 0 Then
                res = Format(Math.Ceiling(Tedad / Ratio), "###,0.####")
            Else
                res = Format(Math.Floor(Tedad / Ratio), "###,0.####")
            End If
            res = res & " " & WUnit & " " & Ratio & RU & " و " & Format(CDec(Tedad) Mod CDec(Ratio), "###,0.####") & " " & RUnit
        End If
        Return res
    End Function

    Function WFiCalc(Tedad As Single, Ratio As Double, RUnit As String, WUnit As String, Fi As Double) As String
        Dim res As String = String.Empty
        If Ratio = 0 Then Ratio = 1
        If Ratio = 1 Then
            res = Format(Fi, "###,0.####")
        Else
            ' The larger unit's price is Fi times Ratio, rounded to a whole number with .NET's
            ' default even rounding. For example, Fi 1500 with Ratio 12 gives "1,500
            ' (WUnit:18,000)".
            res = Format(Fi, "###,0.####") & " (" & WUnit & ":" & Format(Math.Round(Fi * CSng(Ratio)), "###,0.####") & ")"
        End If
        Return res
    End Function
End Class
