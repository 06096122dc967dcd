Option Compare Text

Public Class frmActivation
    Friend Function MeIni(ByVal SerialNo As String, Optional ByVal bol As Boolean = False) As DialogResult
        ' Val drops the dashes and any spaces, so AC can read the grouped label back into the same
        ' number.
        lblSerialNo.Text = Format(Val(SerialNo.Replace("-", "")), "## ## ## ## ## ##")
        mskDate.SelectedDate = ZalleNix.Utility.PersianDate.NowDate
        Randomize()
        ' The title becomes a random value from 4 up to but not including 5, and AC multiplies by
        ' it.
        Me.Text = Rnd() + 4
        If bol Then
            btnEnter.Visible = True
        Else
            Me.Label8.Text = "اعتبار نرم افزار شما به پايان رسيده است"
            IxneVio.Center(Me.Label8, Me)
        End If
        Me.btnOK.Tag = bol
        ' Using disposes the form once ShowDialog returns.
        Using Me
            Return Me.ShowDialog()
        End Using
    End Function

    Friend Function AC() As String
        ' Reads SelectedDate as year at 0–3, month at 6–7 and day at 8–9, e.g. serial 100,
        ' "1400/05/10", title 4.5: (100−1400)×21×5×4.5 = −614250, formatted "-614250.0000",
        ' returned "-6142500000".
        AC = Format(((Val(lblSerialNo.Text.Replace("-", "")) - Val(mskDate.SelectedDate.Substring(0, 4))) * (31 - Val(mskDate.SelectedDate.Substring(8, 2))) * Val(Mid(mskDate.SelectedDate, 6, 2))) * Val(Me.Text.Trim), "0.0000")
        Return AC.Replace(".", "")
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnEnter.Click
        ' btnEnter is shown only when bol is True and yields Ignore.
        If sender Is btnEnter Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Ignore
        ElseIf txtAC.Text = AC() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox("شماره وارد شده صحيح نيست", MsgBoxStyle.Critical, "حسابداری نمونه")
            ' A wrong code leads to the cancel handler, which ends the whole application.
            Me.btnCancel.PerformClick()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        IxneVio.cnnAccounting.Close()
        IxneVio.cnnAccounting.Dispose()
        System.Data.SqlClient.SqlConnection.ClearAllPools()
        End
    End Sub

End Class
