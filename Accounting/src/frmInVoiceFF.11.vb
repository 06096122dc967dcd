' Event handlers and helpers for the invoice form: removing rows and whole invoices, suggesting
' invoice codes, loading and type-ahead filtering of lookup combos, and unlocking the discount
' controls. pnlTop.Tag holds the invoice kind (-1, -11, -2 or -22), and it selects counters,
' permission codes, SQL filters and registry keys. Me.Tag holds the mode, "Insert" or "Update",
' and the Fill methods load more rows in Update mode. Every lookup list is a table in the shared
' DataSet ds, and each TextUpdate filter only works after its Fill method has bound the combo.
' Option Compare Text makes all these string comparisons ignore case.
Option Compare Text

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

#Region "Options"

    Private Sub mnuRemoveRow_Click(sender As System.Object, e As System.EventArgs) _
    Handles mnuRemoveRow.Click
        ' Nothing is removed when any guard fails, including when the selected row is already
        ' hidden because it was marked for deletion.
        If CYear = False Then Exit Sub
        If Not pnlTop.Enabled Then Exit Sub
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        If Not dgv.SelectedRows(0).Visible Then Exit Sub

        Dim LastQuantity As String
        Dim cmdCheck

        '===== Check Last Quantity
        If ((pnlTop.Tag) = -1 Or (pnlTop.Tag) = -11) And Me.Tag = "Update" Then
            If Not CheckDate(mskIDate) Then Exit Sub
            cmdCheck = New SqlClient.SqlCommand("select IDate from Sanad where ID=@ID", cnnAccounting)
            Using cmdCheck
                cmdCheck.Parameters.AddWithValue("@ID", txtSanadID.Text)
                ' Val turns the scalar into a number, so a null or non-numeric result becomes 0
                ' before it is stored as a string.
                LastQuantity = Val(cmdCheck.ExecuteScalar)
            End Using
            If QuantityCheckFF(Me, Me.Tag, "Update", mskIDate.SelectedDate, 0, dgv.SelectedRows(0).Cells("GName").Value, _
                               dgv.SelectedRows(0).Cells("GID").Value, dgv.SelectedRows(0).Cells("SID").Value, _
                               dgv.SelectedRows(0).Cells("SID").Value, LastQuantity, dgv.SelectedRows(0).Cells("IVHID").Value, _
                               dgv.SelectedRows(0).Cells("Prop1").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop1").OwningColumn.Tag, _
                               dgv.SelectedRows(0).Cells("Prop2").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop2").OwningColumn.Tag, _
                               dgv.SelectedRows(0).Cells("Prop3").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop3").OwningColumn.Tag, _
                               dgv.SelectedRows(0).Cells("Prop4").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop4").OwningColumn.Tag, _
                               dgv.SelectedRows(0).Cells("Prop5").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop5").OwningColumn.Tag, _
                               dgv.SelectedRows(0).Cells("Prop6").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop6").OwningColumn.Tag, _
                               dgv.SelectedRows(0).Cells("Prop1").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop2").Value.ToString.Trim, _
                               dgv.SelectedRows(0).Cells("Prop3").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop4").Value.ToString.Trim, _
                               dgv.SelectedRows(0).Cells("Prop5").Value.ToString.Trim, dgv.SelectedRows(0).Cells("Prop6").Value.ToString.Trim) < 0 Then Exit Sub
        End If
        ' A saved row with no RState is only marked "Delete" and hidden, so the later save can
        ' delete it from the database. Because the row is not really removed, dgv_RowsRemoved is
        ' called by hand to run the same follow-up work a real removal triggers. New rows, or rows
        ' that already have an RState, are removed outright.
        If Me.Tag = "Update" AndAlso dgv.SelectedRows(0).Cells("RState").Value = Nothing Then
            dgv.SelectedRows(0).Cells("RState").Value = "Delete"
            dgv.SelectedRows(0).Visible() = False
            dgv_RowsRemoved(dgv, New DataGridViewRowsRemovedEventArgs(dgv.SelectedRows(0).Index, 1))
        Else
            dgv.Rows.Remove(dgv.SelectedRows(0))
        End If

        ' The whole-invoice prompt appears only for a saved invoice once no row is left displayed,
        ' which happens when the last visible row has been hidden or removed.
        If Me.Tag = "Insert" OrElse dgv.FirstDisplayedScrollingRowIndex > -1 Then Exit Sub
        ' The prompt is a Yes/No question whose default button is No, so pressing Enter keeps the
        ' invoice.
        If MsgBox("آیا فاکتور حذف شود؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo _
                  Or MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No _
            Then Exit Sub

        ' Each invoice kind needs its own right, and for -1 and -2 the bnf checkbox also picks the
        ' right. When pnlBottom.Tag is false, kind -2 checks 50003 and kind -1 checks no right.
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

        ' The invoice is deleted through its Sanad ID. A positive result clears Me.Tag before
        ' Close, so the form no longer reports Update mode while it closes.
        If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False) > 0 Then
            Me.Tag = ""
            Me.Close()
        End If
    End Sub

    Private Sub rdbPermanent_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdbPermanent.CheckedChanged
        ' Choosing permanent gives the bottom panel a teal palette with black text, and choosing
        ' temporary switches it to black with white text.
        pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Teal
        pnlBottom.ForeColor = Color.Black
    End Sub

    Private Sub rdbTemporary_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdbTemporary.CheckedChanged
        pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Black
        pnlBottom.ForeColor = Color.White

    End Sub

