' Shows a grid of goods that can be browsed, edited, deleted and queried for stock, either as an
' MDI child or as a modal picker that returns OK when a row is chosen. MeIni reads permissions,
' loads the lookup tables into the shared DataSet before binding each combo, and restores saved
' settings. The IsModal flag set by the constructor decides whether double-click and Space select
' a row or open its history. Edits go through frmGoodInsert, which receives this form and a good
' ID, or 0 for a new good.
Option Compare Text

Imports System.Data.SqlClient
Imports ZalleNix.Utility

Partial Public Class frmGood
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below bind to whatever grid is assigned
    ''' here.
    ''' </summary>
    Public WithEvents dgv As DataGridView

    ''' <summary>
    ''' The Part, Storage and GGroups tables share this DataSet, and the combos bind to its
    ''' tables (Mono's ComboBox does not follow "Table.Column" paths into a DataSet). Each table
    ''' must therefore be loaded before its combo is bound.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Declared without a type, so it is an Object holding a Boolean; later event handlers read it
    ''' to switch between picker and browser behaviour.
    ''' </summary>
    Public IsModal = False
    Dim GNameTxt As String = String.Empty

    Sub New()
        InitializeComponent()
        MeIni()
    End Sub

    ''' <summary>
    ''' Passing True makes the form centre on screen instead of joining the MDI parent, and turns on
    ''' the picker behaviour.
    ''' </summary>
    Sub New(ByVal showModal As Boolean)
        InitializeComponent()
        IsModal = showModal
        MeIni(showModal)
    End Sub

    Friend Sub MeIni(Optional ByVal showModal As Boolean = False)
        ' When the permission check fails, setup stops here, so no data is loaded and no combo is
        ' bound.
        If Not RCheck(CurrentUser_Value, 20, True) Then Exit Sub

        If showModal Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.MdiParent = frmMain
            FormSettings(Me, False, 0)
        End If

        GridSettings(dgv, False)

        ' The string is padded with "0" so that a string shorter than 14 characters reads its 14th
        ' character as "0" and leaves the button disabled.
        If strV.PadRight(20, "0").Substring(13, 1) Then btnBarCode.Enabled = True

        ' The union adds a row with a null ID to the list, so the combo can hold a no-part
        ' selection.
        If Not LoadData("select '-- هیچکدام --' PtName, null ID union select PtName,ID from Part order by PtName", "Part", ds, cnnAccounting, True) Then Return
        cboPtName.DataSource = ds.Tables("Part")
        cboPtName.DisplayMember = "PtName"
        cboPtName.ValueMember = "ID"

        If Not LoadData("select '-- هیچکدام --' SName, null ID union select SName,ID from Storage order by SName", "Storage", ds, cnnAccounting, True) Then Return
        cboSName.DataSource = ds.Tables("Storage")
        cboSName.DisplayMember = "SName"
        cboSName.ValueMember = "ID"

        If LoadData("select GGName,ID from GGroups order by GGName", "GGroups", ds, cnnAccounting, True) = False Then Exit Sub

        RefreshDataSource(lbxGGroups, ds.Tables("GGroups"), "GGName", "ID", True)

        mskIDate.SelectedDate = frmMain.lblNow.Text

        ' The saved good filter is kept in Tag so that FillcboGName and the TextUpdate handler
        ' attached below can both reach it.
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        cboDescription.SelectedIndex = 0

        chkQuantity.Checked = GetRegistryValue(Me.Name, chkQuantity.Name, False)
        chkRial.Checked = GetRegistryValue(Me.Name, chkRial.Name, False)
        chkZero.Checked = GetRegistryValue(Me.Name, chkZero.Name, True)

        Dim fs As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        ' The font size falls back to the form's own size when no size is stored.
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), fs)

        ' The TextUpdate handler is attached only when a saved filter exists.
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

    End Sub

    Private Sub frmGood_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves with True on every close, even though MeIni only restores settings for non-modal
        ' forms.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgvGood_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If IsModal Then
            ' In modal mode a double-click acts like pressing Space, so the form closes with OK.
            dgv_KeyDown(Nothing, New KeyEventArgs(Keys.Space))
        Else
            ' A RowIndex of -1 means the header was double-clicked, so no history is opened.
            If e.RowIndex > -1 Then btnGHistory_Click(btnGHistory, New EventArgs)
        End If
    End Sub

    Private Sub dgvGood_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmGoodInsert.Tag = "Insert"
        frmGoodInsert.MeIni(Me, 0)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If IsModal Then DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        frmGoodInsert.Tag = "Update"
        frmGoodInsert.MeIni(Me, dgv.SelectedRows(0).Cells("ID").Value)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub

        Dim GID = dgv.SelectedRows(0).Cells("ID").Value
        ' Only the action, the ID and the last flag are passed. A result below 1 stops the method
        ' before the log entry and the row removal.
        If stpGood(TriAction.Delete, , , , , , , , , , , , , , , , , , , , , , , , , , , , , , , , , , , , 0, GID, True) < 1 Then Exit Sub

        InsertToLog("حذف کالای " + dgv.SelectedRows(0).Cells("Gname").Value, 17)

        dgv.Rows.Remove(dgv.SelectedRows(0))

        ' Row numbers are recomputed after the removal so they stay consecutive.
        Radif(dgv, False)
    End Sub

    Private Sub btnQuantity_Click(sender As Object, e As EventArgs) Handles btnQuantity.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' Rows with no storage name are skipped, and the same check guards the history button.
        If String.IsNullOrWhiteSpace(Convert.ToString(dgv.SelectedRows(0).Cells("SName").Value)) Then Exit Sub

        Dim q As Double
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandText = "select sum(Tedad) from vewIVHistory where Main=1 and GID=@GID and IDate<=@IDate and SID>0"
            cmd.Parameters.AddWithValue("@GID", dgv.SelectedRows(0).Cells("ID").Value.ToString)
            cmd.Parameters.AddWithValue("@IDate", frmMain.lblNow.Text)
            cmd.Connection = cnnAccounting
            ' When no rows match, SUM gives DBNull, whose ToString is empty, and Val returns 0,
            ' which leads to the zero-stock message.
            q = Val(cmd.ExecuteScalar().ToString)
        End Using

        InsertToLog("مشاهده ی موجودی کالای " + dgv.SelectedRows(0).Cells("Gname").Value, 17)

        If q = 0 Then
            MsgBox("کل موجودی این کالا 0 است", MsgBoxStyle.Information, "موجودی کالا")
        Else
            If dgv.SelectedRows(0).Cells("Ratio").Value > 1 Then
                ' Splits the total into whole packs and leftover units, for example q=25 with
                ' Ratio=12 gives 25\12=2 packs and 25 Mod 12=1 unit.
                MsgBox("کل موجودی این کالا " + q.ToString + " است" + vbCrLf + vbCrLf + _
                       "معادل " + CType(q \ dgv.SelectedRows(0).Cells("Ratio").Value.ToString.Replace(",", ""), String) + " " + dgv.SelectedRows(0).Cells("WUnit").Value.ToString + " " + dgv.SelectedRows(0).Cells("Ratio").Value.ToString + " تایی و " + CStr(q Mod dgv.SelectedRows(0).Cells("Ratio").Value.ToString) + " " + dgv.SelectedRows(0).Cells("RUnit").Value.ToString, _
                       MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
            Else
                MsgBox("کل موجودی این کالا " + q.ToString + " است", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxRight, "حسابداری نمونه")
            End If

        End If

    End Sub

    Private Sub btnGHistory_Click(sender As Object, e As EventArgs) Handles btnGHistory.Click

        If dgv.SelectedRows.Count < 1 OrElse String.IsNullOrWhiteSpace(dgv.SelectedRows(0).Cells("SName").Value.ToString) Then Exit Sub

        ' The history form is keyed by the Code column, not by ID.
        frmGHistory.MeIni(dgv.SelectedRows(0).Cells("Code").Value)
        frmGHistory.BringToFront()

    End Sub

    Private Sub dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv.KeyDown
        ' Space selects a row only in picker mode. In browse mode, key presses are ignored here.
        If Not IsModal Then Exit Sub

        If (e.KeyCode = Keys.Space) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        End If

    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 runs the search button from inside the grid in both modes.
        If (e.KeyCode = Keys.F3) Then btnSearch.PerformClick()
    End Sub

End Class
