''' <summary>
''' Modal dialog for choosing a date a number of days after a starting date. MeIni keeps the
''' starting date in mskRDate.Tag and restores the checkbox and day count from the registry, under a
''' key made of the form name and the caller's Tag. It then shows the dialog and returns the chosen
''' date through IDate. The spinner and checkbox handlers recompute the shown date from the stored
''' starting date, and OK saves both settings under the same key. MeIni must run first, since the
''' handlers read those Tag values.
''' </summary>
Public Class frmRDate
#Region "Variable"
#End Region

#Region "Function"

    Friend Function MeIni(ByRef IDate As String, nud As Integer, Tag As Integer) As DialogResult

        Me.nudRDate.Tag = nud
        mskRDate.Tag = IDate
        mskRDate.SelectedDate = IDate
        Me.Tag = Tag
        chkRDate.Checked = GetRegistryValue(Me.Name & "\" & Tag, chkRDate.Name, True)
        ' The saved day count is restored only when the checkbox is on, with 1 as the default.
        If chkRDate.Checked Then nudRDate.Value = GetRegistryValue(Me.Name & "\" & Me.Tag, nudRDate.Name, 1D)
        Using Me
            Me.ShowDialog()
            ' IDate is overwritten whatever button closed the dialog, so callers should check the
            ' returned DialogResult.
            IDate = mskRDate.SelectedDate
        End Using
        Return Me.DialogResult
    End Function

    'Calculate r date
    Public Function RDateCalc(nud As Integer, IDate As String) As String
        dtp.Value = Now
        ' IDate is expected to hold the year at positions 0-3, the month at 5-6 and the day at
        ' 8-9.
        dtp.Value.Year = IDate.Substring(0, 4)
        dtp.Value.Month = IDate.Substring(5, 2)
        dtp.Value.Day = IDate.Substring(8, 2)
        Return dtp.Value.AddDays(nud).ToString
    End Function

#End Region

#Region "Events"
    Private Sub rdbDate_CheckedChanged(sender As Object, e As EventArgs)
        mskRDate.Enabled = sender.Checked
    End Sub

    Private Sub nudRDate_GotFocus(sender As Object, e As EventArgs) Handles nudRDate.GotFocus
        Sel(sender)
    End Sub

    Private Sub mskRDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub nudRDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nudRDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub nudRDate_ValueChanged(sender As Object, e As EventArgs) Handles nudRDate.ValueChanged
        ' The offset is always applied to the starting date in Tag, not the shown date, so
        ' repeated changes do not add up.
        mskRDate.SelectedDate = RDateCalc(nudRDate.Value, mskRDate.Tag)
    End Sub

    Private Sub rdbRDate_CheckedChanged(sender As Object, e As EventArgs)
        nudRDate.Enabled = sender.Checked
    End Sub

    Private Sub mskRDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskRDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkRDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkRDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub rdbRDate_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If CheckDate(mskRDate) = False Then Exit Sub
        SetRegistryValue(Me.Name & "\" & Me.Tag, chkRDate.Name, chkRDate.Checked, Microsoft.Win32.RegistryValueKind.String)
        SetRegistryValue(Me.Name & "\" & Me.Tag, nudRDate.Name, nudRDate.Value, Microsoft.Win32.RegistryValueKind.String)
    End Sub

    Private Sub frmRDate_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

#End Region

    Private Sub chkRDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkRDate.CheckedChanged
        nudRDate.Enabled = sender.Checked
        mskRDate.Enabled = sender.Checked
        ' While MeIni restores the checkbox the form is not yet created, so the spinner and date
        ' are left alone.
        If Me.Created = False Then Exit Sub
        ' A True Boolean is -1 in VB, so checking gives 1 and unchecking gives 0.
        nudRDate.Value = sender.Checked * (-1)
        If sender.Checked Then
            dtp.Value = Now
            dtp.Value.Year = mskRDate.Tag.ToString.Substring(0, 4)
            dtp.Value.Month = mskRDate.Tag.ToString.Substring(5, 2)
            dtp.Value.Day = mskRDate.Tag.ToString.Substring(8, 2)
            mskRDate.SelectedDate = dtp.Value.AddDays(Convert.ToInt32(nudRDate.Value)).ToString
        Else
            ' Unchecking restores the starting date unchanged.
            mskRDate.SelectedDate = mskRDate.Tag.ToString
        End If
    End Sub
End Class
