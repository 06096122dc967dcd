' Part of the invoice form: it handles the card terminal's reply, sends an optional SMS about a
' saved invoice, keeps the footer totals in step with the item grid, moves focus between input
' controls and formats quantities and prices across two units. ResponseReady hands the reply to
' ParseJson, which fills the shared fields resultPos, errorPos and ReasonCode, then reads them to
' decide whether to run the payment handler. New grid rows add to the totals one at a time, while
' a removal rebuilds every total from the visible rows. WTedadCalc and WFiCalc are standalone
' formatters that depend only on their arguments.
Imports System.Data.SqlClient


Imports MessagingToolkit.Barcode
Imports System.Drawing.Printing
Imports Telerik.WinControls
Imports Telerik.WinControls.UI


Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only SerialTransaction, ReasonCode and ReturnCode set anything. The other listed keys match
    ''' but do nothing. Keys missing from a reply leave these fields with whatever values they held
    ''' before.
    ''' </summary>
    Private Sub ParseJson(ByVal values As Dictionary(Of String, String))
        For Each pair In values
            Select Case pair.Key
                Case "AccountNo"
                Case "PAN"
                    If (pair.Value.Length > 0) Then
                    End If
                Case "SerialTransaction"
                    resultPos = pair.Value
                Case "TraceNumber", "TerminalNo", "TransactionDate", "TransactionTime"

                Case "ReasonCode"
                    ReasonCode = pair.Value
            End Select

            If pair.Key = "ReturnCode" Then
                errorPos = pair.Value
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
        ' Json.NET fills a Dictionary(Of String, String), so numeric JSON values arrive as text
        ' and the compare with "100" below is a string compare.
        ParseJson(Newtonsoft.Json.JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(response))
        If errorPos = "100" Then
            ' The serial is used once, whether or not the save then goes through.
            PosSerialNo = resultPos & ""
            btnPayment_Click(btnBHIn, EventArgs.Empty)
            PosSerialNo = Nothing
        Else
            ' The terminal's ReasonCode appears on the message's second line.
            MsgBox("پرداخت با کارتخوان انجام نشد" & vbCrLf & ReasonCode, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        End If
    End Sub


#Region "SMS"
    Private Sub SendSms(ByVal pName As String, ByVal PID As Integer, ByVal dateS As String, ByVal invoiceId As String, ByVal amount As String)
        ' Padding to 20 characters with "0" means a short strV yields "0" at index 14, which
        ' converts to False. For example, a 10-character strV sends no SMS.
        If strV.PadRight(20, "0").Substring(14, 1) Then
            Dim cmd As New SqlClient.SqlCommand
            ' ExecuteScalar returns the first column of the first active row, or Nothing when no
            ' template is active, which stops the SMS.
            cmd = New SqlClient.SqlCommand("select Text from InvoiceSms where Active=1", cnnAccounting)
            Dim Text, MTel, Caption
            Text = cmd.ExecuteScalar()

            If Not IsNothing(Text) Then
                cmd = New SqlClient.SqlCommand("select MTel from Persons where ID=" & Val(PID).ToString, cnnAccounting)
                MTel = cmd.ExecuteScalar()
                If Not IsNothing(MTel) Then
                    Dim dtSms As New DataTable
                    dtSms.Columns.Add("No", GetType(String))
                    dtSms.Columns.Add("Comment", GetType(String))

                    cmd = New SqlClient.SqlCommand("select Caption from Persons where ID=" & Val(PID).ToString, cnnAccounting)
                    Caption = cmd.ExecuteScalar()

                    If IsNothing(Caption) Then
                        Caption = ""
                    End If
                    If Not String.IsNullOrWhiteSpace(MTel.ToString) Then
                        ' The message is built from the greeting, the person's Caption, pName,
                        ' this form's title, the invoice number, the date, the amount, and finally
                        ' the template text.
                        dtSms.Rows.Add({MTel.ToString, " " & "با سلام " & Caption.ToString & " " & pName & vbCrLf & Me.Text & " شما" & " به شماره  " & invoiceId & " در تاریخ " & dateS & vbCrLf & "و به مبلغ " & amount & " " & Text.ToString})
                    End If
                    ' A blank mobile number leaves the table empty, so no dialog opens.
                    If dtSms.Rows.Count < 1 Then
                        Exit Sub
                    End If


                    ' The Using block disposes the SMS dialog once its modal ShowDialog returns.
                    Using Sms As New frmSydevioSms(dtSms, 4)
                        Sms.ShowDialog()
                    End Using
                End If
            End If
        End If
    End Sub

#End Region

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        mnuUpdateRow.PerformClick()
    End Sub


    Private Sub dgv_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Totals are kept as plain numbers, with commas stripped before Val. For example, "1,200"
        ' plus an Amount of "300" gives 1500. Only the row at e.RowIndex is added.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
        If chkPrice2.Checked Then setPrice2()
        ' Quantity is added as an absolute value, so a row with -3 still adds 3 to the count
        ' total.
        txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Math.Abs(Val(dgv.Rows(e.RowIndex).Cells("Quantity").Value.ToString.Replace(",", "")))
        txtWDiscount.Text = Val(txtWDiscount.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Discount").Value.ToString.Replace(",", ""))
        txtWTax.Text = Val(txtWTax.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Tax").Value.ToString.Replace(",", ""))
        SelRow(dgv, e.RowIndex)
    End Sub

    ''' <summary>
    ''' Rather than subtracting the removed row, every total is rebuilt from the visible rows that
    ''' remain.
    ''' </summary>
    Private Sub dgv_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgv.RowsRemoved
        Radif(dgv, False)
        Dim rowNumber As Integer = 0
        txtSum.Clear()
        txtPureSum.Clear()
        txtTotal.Clear()

        txtWDiscount.Clear()
        txtWTax.Clear()
        For Each row As DataGridViewRow In dgv.Rows
            If row.Visible Then
                rowNumber += 1
                ' Hidden rows get no number, so visible rows stay numbered 1, 2, 3 with no gaps.
                row.Cells("RadifNo").Value = rowNumber
                txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(row.Cells("Amount").Value.ToString.Replace(",", ""))
                If chkPrice2.Checked Then setPrice2()
                ' This is recomputed on each visible row, so the last pass leaves the final net
                ' figure. With no visible rows it stays cleared.
                txtPureSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
                txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Math.Abs(Val(row.Cells("Quantity").Value.ToString.Replace(",", "")))

                txtWDiscount.Text = Val(txtWDiscount.Text.Replace(",", "")) + Val(row.Cells("Discount").Value.ToString.Replace(",", ""))
                txtWTax.Text = Val(txtWTax.Text.Replace(",", "")) + Val(row.Cells("Tax").Value.ToString.Replace(",", ""))
            End If
        Next
    End Sub
    Private Sub pnlBottom_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBottom.Paint
        ' The line is drawn 6 pixels below txtSum and runs to the form's right edge, which covers
        ' the whole panel width.
        e.Graphics.DrawLine(Pens.Black, 0, txtSum.Bottom + 6, Me.Right, txtSum.Bottom + 6)
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        FormatCur(sender, True, True)
    End Sub
    Private Sub txtSerialNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNo.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtSerialNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNo.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboCName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCName.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPrint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkPrint.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

#Region "Marketer"
    ''' <summary>
    ''' This one handler serves both the marketer combo and the percent box.
    ''' </summary>
    Private Sub cboMtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMtID.KeyDown, nudMtPercent.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboMtID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cboMtID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMtID.SelectedIndexChanged
        ' Both guards skip the lookup while the combo is still being bound or has no selection.
        If String.IsNullOrWhiteSpace(cboMtID.ValueMember) Then
            Exit Sub
        End If
        If IsNothing(cboMtID.SelectedValue) Then
            Exit Sub
        End If
        ' Rows.Find looks up the selected marketer by the MtID table's primary key.
        nudMtPercent.Value = ds.Tables("MtID").Rows.Find(cboMtID.SelectedValue)("MtPercent")
        ' Tag keeps the percent that was loaded from the table, apart from any later edit of the
        ' value.
        nudMtPercent.Tag = nudMtPercent.Value
    End Sub
