Option Compare Text
Imports Microsoft.Win32

''' <summary>
''' The program's settings, kept in the registry key "Settings" (and "Settings\IV" for the invoice
''' entry fields) where the forms read them. The names of cboPersonFilter, cboGoodFilter and
''' txtPrice2 are the registry value names the other forms read, so they must not change. Each
''' control shows the default its readers use while a value has not been saved.
''' </summary>
Public Class frmSettings
    Dim ds As New DataSet
    ' The value saved for each entry of the filter lists; an empty value leaves search-as-you-type
    ' off, any other turns it on (the readers filter the name column).
    Private ReadOnly PersonFilters As String() = {String.Empty, "PName"}
    Private ReadOnly GoodFilters As String() = {String.Empty, "GName"}

    Friend Sub MeIni()
        ' Sizes are written and read in the current culture, as the readers convert them.
        Dim FontSize As Decimal
        If Not Decimal.TryParse(Convert.ToString(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), FontSize) Then FontSize = CDec(Me.Font.Size)
        nudFontSize.Value = Math.Min(nudFontSize.Maximum, Math.Max(nudFontSize.Minimum, FontSize))
        chkFontStyle.Checked = (Val(GetRegistryValue("Settings", "FontStyle", 0).ToString) = 1)

        chkPCAlarm.Checked = CBool(GetRegistryValue("Settings", "PCAlarm", False))
        nudPCDate.Value = Days(GetRegistryValue("Settings", "PCDate", 7), nudPCDate)
        chkRCAlarm.Checked = CBool(GetRegistryValue("Settings", "RCAlarm", False))
        nudRCDate.Value = Days(GetRegistryValue("Settings", "RCDate", 7), nudRCDate)
        chkBBAlarm.Checked = CBool(GetRegistryValue("Settings", "BBAlarm", False))
        nudBBDate.Value = Days(GetRegistryValue("Settings", "BBDate", 3), nudBBDate)

        cboPersonFilter.SelectedIndex = Math.Max(0, Array.IndexOf(PersonFilters, Convert.ToString(GetRegistryValue("Settings", cboPersonFilter.Name, String.Empty))))
        cboGoodFilter.SelectedIndex = Math.Max(0, Array.IndexOf(GoodFilters, Convert.ToString(GetRegistryValue("Settings", cboGoodFilter.Name, String.Empty))))

        ' The rate is stored in the current culture (as the invoices convert it) and typed with ".".
        Dim Tax As Double = 0
        Double.TryParse(Convert.ToString(GetRegistryValue("Settings", "txtTax", 0)), Tax)
        txtTax.Text = Tax.ToString(Globalization.CultureInfo.InvariantCulture)
        txtPrice2.Text = Convert.ToString(GetRegistryValue("Settings", txtPrice2.Name, 0))
        chkGood.Checked = CBool(GetRegistryValue("Settings", "chkGood", True))
        chkZero.Checked = CBool(GetRegistryValue("Settings", "Zero", True))
        chkUpdate.Checked = CBool(GetRegistryValue("Settings", "Update", False))
        chkReset.Checked = CBool(GetRegistryValue("Settings", "Reset", False))
        chkFeeSelect.Checked = CBool(GetRegistryValue("Settings\IV", "FeeSelect", True))
        chkPageDown.Checked = CBool(GetRegistryValue("Settings\IV", "chkPageDown", False))

        ' The invoices read each field's flag under the field's name without its prefix
        ' (cboPName gives "PName"); a field stops the Enter key unless its flag is False.
        For Each c As Control In gbxIV.Controls
            If TypeOf c Is CheckBox Then DirectCast(c, CheckBox).Checked = CBool(GetRegistryValue("Settings\IV", c.Name.Substring(3), True))
        Next
        ' The goods properties carry the captions given to them in the Custom table.
        If LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) AndAlso ds.Tables("Custom").Rows.Count > 0 Then
            For i As Integer = 1 To 6
                If Not String.IsNullOrWhiteSpace(ds.Tables("Custom").Rows(0)("Prop" & i).ToString) Then gbxIV.Controls("chkProp" & i).Text = ds.Tables("Custom").Rows(0)("Prop" & i).ToString
            Next
        End If

        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Function Days(ByVal Value As Object, ByVal nud As NumericUpDown) As Decimal
        Return Math.Min(nud.Maximum, Math.Max(nud.Minimum, CDec(Val(Convert.ToString(Value)))))
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SetRegistryValue("Settings", "FontSize", CStr(nudFontSize.Value), RegistryValueKind.String)
        SetRegistryValue("Settings", "FontStyle", IIf(chkFontStyle.Checked, "1", "0"), RegistryValueKind.String)

        SetRegistryValue("Settings", "PCAlarm", chkPCAlarm.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings", "PCDate", CStr(CInt(nudPCDate.Value)), RegistryValueKind.String)
        SetRegistryValue("Settings", "RCAlarm", chkRCAlarm.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings", "RCDate", CStr(CInt(nudRCDate.Value)), RegistryValueKind.String)
        SetRegistryValue("Settings", "BBAlarm", chkBBAlarm.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings", "BBDate", CStr(CInt(nudBBDate.Value)), RegistryValueKind.String)

        SetRegistryValue("Settings", cboPersonFilter.Name, PersonFilters(Math.Max(0, cboPersonFilter.SelectedIndex)), RegistryValueKind.String)
        SetRegistryValue("Settings", cboGoodFilter.Name, GoodFilters(Math.Max(0, cboGoodFilter.SelectedIndex)), RegistryValueKind.String)

        ' The tax rate is added to 100 by the invoices; the second price's percent is read with
        ' Val as a whole number, below 0 for a lower price.
        SetRegistryValue("Settings", "txtTax", CStr(Val(txtTax.Text)), RegistryValueKind.String)
        SetRegistryValue("Settings", txtPrice2.Name, CStr(CInt(Val(txtPrice2.Text))), RegistryValueKind.String)
        SetRegistryValue("Settings", "chkGood", chkGood.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings", "Zero", chkZero.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings", "Update", chkUpdate.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings", "Reset", chkReset.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings\IV", "FeeSelect", chkFeeSelect.Checked, RegistryValueKind.String)
        SetRegistryValue("Settings\IV", "chkPageDown", chkPageDown.Checked, RegistryValueKind.String)
        For Each c As Control In gbxIV.Controls
            If TypeOf c Is CheckBox Then SetRegistryValue("Settings\IV", c.Name.Substring(3), DirectCast(c, CheckBox).Checked, RegistryValueKind.String)
        Next

        InsertToLog("تغییر تنظیمات برنامه", 0)
        Me.Close()
    End Sub

    Private Sub frmSettings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txtTax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTax.KeyPress
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtPrice2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice2.KeyPress
        TextBoxFiltering("0123456789-", e)
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtTax.GotFocus, txtPrice2.GotFocus
        Sel(sender)
    End Sub
End Class