#End Region

#Region "Common Functions"

    ''' <summary>
    ''' The suggested code is a base value plus a per-kind counter, and pnlBottom.Tag selects the
    ''' alternate counter for -1 and -2. With the Reset setting, numbering restarts per date: if the
    ''' highest code that day is 41 and the counter is 1, the result is 42. A day with no invoices
    ''' gives 0 + 1 = 1.
    ''' </summary>
    Public Function GetLastCode(Optional ByVal max As Boolean = False) As ULong
        ' Counter starts at 0 and stays 0 for an unknown kind, and the clamp below then raises it
        ' to 1.
        Dim Counter As Object = 0
        Select Case pnlTop.Tag
            Case -1
                Counter = IFPCounter
                If pnlBottom.Tag Then Counter = IFCounter
            Case -11
                Counter = OFMCounter
            Case -2
                Counter = OFPCounter
                If pnlBottom.Tag Then Counter = OFCounter
            Case -22
                Counter = IFMCounter
        End Select

        ' A counter of zero or less would repeat or go below the existing code, so it is forced to
        ' 1.
        If Counter <= 0 Then Counter = 1

        If CBool(GetRegistryValue("Settings", "Reset", False)) Then
            Dim q As Object = Nothing
            Using q1 As New SqlClient.SqlCommand
                ' The selected date is placed into the SQL as text, so the match depends on it
                ' having the same format as Sanad.IDate.
                q1.CommandText = String.Format("select Max(InVoice.Code) from InVoice inner join Sanad ON InVoice.SanadID=Sanad.ID where Sanad.IDate='{0}' and InVoice.DID={1}", mskIDate.SelectedDate, pnlTop.Tag)
                q1.Connection = cnnAccounting
                q = q1.ExecuteScalar
            End Using
            If IsNothing(q) OrElse IsDBNull(q) Then q = 0
            Return q + Counter
        Else
            ' Without Reset, max=True builds on MaxCode. For example, MaxCode 57 with counter 3
            ' gives 57 + 3 - 1 = 59.
            If max Then
                Return (MaxCode("InVoice", cnnAccounting, pnlTop.Tag) + Counter - 1)
            Else
                ' Otherwise the base is the code of the row of this kind with the highest ID,
                ' which is the most recently inserted one, not the largest code. A base of 12 with
                ' counter 1 gives 13.
                Dim q As Object = Nothing
                Using q1 As New SqlClient.SqlCommand
                    q1.CommandText = String.Format("SELECT TOP(1) Code FROM InVoice WHERE DID={0} ORDER BY ID DESC", pnlTop.Tag)
                    q1.Connection = cnnAccounting
                    q = q1.ExecuteScalar
                End Using
                If IsNothing(q) OrElse IsDBNull(q) Then q = 0
                Return q + Counter
            End If
        End If
    End Function

    Private Sub btnCode_Click(sender As System.Object, e As System.EventArgs) Handles btnCode.Click
        ' The button always asks for the max-based suggestion.
        txtCode.Text = GetLastCode(True)
    End Sub

    Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
        frmImport.MeIni(Me)
    End Sub

#End Region

    '============================== FillCombo ================================
