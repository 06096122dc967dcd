' Handles part of an invoice form: removing lines from the items grid, proposing the next invoice
' code, loading the lookup combo boxes from the accounting database, and switching the discount
' controls. The form's mode is kept in Me.Tag ("Insert" or "Update") and the invoice kind in
' pnlTop.Tag (-1, -11, -2 or -22), with pnlBottom.Tag as a further switch, and most methods branch
' on these. Lookup lists are loaded into the shared DataSet ds under fixed table names, and the
' TextUpdate filters read those tables back. Option Compare Text makes string tests such as Tag =
' "Update" ignore case.
Option Compare Text
Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

#Region "درون ریزی"
    ''' <summary>
    ''' Nothing happens unless CYear is true, the header panel is enabled and a visible row is
    ''' selected.
    ''' </summary>
    Private Sub mnuRemoveRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemoveRow.Click
        If CYear = False OrElse pnlTop.Enabled = False Then Exit Sub
        If dgv.SelectedRows.Count < 1 OrElse dgv.SelectedRows(0).Visible = False Then Exit Sub
        Dim sqlcmd
        Dim myDate As String
        ' For kinds -1 and -11 in update mode, the document date stored for txtSanadID and the
        ' row's goods, storage and six property values go to QuantityCheckFF2. A negative result
        ' cancels the removal, so the row stays in the grid.
        If (pnlTop.Tag = -1 OrElse pnlTop.Tag = -11) AndAlso Tag = "Update" Then
            ' The entered date must pass CheckDate before anything is read from the database.
            If Not CheckDate(mskIDate) Then Exit Sub
            sqlcmd = New SqlClient.SqlCommand("select IDate from Sanad where ID=@ID", cnnAccounting)
            Using sqlcmd
                sqlcmd.Parameters.AddWithValue("@ID", txtSanadID.Text)
                myDate = Val(sqlcmd.ExecuteScalar)
            End Using
            If QuantityCheckFF2(Me, Me.Tag, "Update", mskIDate.SelectedDate, 0, dgv.SelectedRows(0).Cells("GName").Value, dgv.SelectedRows(0).Cells("GID").Value, dgv.SelectedRows(0).Cells("SID").Value, dgv.SelectedRows(0).Cells("SID").Value, myDate, dgv.SelectedRows(0).Cells("IVHID").Value, dgv.SelectedRows(0).Cells("Prop1").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop1").OwningColumn.Tag, dgv.SelectedRows(0).Cells("Prop2").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop2").OwningColumn.Tag, dgv.SelectedRows(0).Cells("Prop3").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop3").OwningColumn.Tag, dgv.SelectedRows(0).Cells("Prop4").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop4").OwningColumn.Tag, dgv.SelectedRows(0).Cells("Prop5").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop5").OwningColumn.Tag, dgv.SelectedRows(0).Cells("Prop6").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop6").OwningColumn.Tag, dgv.SelectedRows(0).Cells("Prop1").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop2").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop3").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop4").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop5").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop6").Value.ToString.Trim) < 0 Then Exit Sub
        End If
        ' In update mode a row with an empty RState is marked "Delete" and hidden rather than
        ' removed, so it stays in the grid with that mark. Hiding a row raises no RowsRemoved
        ' event, so dgv_RowsRemoved is called by hand. Rows that already have an RState, and every
        ' row outside update mode, are removed from the grid outright.
        If Tag = "Update" AndAlso dgv.SelectedRows(0).Cells("RState").Value = Nothing Then
            dgv.SelectedRows(0).Cells("RState").Value = "Delete"
            dgv.SelectedRows(0).Visible = False
            dgv_RowsRemoved(dgv, New System.Windows.Forms.DataGridViewRowsRemovedEventArgs(dgv.SelectedRows(0).Index, 1))
        Else
            dgv.Rows.Remove(dgv.SelectedRows(0))
        End If
        ' In update mode, FirstDisplayedScrollingRowIndex is -1 once no row is left on screen. The
        ' user is then offered deletion of the whole invoice.
        If Tag = "Insert" OrElse dgv.FirstDisplayedScrollingRowIndex > -1 Then Exit Sub
        If MsgBox("آیا فاکتور حذف شود؟", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "حسابداری فارس") = MsgBoxResult.No Then Exit Sub
        ' The invoice kind, and for -1 and -2 also pnlBottom.Tag and chkBnf, decide which code
        ' RCheck receives. A failed check stops the deletion here.
        Select Case pnlTop.Tag
            Case -1
                If pnlBottom.Tag Then
                    If chkBnf.Checked Then
                        If Not RCheck(CurrentUser_Value, 303, True) Then Exit Sub
                    Else
                        If Not RCheck(CurrentUser_Value, 300003, True) Then Exit Sub
                    End If
                Else
                End If
            Case -11
                If Not RCheck(CurrentUser_Value, 503, True) Then Exit Sub
            Case -2
                If pnlBottom.Tag Then
                    If chkBnf.Checked Then
                        If Not RCheck(CurrentUser_Value, 403, True) Then Exit Sub
                    Else
                        If Not RCheck(CurrentUser_Value, 400003, True) Then Exit Sub
                    End If
                Else
                    If Not RCheck(CurrentUser_Value, 50003, True) Then Exit Sub
                End If
            Case -22
                If Not RCheck(CurrentUser_Value, 603, True) Then Exit Sub
        End Select
        ' A positive result from stpD for this document clears Me.Tag, so the form is in neither
        ' insert nor update mode, and then closes it.
        If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False) > 0 Then
            Me.Tag = ""
            Me.Close()
        End If
    End Sub
