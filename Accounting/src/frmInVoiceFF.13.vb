' Shows an optional second price on the invoice form and fills it from the invoice sum, adjusted
' by a percentage read from the registry. Typed text is formatted as currency.
Option Compare Text

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    Private Sub chkPrice2_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrice2.CheckedChanged
        txtPrice2.Visible = chkPrice2.Checked
        ' A default is computed only when the box is checked and the field is empty, so a value
        ' already entered is kept.
        If chkPrice2.Checked And txtPrice2.Text = "" Then
            Call setPrice2()
        End If
    End Sub
    Private Sub txtPrice2_TextChanged(sender As Object, e As EventArgs) Handles txtPrice2.TextChanged
        Call IxneVio.FormatCur(sender, False, False)
    End Sub
    Private Sub setPrice2()
        ' Commas are removed first because Val stops reading at a comma.
        Dim sum As Double = Val(txtSum.Text.Replace(",", ""))
        Dim j As Integer
        If sum > 0 Then
            j = Val(IxneVio.GetRegistryValue("Settings", frmSettings.txtPrice2.Name, 0))
            Dim try1 As Double
            If j < 0 Then
                ' A negative setting lowers the price: with a sum of 200 and a setting of -10,
                ' try1 is 20 and the result is 180.
                j = Val(Str(j).Replace("-", ""))
                try1 = (sum * j) / 100
                sum = sum - try1
            Else
                try1 = (sum * j) / 100
                sum = sum + try1
            End If
            txtPrice2.Text = sum
        End If

    End Sub

End Class
