' Prints grid rows through a report viewer and turns typed text in the cboGName combo into a
' selected item. Printing copies the visible (or visible and selected) rows of dgv into the "sld"
' table of the shared DataSet ds, hands it to frmCReporting with header values joined as key=value
' pairs separated by "&", and then records the print with InsertToLog. On Enter, cboGName looks
' the text up first as a Code, then as a SpecialCode in ds's "GName" table, and finally as a
' barcode through cnnAccounting. Focus moves on through FocusNextControl. Option Compare Text
' makes string comparisons with = and <> in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class frmIVHistory
    Inherits Form

    Private Sub btnPrint_Click(sender As Object, _
                               e As EventArgs) Handles mnuAllRows.Click, _
                                                       mnuSelectedRows.Click
        ' Each spec is "Name|Type". Both Rows.Add calls below pass values by position in exactly
        ' this order, so any column added, removed or reordered here must be changed the same way
        ' in both of them.
        Call PrintTable(ds, "sld", _
                        {"GCode|String", "SpecialCode|String", "GName|String", "Tedad|String", "Fi|String", _
                         "FiNP|String", "Discount|String", "SanadID|Int64", "Factor|String", "Code|Int64", _
                         "PName|String", "IDate|String", "SName|String", "PtName|String", "Benefit|String", _
                         "Perecent|String", "Prop1|String", "Prop2|String", "Prop3|String", "Prop4|String", _
                         "Prop5|String", "Prop6|String", "Amount|String", "Description|String", "HTel|String", _
                         "STel|String", "MTel|String", "Fax|String", "HAddress|String", "SAddress|String", _
                         "IVID|Int64"})

        ' The same handler serves both menu items, and sender decides whether all visible rows or
        ' only visible selected rows are printed.
        If sender Is mnuAllRows Then
            For Each r As DataGridViewRow In dgv.Rows
                ' Rows hidden in the grid are left out of the report.
                If Not r.Visible Then Continue For
                ' Numeric cells are normalised: commas are stripped, Val parses the result, and
                ' Format regroups it. For example "1,234.50" becomes "1234.50", then 1234.5, then
                ' "1,234.5". The pattern keeps at least one integer digit and at most four
                ' decimals, so 0.5 prints as "0.5".
                ds.Tables("sld").Rows.Add( _
                r.Cells("GCode").Value.ToString.Replace(",", ""), r.Cells("SpecialCode").Value.ToString, r.Cells("GName").Value.ToString, _
                Format(Val(r.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"), _
                Format(Val(r.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"), _
                Format(Val(r.Cells("FiNP").Value.ToString.Replace(",", "")), "###,0.####"), _
                r.Cells("Discount").Value.ToString, r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("Factor").Value, r.Cells("Code").Value.ToString.Replace(",", ""), _
                r.Cells("PName").Value, r.Cells("IDate").Value, r.Cells("SName").Value, _
                r.Cells("PtName").Value, Format(Val(r.Cells("Benefit").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Perecent").Value.ToString, _
                r.Cells("Prop1").Value, r.Cells("Prop2").Value, r.Cells("Prop3").Value, _
                r.Cells("Prop4").Value, r.Cells("Prop5").Value, r.Cells("Prop6").Value, _
                Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value, _
                r.Cells("HTel").Value.ToString, r.Cells("STel").Value.ToString, r.Cells("MTel").Value.ToString, r.Cells("Fax").Value.ToString, r.Cells("HAddress").Value.ToString, r.Cells("SAddress").Value.ToString, r.Cells("IVID").Value.ToString.Replace(",", ""))
            Next
            Dim cnnStr As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
            Dim cnnDir As String = IO.Path.GetDirectoryName(cnnStr.AttachDBFilename)
            ' The report folder sits beside the database's folder. Dropping the last five
            ' characters turns C:\App\Data into C:\App, so the reports are read from
            ' C:\App\Reports.
            cnnDir = cnnDir.Substring(0, cnnDir.Length - 5)
            ' In the all-rows branch the header totals are taken from the summary text boxes
            ' exactly as they are displayed.
            frmCReporting.Reporting(cnnDir & "\Reports", "sld", ds.Tables("sld"), _
                                    "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text + "&Total=" + txtTotal.Text + _
                                    "&Benefit=" + txtBenefit.Text + "&Perecent=" + txtPerecent.Text + "&Title=گزارش " + Me.Text + _
                                    "&Prop1=" + dgv.Columns("Prop1").HeaderText + "&Prop2=" + dgv.Columns("Prop2").HeaderText + _
                                    "&Prop3=" + dgv.Columns("Prop3").HeaderText + "&Prop4=" + dgv.Columns("Prop4").HeaderText + _
                                    "&Prop5=" + dgv.Columns("Prop5").HeaderText + "&Prop6=" + dgv.Columns("Prop6").HeaderText)
        Else
            ' The Tags of the summary boxes serve as scratch accumulators for the totals of the
            ' selected rows. They are reset on every print so that earlier prints do not add to
            ' the result.
            txtSum.Tag = 0    'Tedad
            txtTotal.Tag = 0  'Amount
            txtBenefit.Tag = 0
            txtPerecent.Tag = 0
            For Each r As DataGridViewRow In dgv.Rows
                If Not r.Visible Then Continue For
                ' A row must be both visible and selected to be printed or counted.
                If Not r.Selected Then Continue For
                ds.Tables("sld").Rows.Add( _
                r.Cells("GCode").Value.ToString.Replace(",", ""), r.Cells("SpecialCode").Value.ToString, r.Cells("GName").Value.ToString, _
                Format(Val(r.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"), _
                Format(Val(r.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"), _
                Format(Val(r.Cells("FiNP").Value.ToString.Replace(",", "")), "###,0.####"), _
                r.Cells("Discount").Value.ToString, r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("Factor").Value, r.Cells("Code").Value.ToString.Replace(",", ""), _
                r.Cells("PName").Value, r.Cells("IDate").Value, r.Cells("SName").Value, _
                r.Cells("PtName").Value, Format(Val(r.Cells("Benefit").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Perecent").Value.ToString, _
                r.Cells("Prop1").Value, r.Cells("Prop2").Value, r.Cells("Prop3").Value, _
                r.Cells("Prop4").Value, r.Cells("Prop5").Value, r.Cells("Prop6").Value, _
                Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value, _
                r.Cells("HTel").Value.ToString, r.Cells("STel").Value.ToString, r.Cells("MTel").Value.ToString, r.Cells("Fax").Value.ToString, r.Cells("HAddress").Value.ToString, r.Cells("SAddress").Value.ToString, r.Cells("IVID").Value.ToString.Replace(",", ""))
                ' Val returns 0 for an empty string and stops at the first character it cannot
                ' parse, so blank cells add nothing to the sum.
                txtSum.Tag += Val(r.Cells("Tedad").Value.ToString.Replace(",", ""))
                txtTotal.Tag += Val(r.Cells("Amount").Value.ToString.Replace(",", ""))
                txtBenefit.Tag += Val(r.Cells("Benefit").Value.ToString.Replace(",", ""))
                ' Perecent is summed, not averaged, and it is parsed without stripping commas.
                txtPerecent.Tag += Val(r.Cells("Perecent").Value.ToString)
            Next
            Dim cnnStr As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
            Dim cnnDir As String = IO.Path.GetDirectoryName(cnnStr.AttachDBFilename)
            cnnDir = cnnDir.Substring(0, cnnDir.Length - 5)
            ' In this branch the header totals come from the sums collected over the selected
            ' rows, not from the text boxes.
            frmCReporting.Reporting(cnnDir & "\Reports", "sld", ds.Tables("sld"), _
                                    "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####") + _
                                    "&Total=" + Format(txtTotal.Tag, "###,0.####") + "&Benefit=" + Format(txtBenefit.Tag, "###,0.####") + _
                                    "&Perecent=" + Format(txtPerecent.Tag, "###,0.####") + "&Title=گزارش " + Me.Text + _
                                    "&Prop1=" + dgv.Columns("Prop1").HeaderText + "&Prop2=" + dgv.Columns("Prop2").HeaderText + _
                                    "&Prop3=" + dgv.Columns("Prop3").HeaderText + "&Prop4=" + dgv.Columns("Prop4").HeaderText + _
                                    "&Prop5=" + dgv.Columns("Prop5").HeaderText + "&Prop6=" + dgv.Columns("Prop6").HeaderText)
        End If
        ' Both branches log the print with the form title and the filter text kept in dgv.Tag.
        Call InsertToLog("چاپ " + Me.Text + " " + dgv.Tag, 1)
    End Sub
    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Call Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        Call Sel(sender)
    End Sub
    ''' <summary>
    ''' A key press is passed on to FocusNextControl together with the control's parent container.
    ''' </summary>
    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGName_Enter(sender As Object, _
                                e As EventArgs) _
                                    Handles _
                                    cboGName.Enter
        Call Sel(sender)
    End Sub
    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        ' A typing key opens the drop-down list so that matches are visible while the user types.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    Private Sub cboGName_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode <> Keys.Enter Then Return
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        ' Blank input skips every lookup but still moves the focus on.
        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            cboGName.Text = cboGName.Text.Trim
            ' slct holds the trimmed input for all three lookups, independent of any later change
            ' to cboGName.Text.
            Dim slct As Object = cboGName.Text
            ' The first lookup treats numeric text as a Code. It runs only when the combo has
            ' nothing selected yet.
            If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                If Not cboGName.DataSource Is ds.Tables("GName") Then _
                                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                ' IsNumeric also accepts text such as "12.5", which CLng would round.
                ' Long.TryParse lets only whole numbers through, so "12.5" falls through to the
                ' SpecialCode lookup.
                If Long.TryParse(slct, Nothing) Then cboGName.SelectedValue = CLng(slct)
            End If
            If IsNothing(cboGName.SelectedValue) Then
                ' Single quotes are doubled, as DataTable.Select expressions require. For example
                ' O'Neil becomes 'O''Neil'.
                Dim filter As String = String.Format("SpecialCode = '{0}'", slct.ToString.Replace("'", "''"))
                Dim Rows() As DataRow = ds.Tables("GName").Select(filter)
                If Rows.Count > 0 Then
                    ' The combo is rebound to the "GName" table with Code as its value member
                    ' before SelectedValue is assigned. Rebinding happens only when it is bound
                    ' elsewhere.
                    If Not cboGName.DataSource Is ds.Tables("GName") Then _
                                    RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    cboGName.SelectedValue = Rows(0).Item("Code")
                End If
            End If
            ' The barcode lookup runs only when the fourteenth character of strV converts to True.
            ' Padding strV to 20 characters with "0" makes a short string read as "0", which is
            ' False.
            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                    cmd.Parameters.AddWithValue("@BarCode", slct.ToString)
                    cmd.Connection = cnnAccounting
                    ' ExecuteScalar gives Nothing when no barcode matches and DBNull when GID is
                    ' null. Both cases leave the selection empty.
                    Dim dr As Object = cmd.ExecuteScalar
                    If Not IsDBNull(dr) AndAlso Not IsNothing(dr) Then
                        ' The barcode table returns an ID, but the combo is selected by the Code
                        ' of the matching "GName" row.
                        Dim filter As String = String.Format("ID = {0}", dr)
                        Dim Row() As DataRow = ds.Tables("GName").Select(filter)
                        If Not cboGName.DataSource Is ds.Tables("GName") Then _
                                    RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        If Row.Count > 0 Then _
                        cboGName.SelectedValue = Row(0).Item("Code")
                    End If
                End Using
            End If
        End If
        ' Focus moves on even when nothing matched. cboGName_Leave then clears the unmatched text.
        Call FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        ' A combo with no value member is not bound to a list, so its text is left as typed.
        If cboGName.ValueMember = String.Empty Then Return
        sender.Text = sender.Text.Trim
        ' When the text matches no item it is cleared, so only a real selection can stay in the
        ' box.
        If IsNothing(sender.SelectedValue) Then
            sender.Text = String.Empty
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
    Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs)
        cboPName.Enabled = sender.Checked
    End Sub
    Private Sub chkPtName_CheckedChanged(sender As Object, e As EventArgs)
        ' The combo is found from the checkbox name: "chkPtName" loses its first three characters
        ' and becomes "cboPtName", which must exist in pnlSBottom.
        pnlSBottom.Controls("cbo" & sender.Name.Substring(3)).Enabled = sender.Checked
    End Sub
    Private Sub chkOut_CheckedChanged(sender As Object, e As EventArgs) Handles chkMaster.CheckedChanged
        ' Unchecking either chkMaster or chkReturned checks the other, so the user cannot clear
        ' both. Checking a box triggers nothing, so the two handlers do not loop.
        If Not sender.Checked Then chkReturned.Checked = True
    End Sub
    Private Sub chkInM_CheckedChanged(sender As Object, e As EventArgs) Handles chkReturned.CheckedChanged
        If Not sender.Checked Then chkMaster.Checked = True
    End Sub
    Private Sub cboPtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPtName.KeyPress, cboGGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkIn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkMaster.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkOutM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkReturned.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPtName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub btnGCPrint_Click(sender As Object, e As EventArgs) Handles btnGCPrint.Click
        ' Only the first selected row is used, and the handler does nothing when no row is
        ' selected.
        If dgv.SelectedRows.Count < 1 Then Return
        Call PrintTable(ds, "gcd", {"GName|String", "PName|String", "Tel|String", "Address|String"})
        ' The one-row "gcd" table joins the STel and MTel phone numbers into a single Tel field,
        ' with a label placed before MTel.
        ds.Tables("gcd").Rows.Add(dgv.SelectedRows(0).Cells("GName").Value.ToString, _
                                  dgv.SelectedRows(0).Cells("PName").Value.ToString, _
                                  dgv.SelectedRows(0).Cells("STel").Value.ToString & " همراه:" & dgv.SelectedRows(0).Cells("MTel").Value.ToString, _
                                  dgv.SelectedRows(0).Cells("SAddress").Value.ToString)
        Dim cnnStr As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim cnnDir As String = IO.Path.GetDirectoryName(cnnStr.AttachDBFilename)
        cnnDir = cnnDir.Substring(0, cnnDir.Length - 5)
        ' This report gets an empty parameter string. It is read from the same Reports folder as
        ' the main print.
        frmCReporting.Reporting(cnnDir & "\Reports", "gcd", ds.Tables("gcd"), "")
        Call InsertToLog("چاپ کارت گارانتی " & dgv.SelectedRows(0).Cells("GName").Value.ToString, 1)
    End Sub

    Private Sub chkProp1_CheckedChanged(sender As Object, e As EventArgs)
        ' Only the last character of the checkbox name is used as the index, so "chkProp3" enables
        ' "cboProp3" inside "pnlProp3". This scheme supports single-digit suffixes only.
        gbxFilter.Controls("pnlProp" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cboProp" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub
End Class