#End Region

#Region "تعریف انواع شماره های سند"
    ''' <summary>
    ''' The permanent and temporary choices each repaint pnlBottom with their own palette and a
    ''' matching text colour: black here, white for temporary.
    ''' </summary>
    Private Sub rdbPermanent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPermanent.CheckedChanged
        pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.PanelFootNoteClearDark3
        pnlBottom.ForeColor = Color.Black
    End Sub

    Private Sub rdbTemporary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbTemporary.CheckedChanged
        pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.PanelFootNoteAmericanDeepTealDark1
        pnlBottom.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Proposes the next invoice code for the current kind. The counter chosen below is the step
    ''' added to an existing code.
    ''' </summary>
    Public Function GetLastCode(Optional ByVal max As Boolean = False) As ULong
        Dim i = 0
        ' pnlBottom.Tag moves kinds -1 and -2 to a second counter. A kind outside the four cases
        ' leaves i at 0.
        Select Case pnlTop.Tag
            Case -1
                i = IFPCounter
                If pnlBottom.Tag Then i = IFCounter
            Case -11
                i = OFMCounter
            Case -2
                i = OFPCounter
                If pnlBottom.Tag Then i = OFCounter
            Case -22
                i = IFMCounter
        End Select
        ' A zero or negative counter counts as 1, so the step is at least 1.
        If i <= 0 Then i = 1
        ' With the Reset setting on, numbering restarts for each date. The result is the highest
        ' code among invoices of this kind whose document has the entered date, plus the step. For
        ' example, codes up to 7 with step 1 give 8, and a date with no invoices gives 1 because
        ' the NULL maximum becomes 0.
        If GetRegistryValue("Settings", "Reset", False) Then
            Dim R
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = "select Max(InVoice.Code) from InVoice inner join Sanad ON InVoice.SanadID=Sanad.ID where Sanad.IDate=@IDate and InVoice.DID=@DID"
                cmd.Parameters.AddWithValue("@IDate", String.Format("{0}", mskIDate.SelectedDate))
                cmd.Parameters.AddWithValue("@DID", pnlTop.Tag)
                cmd.Connection = cnnAccounting
                R = cmd.ExecuteScalar
            End Using
            If IsNothing(R) OrElse IsDBNull(R) Then R = 0
            Return R + i
        Else
            ' With max set, the step minus one is added to MaxCode's value for this kind, so a
            ' step of 1 returns that value unchanged.
            If max Then Return MaxCode("InVoice", cnnAccounting, pnlTop.Tag) + i - 1
            Dim R
            Using cmd As New SqlClient.SqlCommand
                ' Otherwise the base is the code of this kind's row with the highest ID. That is
                ' not necessarily the largest code.
                cmd.CommandText = "SELECT TOP(1) Code FROM InVoice WHERE DID=@DID ORDER BY ID DESC"
                cmd.Parameters.AddWithValue("@DID", pnlTop.Tag)
                cmd.Connection = cnnAccounting
                R = cmd.ExecuteScalar
            End Using
            If IsNothing(R) OrElse IsDBNull(R) Then R = 0
            Return R + i
        End If
    End Function

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCode.Click
        ' Passes max = True, which only matters when the Reset setting is off.
        txtCode.Text = GetLastCode(True)
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        frmImport.MeIni(Me)
    End Sub
