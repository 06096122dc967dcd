''' <summary>
''' Lets the user build a list of cheque due dates (Persian calendar) and amounts, then computes one
''' equivalent cheque. Each row's amount is weighted by its days from the issue date, and the
''' weighted mean number of days is added to the issue date. The result is the grid's total amount
''' with that single date. If the cheque list form is open with a row selected, the calculation is
''' logged against that cheque's serial number.
''' </summary>
Public Class frmRasGiri

    Public Sub New()
        InitializeComponent()
        mskRDate.SelectedDate = frmMain.lblNow.Text
        dtpIDate.Value = DateTime.Now
    End Sub
    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, True)
    End Sub
    Private Sub btnAdd_Enter(sender As Object, e As EventArgs) Handles btnAdd.Enter
        ' Rows are added when the button gains focus, so keyboard navigation onto it adds a row.
        If CheckDate(mskRDate) = False Then Exit Sub
        ' Separators are stripped before Val, so an empty or non-numeric amount counts as zero.
        If Val(txtAmount.Text.Replace(",", String.Empty)) = 0 Then
            MsgBox("مبلغ وارد نشده است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtAmount.Focus()
        Else
            dgv.Rows.Add(mskRDate.SelectedDate, txtAmount.Text)
            mskRDate.Focus()
        End If
    End Sub

    Private Sub mskRDate_Enter(sender As Object, e As EventArgs) Handles mskRDate.Enter, txtAmount.Enter
        Sel(sender)
    End Sub

    Private Sub mskRDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskRDate.KeyDown, txtAmount.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim x As Object = 0.0, y As Object = 0.0, z As Object
        Dim persianCalendar As New Globalization.PersianCalendar
        ' An empty grid leaves nothing to average and would divide by a zero total.
        If dgv.Rows.Count = 0 Then Exit Sub
        For Each row As DataGridViewRow In dgv.Rows
            y += row.Cells("Amount").Value.ToString.Replace(",", "")
            Dim currentDate As Date = New Date(dtpIDate.Value.Year, dtpIDate.Value.Month, dtpIDate.Value.Day, persianCalendar)
            ' The date text is read as fixed positions of a "yyyy/mm/dd" string.
            Dim futureDate As Date = New Date(row.Cells("RDate").Value.ToString.Substring(0, 4),
                                      row.Cells("RDate").Value.ToString.Substring(5, 2),
                                      row.Cells("RDate").Value.ToString.Substring(8, 2),
                                      persianCalendar)
            ' With 100 due in 10 days and 300 in 30, x = 10000 and y = 400.
            x = x + (row.Cells("Amount").Value.ToString.Replace(",", "") * DateDiff(DateInterval.Day, currentDate, futureDate))
        Next
        ' Mean days in the example is 10000 / 400 = 25.
        z = x / y
        MsgBox("چک به مبلغ" + vbNewLine + Format(y, "###,0.####") + vbNewLine + "و تاریخ" + vbNewLine + dtpIDate.Value.AddDays(CInt(z)).ToString, MsgBoxStyle.MsgBoxRight,
               "حسابداری فارس")
        ' Opened from a voucher (frmDocInsert) there is no cheque list, and so no cheque to log.
        Dim rc As frmRCheque = TryCast(Application.OpenForms("frmRCheque"), frmRCheque)
        If rc IsNot Nothing AndAlso rc.dgv.SelectedRows.Count > 0 Then InsertToLog("راس گیری چک شماره " + rc.dgv.SelectedRows(0).Cells("SerialNo").Value, CommonLogType.ChequeEdit)
    End Sub
End Class