#Region "Fill Combo"

    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        ' An empty ValueMember means FillcboPName has not bound the combo yet, so there is nothing
        ' to filter.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub

        Dim s = cboPName.Text

        If Not String.IsNullOrWhiteSpace(s) Then
            Dim dv = New DataView(ds.Tables("InFactP"))
            ' EscapeLike is applied to the typed text before it goes into the LIKE pattern, and
            ' the pattern matches anywhere in the name.
            dv.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(s))
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code", True)
            ElseIf Not cboPName.DataSource Is ds.Tables("InFactP") Then
                RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
        End If

        ' Rebinding replaces the combo text, so the typed text is put back and the caret is moved
        ' to its end.
        cboPName.Text = s
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPName(Optional ByVal FilterColName As String = Nothing) As Boolean
        Dim q
        q = "select * from Persons "
        ' Update mode also loads inactive persons, so a person already stored on the invoice can
        ' still be shown.
        If Me.Tag <> "Update" Then q += "where Active=1 "
        q += "order by PName"
        If Not LoadData(q, "InFactP", ds, cnnAccounting, True) Then Return False
        ' Code becomes the primary key, so rows can be found by the combo's value with Rows.Find.
        ds.Tables("InFactP").PrimaryKey = New DataColumn() {ds.Tables("InFactP").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("InFactP"), "PName", "Code", True)
        Return True

    End Function

    Private Function FillcboDriver() As Boolean
        Dim q
        q = "select * from Persons WHERE IsDriver=1 "
        If Me.Tag <> "Update" Then q += "AND Active=1 "
        q += "order by PName"
        If Not LoadData(q, "InFactDrv", ds, cnnAccounting, True) Then Return False
        ds.Tables("InFactDrv").PrimaryKey = New DataColumn() {ds.Tables("InFactDrv").Columns("Code")}
        RefreshDataSource(cboDriver, ds.Tables("InFactDrv"), "PName", "Code", True)
        Return True

    End Function

    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        ' This works the same way as cboPName_TextUpdate, using the goods table and GName.
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub

        Dim s = cboGName.Text

        If Not String.IsNullOrWhiteSpace(s) Then
            Dim dv = New DataView(ds.Tables("GName"))
            dv.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(s))
            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code", True)
            ElseIf Not cboGName.DataSource Is ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If

        cboGName.Text = s
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    Private Function FillcboGName(Optional ByVal Criteria As String = Nothing) As Boolean
        Dim q
        q = "Select Good.*, GGroups.GGName from Good left outer join GGroups ON Good.GGID=GGroups.ID"
        ' As with persons, inactive goods are loaded only in Update mode. The left join keeps
        ' goods that have no group, and their GGName is null.
        If Me.Tag <> "Update" Then q += " where Good.Active=1"
        q += " order by Good.GName"
        If Not LoadData(q, "GName", ds, cnnAccounting, True) Then Return False
        ds.Tables("GName").PrimaryKey = New DataColumn() {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        Return True
    End Function

    Private Function FillcboMtID() As Boolean

        If Me.Tag = "Update" Then
            ' The list keeps only persons with a positive MtPercent, and Update mode also includes
            ' inactive ones. The table is keyed on ID, not Code.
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

        ' The last cash box saved for this invoice kind is restored from the registry. Errors are
        ' ignored, so a stale or unreadable value leaves the current selection.
        On Error Resume Next
        cboCName.SelectedValue = GetRegistryValue(pnlTop.Tag.ToString, "SelectedValue", cboCName.SelectedValue)
        On Error GoTo 0

        Return True
    End Function

    Private Function FillcboStorageName() As Boolean
        If Not LoadData("select SName,ID from Storage order by SName", "StorageName", ds, cnnAccounting, True) Then Return False
        ' Storage names are bound to cboCName, which replaces any cash list shown in that combo.
        RefreshDataSource(cboCName, ds.Tables("StorageName"), "SName", "ID", True)
        Return True
    End Function

    Private Function FillcboSName() As Boolean
        ' Storage is loaded again into a separate table, GoodSelectS, so cboSName has its own data
        ' source.
        If Not LoadData("select SName,ID from Storage order by SName", "GoodSelectS", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboSName, ds.Tables("GoodSelectS"), "SName", "ID", True)
        Return True
    End Function

    Private Function FillcboPtName() As Boolean
        If Not LoadData("select PtName,ID from Part order by PtName", "GoodSelectPt", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPtName, ds.Tables("GoodSelectPt"), "PtName", "ID", True)
        Return True
    End Function

#End Region

    Private Sub txtWDiscount_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtWDiscount.TextChanged
        ' The discount text is reformatted as currency on every change.
        FormatCur(sender, False, True)
    End Sub

    Private Sub btnCalc_Click(sender As System.Object, e As System.EventArgs) Handles btnCalc.Click
        ' Val reads only the leading number of each property, so non-numeric text counts as 0. For
        ' example, 2, 3 and 4 give 24, and one blank property gives 0.
        txtTedad.Text = Val(cboProp1.Text) * Val(cboProp2.Text) * Val(cboProp3.Text)
    End Sub

    Private Sub cboDriver_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboDriver.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboGName.Focus()
        End If
    End Sub

    Private Sub chkDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles chkDiscount.CheckedChanged
        ' AndAlso binds tighter than OrElse. Kinds -1 and -11 need right 8002. Kinds -2 and -22
        ' need right 8001, and also need the character at index 15 of strV to be true. Padding
        ' strV with "0" to 20 characters makes index 15 always exist and treats a short string as
        ' off.
        If ((pnlTop.Tag) = -1 Or (pnlTop.Tag) = -11) AndAlso RCheck(CurrentUser_Value, 8002L, False) OrElse _
           ((pnlTop.Tag) = -2 Or (pnlTop.Tag) = -22) AndAlso RCheck(CurrentUser_Value, 8001L, False) AndAlso _
           strV.PadRight(20, "0").Substring(15, 1) Then
            ' The enabled state changes only when permission is granted, so without permission the
            ' controls keep their previous enabled state.
            txtDiscount.Enabled = chkDiscount.Checked
            cboDType.Enabled = chkDiscount.Checked
            btnApplyDiscount.Enabled = chkDiscount.Checked
        End If
        ' Visibility always follows the checkbox, whatever the permission.
        txtDiscount.Visible = chkDiscount.Checked
        cboDType.Visible = chkDiscount.Checked
        btnApplyDiscount.Visible = chkDiscount.Checked
    End Sub

End Class