#End Region

#Region "پایان"
    ''' <summary>
    ''' Narrows the person combo to names that contain the typed text. The early exit skips
    ''' filtering while ValueMember is still empty. When nothing matches, the full table is bound
    ''' again only if a filtered view is showing, so it is not rebound on every keystroke. The typed
    ''' text and caret position are put back afterwards, because rebinding can replace the combo's
    ''' text.
    ''' </summary>
    Private Sub cboPName_TextUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim Phrase As String = cboPName.Text
        If Not String.IsNullOrWhiteSpace(Phrase) Then
            Dim dv As New DataView(ds.Tables("InFactP"))
            ' The phrase goes through EscapeLike and sits between % wildcards, so the match is a
            ' substring search anywhere in PName.
            dv.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(Phrase))
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code", True)
            ElseIf Not cboPName.DataSource Is ds.Tables("InFactP") Then
                RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
        End If
        cboPName.Text = Phrase
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    ''' <summary>
    ''' In update mode the Active filter is left out, so inactive persons are listed too. Code
    ''' becomes the primary key of InFactP.
    ''' </summary>
    Private Function FillcboPName(Optional ByVal FilterColName As String = Nothing) As Boolean
        Dim cmdtxt = "select * from Persons "
        If Tag <> "Update" Then cmdtxt &= "where Active=1 "
        cmdtxt &= "order by PName"
        If Not LoadData(cmdtxt, "InFactP", ds, cnnAccounting, True) Then Return False
        ds.Tables("InFactP").PrimaryKey = New DataColumn() {ds.Tables("InFactP").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
        Return True
    End Function

    ''' <summary>
    ''' Only persons flagged IsDriver are loaded. The WHERE clause is already open, so the Active
    ''' condition outside update mode starts with AND.
    ''' </summary>
    Private Function FillcboDriver() As Boolean
        Dim cmdtxt = "select * from Persons WHERE IsDriver=1 "
        If Tag <> "Update" Then cmdtxt &= "AND Active=1 "
        cmdtxt &= "order by PName"
        If Not LoadData(cmdtxt, "InFactDrv", ds, cnnAccounting, True) Then Return False
        ds.Tables("InFactDrv").PrimaryKey = New DataColumn() {ds.Tables("InFactDrv").Columns("Code")}
        RefreshDataSource(cboDriver, ds.Tables("InFactDrv"), "PName", "Code", True)
        Return True
    End Function

    ''' <summary>
    ''' Same filtering as the person combo, applied to the GName goods table.
    ''' </summary>
    Private Sub cboGName_TextUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim Phrase As String = cboGName.Text
        If Not String.IsNullOrWhiteSpace(Phrase) Then
            Dim dv As New DataView(ds.Tables("GName"))
            dv.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(Phrase))
            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code", True)
            ElseIf Not cboGName.DataSource Is ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If
        cboGName.Text = Phrase
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    ''' <summary>
    ''' The left outer join keeps goods that have no matching group, and GGName is null for those.
    ''' As with persons, update mode also keeps inactive goods.
    ''' </summary>
    Private Function FillcboGName(Optional ByVal Criteria As String = Nothing) As Boolean
        Dim cmdtxt = "Select Good.*, GGroups.GGName from Good left outer join GGroups ON Good.GGID=GGroups.ID"
        If Tag <> "Update" Then
            cmdtxt &= " where Good.Active=1"
        End If
        cmdtxt &= " order by Good.GName"
        If Not LoadData(cmdtxt, "GName", ds, cnnAccounting, True) Then Return False
        ds.Tables("GName").PrimaryKey = New DataColumn() {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        Return True
    End Function

    ''' <summary>
    ''' Only persons with a positive MtPercent are loaded. ID, not Code, is both the key and the
    ''' value member here, and AutoComplete is attached instead of a TextUpdate filter.
    ''' </summary>
    Private Function FillcboMtID() As Boolean
        If Tag = "Update" Then
            If Not LoadData("select PName,MtPercent,ID from Persons where MtPercent>0 order by PName", "MtID", ds, cnnAccounting, True) Then Return False
        Else
            If Not LoadData("select PName,MtPercent,ID from Persons where Active=1 and MtPercent>0 order by PName", "MtID", ds, cnnAccounting, True) Then Return False
        End If
        ds.Tables("MtID").PrimaryKey = New DataColumn() {ds.Tables("MtID").Columns("ID")}
        RefreshDataSource(cboMtID, ds.Tables("MtID"), "PName", "ID", True)
        AutoComplete(cboMtID, ds.Tables("MtID"), "PName")
        Return True
    End Function

    Private Function FillcboCName() As Boolean
        If Not LoadData("select CName,ID from Cash order by CName", "CName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboCName, ds.Tables("CName"), "CName", "ID", True)
        ' The last stored choice is read from a registry section named after the invoice kind. On
        ' Error Resume Next ignores any error from reading or applying it and keeps the current
        ' selection, and On Error GoTo 0 turns normal error raising back on.
        On Error Resume Next
        cboCName.SelectedValue = GetRegistryValue(pnlTop.Tag.ToString, "SelectedValue", cboCName.SelectedValue)
        On Error GoTo 0
        Return True
    End Function

    Private Function FillcboStorageName() As Boolean
        If Not LoadData("select SName,ID from Storage order by SName", "StorageName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboCName, ds.Tables("StorageName"), "SName", "ID", True)
        Return True
    End Function

    Private Function FillcboSName() As Boolean
        If Not LoadData("select SName,ID from Storage order by SName", "GoodSelectS", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboSName, ds.Tables("GoodSelectS"), "SName", "ID", True)
        Return True
    End Function

    Private Function FillcboPtName() As Boolean
        If Not LoadData("select PtName,ID from Part order by PtName", "GoodSelectPt", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPtName, ds.Tables("GoodSelectPt"), "PtName", "ID", True)
        Return True
    End Function

    Private Sub txtWDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWDiscount.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The quantity is the product of the first three property values. For example, 2, 3 and 4
        ' give 24. Val turns empty or non-numeric text into 0, so one blank property makes the
        ' quantity 0.
        txtTedad.Text = Val(cboProp1.Text) * Val(cboProp2.Text) * Val(cboProp3.Text)
    End Sub

    Private Sub cboDriver_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDriver.KeyDown
        ' Enter moves focus from the driver combo to the goods combo.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            cboGName.Focus()
        End If
    End Sub

    Private Sub chkDiscount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDiscount.CheckedChanged
        ' AndAlso binds tighter than OrElse, so the strV test applies only to kinds -2 and -22.
        ' For those kinds, the character at index 15 of strV, padded with "0" to 20 characters,
        ' must convert to True; a shorter strV therefore counts as "0". When the whole test fails,
        ' the controls keep their earlier Enabled state.
        If (pnlTop.Tag = -1 OrElse pnlTop.Tag = -11) AndAlso RCheck(CurrentUser_Value, 8002, False) OrElse (pnlTop.Tag = -2 OrElse pnlTop.Tag = -22) AndAlso RCheck(CurrentUser_Value, 8001, False) AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            txtDiscount.Enabled = chkDiscount.Checked
            cboDType.Enabled = chkDiscount.Checked
            btnApplyDiscount.Enabled = chkDiscount.Checked
        End If
        ' Visibility follows the check box whether or not the permission test passed.
        txtDiscount.Visible = chkDiscount.Checked
        cboDType.Visible = chkDiscount.Checked
        btnApplyDiscount.Visible = chkDiscount.Checked
    End Sub
#End Region

End Class
