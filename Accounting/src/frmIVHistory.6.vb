' Handles the invoice history window's filter controls and its result grid. Enter moves focus
' through the property panels to the person box, and the check boxes turn their group lists on or
' off. The Fillcbo functions load lookup tables into the shared DataSet ds and bind the combo
' boxes to them. The TextUpdate handlers narrow those bindings as the user types, and the KeyDown
' and Leave handlers resolve typed text to a bound row. Double-clicking a grid row opens that
' invoice in another form for update.
Option Compare Text

Partial Public Class frmIVHistory
    Inherits System.Windows.Forms.Form

    Dim i As Object

    Private Sub cboProp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboProp1.KeyPress, cboProp2.KeyPress, cboProp3.KeyPress, cboProp4.KeyPress, cboProp5.KeyPress, cboProp6.KeyPress

        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub

        ' The panel number is the character after "pnlProp" (index 7), so pnlProp3 gives 3. When i
        ' is above 3, focus goes to the first control of pnlProp4; otherwise the last panel has
        ' been reached and focus jumps to cboPName.
        If i > Val(sender.Parent.Name.Substring(7, 1)) Then
            gbxFilter.Controls("pnlProp" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
        Else
            cboPName.Focus()
        End If

    End Sub

    Private Sub chkProp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub

        ' A checked box hands Enter to FocusNextControl within its panel. An unchecked one skips
        ' the rest of its panel, using the same panel-number rule as the combo handler.
        If sender.Checked Then
            FocusNextControl(sender.Parent, sender, e)
        Else
            If i > Val(sender.Parent.Name.Substring(7, 1)) Then
                gbxFilter.Controls("pnlProp" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
            Else
                cboPName.Focus()
            End If
        End If

    End Sub
    Private Sub chkPGName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The group list can only be picked while its check box is ticked.
        cboPGName.Enabled = sender.Checked
    End Sub
    Private Sub chkPGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboPGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub


    Private Sub chkGGName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cboGGName.Enabled = sender.Checked
    End Sub

    Private Sub chkBenefit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkBenefit.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Header clicks give a negative RowIndex.
        If e.RowIndex < 0 Then Exit Sub
        ' Rows whose IVID is below 1 have no invoice to open.
        If dgv.SelectedRows.Item(0).Cells("IVID").Value < 1 Then Exit Sub
        If Me.Tag = -12 Then Exit Sub
        ' The invoice kind is the row's own (DID and bnf of its line in ds), not the window's Tag:
        ' the -1/-2/-11/-22 windows each list two kinds.
        Dim r As DataRow = ds.Tables("IVHistory").Select("IVID=" & dgv.SelectedRows.Item(0).Cells("IVID").Value)(0)
        ' The new form is put in "Update" mode, and it takes the row's DID and bnf values before
        ' MeIni loads the invoice by IVID and SanadID.
        Dim f As New frmInVoiceFF() : f.Tag = "Update" : f.pnlTop.Tag = r("DID") : f.pnlBottom.Tag = 1 : f.chkBnf.Checked = r("bnf")
        f.MeIni(dgv.SelectedRows.Item(0).Cells("IVID").Value, r("SanadID"))
    End Sub

    Private Function FillcboGName(Optional FilterColName As String = Nothing) As Boolean
        ' A failed load returns False before the table is touched, so callers can stop.
        If Not LoadData("select GName,Code,SpecialCode,ID from Good order by GName", "GName", ds, cnnAccounting, True) Then Return False
        ' A primary key on Code lets rows be found by code and makes each code unique in the
        ' table.
        ds.Tables("GName").PrimaryKey = New DataColumn() {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        Return True
    End Function

    Private Sub cboGName_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Before binding there is no ValueMember, so filtering is skipped.
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim CboText As String = cboGName.Text
        If Not String.IsNullOrWhiteSpace(CboText) Then
            Dim dv As New DataView(ds.Tables("GName"))
            ' A substring match on the name; EscapeLike keeps the typed text from acting as filter
            ' syntax.
            dv.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(CboText))
            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code", True)
            Else
                ' With no match, the full list comes back only if a filtered view is bound, so the
                ' list is not rebound without need.
                If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If
        ' Rebinding resets the combo's text, so the typed text and the caret at its end are put
        ' back.
        cboGName.Text = CboText
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    Private Function FillcboGGName() As Boolean
        ' The UNION adds a row with a null ID as a "none" choice. ORDER BY sorts the whole union,
        ' so that row takes its place by its text.
        If Not LoadData("select '-- هیچکدام --'GGName,null ID UNION select GGName,ID from GGroups order by GGName", "GGName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboGGName, ds.Tables("GGName"), "GGName", "ID", False)
        Return True
    End Function

    Private Function FillcboPName(Optional FilterColName As String = Nothing) As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False
        ds.Tables("PName").PrimaryKey = New DataColumn() {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function

    Private Sub cboPName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' Typing keys open the drop-down so the filtered matches are shown while typing.
        If Not IsTypingKey(e.KeyCode) Then Exit Sub
        sender.DroppedDown = True
    End Sub
    Private Sub cboPName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        If Not String.IsNullOrWhiteSpace(sender.Text) Then
            sender.Text = sender.Text.Trim
            ' Numeric text with no selected row is taken as a person Code. For example, "105" then
            ' Enter selects the person whose Code is 105.
            If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
                Dim s = cboPName.Text
                ' A filtered view may not hold the wanted code, so the full table is bound again
                ' first.
                If cboPName.DataSource IsNot ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
                End If
                ' IsNumeric also accepts text such as "1.5"; TryParse limits the lookup to whole
                ' numbers.
                If Long.TryParse(s, Nothing) Then cboPName.SelectedValue = CLng(s)
                If cboPName.SelectedValue Is Nothing Then
                    ' When no row has that code, the typed text is put back, since rebinding
                    ' cleared it.
                    cboPName.Text = s
                End If
            End If
        End If
        ' Focus moves on after Enter whether or not a person was found.
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboPName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.Leave
        If sender.ValueMember = String.Empty Then Exit Sub
        sender.Text = sender.Text.Trim
        ' Text that matches no row is cleared on leaving, so the box never keeps a name outside
        ' the list.
        If IsNothing(sender.SelectedValue) Then sender.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Works like cboGName_TextUpdate, but on the persons table.
    ''' </summary>
    Private Sub cboPName_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim CboText As String = cboPName.Text
        If Not String.IsNullOrWhiteSpace(CboText) Then
            Dim dv As New DataView(ds.Tables("PName"))
            dv.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(CboText))
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code", True)
            Else
                If cboPName.DataSource IsNot ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If
        cboPName.Text = CboText
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPGName() As Boolean
        ' Same null-ID "none" row pattern as the goods group list.
        If Not LoadData("select '-- هیچکدام --'PGName,null ID UNION select PGName,ID from PGroups order by PGName", "PGName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPGName, ds.Tables("PGName"), "PGName", "ID", False)
        Return True
    End Function
    Private Function FillcboPtName() As Boolean
        If Not LoadData("select '-- هیچکدام --'PtName,null ID UNION select PtName,ID from Part order by PtName", "PtName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPtName, ds.Tables("PtName"), "PtName", "ID", False)
        Return True
    End Function
    Private Function FillcboUser(ByVal Criteria As String) As Boolean
        If Not LoadData("select '-- هیچکدام --' UName, NULL ID UNION select UName,ID from Users order by UName", "Users", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboUser, ds.Tables("Users"), "UName", "ID", True)
        Return True
    End Function
    Private Function FillcboMtID(ByVal Criteria As String) As Boolean
        ' Only persons with MtPercent above zero are offered, plus the null-ID row.
        If Not LoadData("select '-- هیچکدام --' PName, NULL ID UNION select PName,ID from Persons where MtPercent>0 order by PName", "MtID", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboMtID, ds.Tables("MtID"), "PName", "ID", True)
        Return True
    End Function
    Private Sub cboUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboUser.KeyDown
        ' Every KeyDown is passed on, not just Enter; FocusNextControl decides what to do with the
        ' key.
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