#End Region


    Private Sub chkPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrint.CheckedChanged
        ' The all-rows and selected-rows choices are shown and enabled only while printing is
        ' ticked.
        rdbAllRows.Enabled = sender.Checked
        rdbSelectedRows.Enabled = sender.Checked
        rdbAllRows.Visible = sender.Checked

        rdbSelectedRows.Visible = sender.Checked
    End Sub

    Public Function WTedadCalc(ByVal Tedad As Single, ByVal Ratio As Single, ByVal RUnit As String, ByVal WUnit As String) As String
        Dim unitSuffix As String = ""
        ' The suffix depends on RUnit's last letter: "یی" after "ا", " ای" after "ه", otherwise
        ' "ی".
        If RUnit.EndsWith("ا") Then
            unitSuffix = RUnit & "یی"
        ElseIf RUnit.EndsWith("ه") Then
            unitSuffix = RUnit & " ای"
        Else
            unitSuffix = RUnit & "ی"
        End If
        Dim result As Object = String.Empty
        ' A Ratio of 0 is treated as 1, which avoids dividing by zero.
        If Ratio = 0 Then Ratio = 1
        ' Plain "Tedad RUnit" is used when there is no conversion, when the amount is under one
        ' WUnit, or when it is zero.
        If Ratio = 1 OrElse Math.Abs(Tedad) / Ratio < 1 OrElse Tedad = 0 Then
            result = (CStr(Tedad) & " " & RUnit).Trim()
        Else
            ' Decimal Mod tests exact division without Single rounding. For example, Tedad 24 with
            ' Ratio 12 gives "2 WUnit 12" plus the suffix.
            If CDec(Tedad) Mod CDec(Ratio) = 0 Then
                result = Format(Math.Floor(CDec(Tedad) / CDec(Ratio)), "###,0.####") & " " & WUnit & " " & CStr(Ratio) & unitSuffix
            Else
                ' Ceiling for negatives rounds toward zero. For example, -25 with Ratio 12 gives
                ' -2 whole units and a remainder of -1.
                If Tedad < 0 Then
                    result = Format(Math.Ceiling(Tedad / Ratio), "###,0.####")
                Else
                    result = Format(Math.Floor(Tedad / Ratio), "###,0.####")
                End If
                ' For example, Tedad 25 with Ratio 12 gives "2 WUnit 12" plus the suffix, then " و
                ' 1 RUnit".
                result = result & " " & WUnit & " " & Ratio & unitSuffix & " و " & Format(CDec(Tedad) Mod CDec(Ratio), "###,0.####") & " " & RUnit
            End If
        End If
        Return CStr(result)
    End Function

    ''' <summary>
    ''' The result depends only on Fi, Ratio and WUnit.
    ''' </summary>
    Public Function WFiCalc(ByVal Tedad As Single, ByVal Ratio As Double, ByVal RUnit As String, ByVal WUnit As String, ByVal Fi As Double) As String
        Dim result As String = String.Empty
        If Ratio = 0 Then Ratio = 1
        If Ratio = 1 Then
            result = Format(Fi, "###,0.####")
        Else
            ' The price per WUnit is Fi times Ratio, rounded to a whole number. For example, Fi
            ' 1500 with Ratio 12 gives "1,500 (WUnit:18,000)".
            result = Format(Fi, "###,0.####") & " (" & WUnit & ":" & Format(Math.Round(Fi * CSng(Ratio)), "###,0.####") & ")"
        End If
        Return result
    End Function
End Class
