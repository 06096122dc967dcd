' Shows a report of goods with up to six custom properties and a summed quantity, as of a chosen
' date. MeIni must run first: it loads the goods list and the property captions and flags from
' table Custom, lays out the filter box, fills the property combos and then shows the form.
' btnOK_Click runs stored procedure GoodWithProps with the filter values and fills the grid, while
' dgv_RowsAdded keeps a running total in txtSum. The print handler copies all visible rows, or
' only the selected ones, into table prh of the shared DataSet and passes it to the report. The
' cboGName handlers narrow the goods list as text is typed, and on Enter they resolve the text as
' a code, a special code or a barcode.
Option Compare Text
Imports ZalleNix
Imports ZalleNix.Utility.General
Imports System.Data.SqlClient
Imports System.IO
Public Class frmPropHistory

    ''' <summary>
    ''' Count of filter panels placed so far by MeIni; its parity picks the column for the next
    ''' panel and when a new row starts.
    ''' </summary>
    Dim i = 0
    ''' <summary>
    ''' Shared DataSet for the form: MeIni and the fill methods load Custom, GName and Prop1 to
    ''' Prop6 into it, the print handler builds prh in it, and FormClosed disposes it.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Last trimmed text typed into cboGName, saved on KeyUp and read by DropDownClosed to restore
    ''' what the user typed.
    ''' </summary>
    Dim ComboTxt = String.Empty


    ''' <summary>
    ''' Called each time the form is to be shown, not just once; the Created check keeps the MDI
    ''' parent and the saved form and grid settings from being applied again to an open form.
    ''' </summary>
    Friend Sub MeIni()

        If Not Me.Created Then
            Me.MdiParent = frmMain
            IxneVio.FormSettings(Me, False, 0)
            IxneVio.GridSettings(dgv, False)
        End If

        ' The saved good-filter setting is kept in cboGName.Tag; a non-blank value later decides
        ' whether typing in the combo narrows its list.
        cboGName.Tag = IxneVio.GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)

        If Not FillcboGName(cboGName.Tag) Then Exit Sub

        ' The report date defaults to the date text shown on the main form.
        mskFDate.SelectedDate = frmMain.lblNow.Text

        ' Clearing the grid and the total on each call means a reopened form starts with no
        ' results and with the filter box open.
        dgv.Rows.Clear()
        txtSum.Clear()
        gbxFilter.Visible = True

        ' Table Custom is read from its first row only; each of its Key1 to Key6 columns becomes a
        ' Tag that is later tested as a Boolean, and each Prop1 to Prop6 column becomes a caption.
        If Not IxneVio.LoadData("select * from Custom", "Custom", ds, IxneVio.cnnAccounting, True) _
        Then Exit Sub

        For n = 1 To 6
            ' The same flag and caption go to both the grid column and the matching filter panel,
            ' so a property shown in the filter also has a heading in the results.
            dgv.Columns("Prop" & n).Tag = ds.Tables("Custom").Rows(0)("Key" & n)
            dgv.Columns("Prop" & n).HeaderText = ds.Tables("Custom").Rows(0)("Prop" & n)

            gbxFilter.Controls("pnlProp" & n).Controls("cboProp" & n).Tag = ds.Tables("Custom").Rows(0)("Key" & n)
            gbxFilter.Controls("pnlProp" & n).Controls("lblProp" & n).Text = ds.Tables("Custom").Rows(0)("Prop" & n)
        Next

        ' Base height of the filter box, covering the goods combo and the bottom panel; each new
        ' row of property panels below adds 32.
        gbxFilter.Height = cboGName.Bottom + pnlSBottom.Height + 8
        i = 0


        ' Each block shows property n only when the character at index 6 of strV, padded with
        ' zeros to 20 characters, is at least n and the property's flag is set; the padding keeps
        ' Substring from failing on a short strV.
        If strV.PadRight(20, "0").Substring(6, 1) >= 1 AndAlso cboProp1.Tag Then
            If i Mod 2 = 0 Then
                pnlProp1.Top = cboGName.Bottom + (i / 2 * 32) + 4
                pnlProp1.Left = gbxFilter.Width - pnlProp1.Width - 10
            Else
                pnlProp2.Top = gbxFilter.Controls("pnlProp" & i).Top
                pnlProp1.Left = 12
            End If
            i += 1
            gbxFilter.Controls("pnlProp" & i).Visible = True

            If i Mod 2 <> 0 Then
                gbxFilter.Height += 32
            End If
        End If

        ' Panels fill two columns from the right: an even count puts the panel on the right at row
        ' count/2, and an odd count puts it on the left of the current row. For example, with
        ' properties 1 to 3 shown, panel 1 goes right at cboGName.Bottom+4, panel 2 goes left at
        ' the same height, and panel 3 goes right at cboGName.Bottom+36; the box grows by 64.
        If strV.PadRight(20, "0").Substring(6, 1) >= 2 AndAlso cboProp2.Tag Then
            If i Mod 2 = 0 Then
                pnlProp2.Top = cboGName.Bottom + (i / 2 * 32) + 4
                pnlProp2.Left = gbxFilter.Width - pnlProp2.Width - 10
            Else
                pnlProp2.Top = cboGName.Bottom + ((i - 1) / 2 * 32) + 4
                pnlProp2.Left = 12
            End If
            i += 1
            pnlProp2.Visible = True

            ' After the increment an odd count means this panel opened a new row, so the box gains
            ' one row height.
            If i Mod 2 <> 0 Then
                gbxFilter.Height += 32
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 3 AndAlso cboProp3.Tag Then
            If i Mod 2 = 0 Then
                pnlProp3.Top = cboGName.Bottom + (i / 2 * 32) + 4
                pnlProp3.Left = gbxFilter.Width - pnlProp3.Width - 10
            Else
                pnlProp3.Top = cboGName.Bottom + ((i - 1) / 2 * 32) + 4
                pnlProp3.Left = 12
            End If
            i += 1
            pnlProp3.Visible = True

            If i Mod 2 <> 0 Then
                gbxFilter.Height += 32
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 4 AndAlso cboProp4.Tag Then
            If i Mod 2 = 0 Then
                pnlProp4.Top = cboGName.Bottom + (i / 2 * 32) + 4
                pnlProp4.Left = gbxFilter.Width - pnlProp4.Width - 10
            Else
                pnlProp4.Top = cboGName.Bottom + ((i - 1) / 2 * 32) + 4
                pnlProp4.Left = 12
            End If
            i += 1
            pnlProp4.Visible = True

            If i Mod 2 <> 0 Then
                gbxFilter.Height += 32
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 5 AndAlso cboProp5.Tag Then
            If i Mod 2 = 0 Then
                pnlProp5.Top = cboGName.Bottom + (i / 2 * 32) + 4
                pnlProp5.Left = gbxFilter.Width - pnlProp5.Width - 10
            Else
                pnlProp5.Top = cboGName.Bottom + ((i - 1) / 2 * 32) + 4
                pnlProp5.Left = 12
            End If
            i += 1
            pnlProp5.Visible = True

            If i Mod 2 <> 0 Then
                gbxFilter.Height += 32
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 6 AndAlso cboProp6.Tag Then
            If i Mod 2 = 0 Then
                pnlProp6.Top = cboGName.Bottom + (i / 2 * 32) + 4
                pnlProp6.Left = gbxFilter.Width - pnlProp6.Width - 10
            Else
                pnlProp6.Top = cboGName.Bottom + ((i - 1) / 2 * 32) + 4
                pnlProp6.Left = 12
            End If
            i += 1
            pnlProp6.Visible = True

            If i Mod 2 <> 0 Then
                gbxFilter.Height += 32
            End If
        End If

        ' Grid columns use the same two tests as the filter panels, so a hidden filter property
        ' also stays hidden in the results.
        If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
            If dgv.Columns("Prop1").Tag Then
                dgv.Columns("Prop1").Visible = True
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then
            If dgv.Columns("Prop2").Tag Then
                dgv.Columns("Prop2").Visible = True
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then
            If dgv.Columns("Prop3").Tag Then
                dgv.Columns("Prop3").Visible = True
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then
            If dgv.Columns("Prop4").Tag Then
                dgv.Columns("Prop4").Visible = True
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then
            If dgv.Columns("Prop5").Tag Then
                dgv.Columns("Prop5").Visible = True
            End If
        End If

        If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then
            If dgv.Columns("Prop6").Tag Then
                dgv.Columns("Prop6").Visible = True
            End If
        End If

        ' Property lists are filled in order and stop at the first property whose flag is not set,
        ' so a later property with its flag set still gets no list. Any failed load ends MeIni
        ' before Me.Show.
        If cboProp1.Tag Then
            If Not FillcboProp(1) Then Exit Sub
            If cboProp2.Tag Then
                If Not FillcboProp(2) Then Exit Sub
                If cboProp3.Tag Then
                    If Not FillcboProp(3) Then Exit Sub
                    If cboProp4.Tag Then
                        If Not FillcboProp(4) Then Exit Sub
                        If cboProp5.Tag Then
                            If Not FillcboProp(5) Then Exit Sub
                            If cboProp6.Tag Then
                                If Not FillcboProp(6) Then Exit Sub
                            End If
                        End If

                    End If
                End If
            End If
        End If

        ' Narrowing the goods list while typing is turned on only when the saved filter setting is
        ' not blank.
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

        Dim fs As FontStyle = FontStyle.Regular

        ' The grid font takes the form's font name with a size and a bold or regular style read
        ' from the registry, where a stored 1 means bold.
        If IxneVio.GetRegistryValue("Settings", "FontStyle", 0) = 1 Then
            fs = FontStyle.Bold
        End If

        dgv.Font = New Font(Me.Font.Name, IxneVio.GetRegistryValue("Settings", "FontSize", Me.Font.Size), fs)
        Me.Show()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Settings are saved here by calling FormSettings and GridSettings with True, where MeIni
    ''' loads them by passing False.
    ''' </summary>
    Private Sub frmPrHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.FormSettings(Me, True, 0)
        IxneVio.GridSettings(dgv, True)
        ds.Dispose()
    End Sub


    ''' <summary>
    ''' Both total boxes are reformatted on every change, so values written as raw numbers show up
    ''' in currency format.
    ''' </summary>
    Private Sub txtSumTedad_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged, txtTotal.TextChanged
        IxneVio.FormatCur(sender, False, False)
    End Sub

    Private Sub dgvGHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        IxneVio.Radif(sender, False)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Each added row adds its Tedad value to txtSum. Commas are removed first because txtSum holds
    ''' formatted text, and without that Val would stop at the first comma, so "1,250" plus 30 gives
    ''' 1280 rather than 31.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        IxneVio.SelRow(sender, e.RowIndex)
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", ""))
    End Sub

    ''' <summary>
    ''' While the filter box is open, the toolstrip and bottom panel are disabled and Escape
    ''' triggers btnCancel; once it is hidden, Escape closes the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' The date is checked before anything is cleared, so a bad date leaves the previous results on
    ''' screen.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        txtSum.Clear()
        txtTotal.Clear()
        dgv.Rows.Clear()

        IxneVio.MouseWait()

        Dim dt As New DataTable

        Using cmd As New SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "GoodWithProps"

            ' Each of the six property combos is sent as trimmed text, so an empty combo goes to
            ' the procedure as an empty string. The good goes as its selected Code value.
            cmd.Parameters.AddWithValue("@IDate", mskFDate.SelectedDate)
            cmd.Parameters.AddWithValue("@GCode", cboGName.SelectedValue)

            cmd.Parameters.AddWithValue("@Prop1", cboProp1.Text.Trim)
            cmd.Parameters.AddWithValue("@Prop2", cboProp2.Text.Trim)
            cmd.Parameters.AddWithValue("@Prop3", cboProp3.Text.Trim)
            cmd.Parameters.AddWithValue("@Prop4", cboProp4.Text.Trim)
            cmd.Parameters.AddWithValue("@Prop5", cboProp5.Text.Trim)
            cmd.Parameters.AddWithValue("@Prop6", cboProp6.Text.Trim)

            cmd.Connection = IxneVio.cnnAccounting

            dt.Load(cmd.ExecuteReader())
        End Using


        For Each dr As DataRow In dt.Rows
            ' Each result is added at the end of the grid, with the row number first, followed by
            ' code, name, the six properties and the summed quantity. Each insert fires RowsAdded,
            ' which adds to txtSum.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("GName"), dr("Prop1"), dr("Prop2"), dr("Prop3"), dr("Prop4"), dr("Prop5"), dr("Prop6"), dr("sumTedad"))
        Next

        IxneVio.MouseUnWait()

        ' The rows are numbered in the order the procedure returns them and then sorted by name.
        dgv.Sort(dgv.Columns("GName"), System.ComponentModel.ListSortDirection.Ascending)

        ' dgv.Tag holds a fixed text prefix plus the report date; it is used as the Filter
        ' parameter when printing and in the log entries.
        dgv.Tag = " تا " & mskFDate.SelectedDate

        gbxFilter.Visible = False

        InsertToLog("مشاهده ی گزارش " + Text + " " + dgv.Tag, LogType.Reports)
    End Sub

    ''' <summary>
    ''' Refresh repeats the last query using the filter values still held in the filter box
    ''' controls.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        btnOK_Click(sender, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Handles both print menu items; sender tells whether all visible rows or only the selected
    ''' visible rows are printed.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click


        ' The report folder comes from the directory of the FarsCS database file minus its last
        ' five characters. For example, C:\App\Data becomes C:\App, and the report folder is then
        ' C:\App\Reports.
        Dim cs = New SqlConnectionStringBuilder(IxneVio.GetConnString("FarsCS"))

        Dim RepPath As String = Path.GetDirectoryName(cs.AttachDBFilename)

        RepPath = RepPath.Substring(0, RepPath.Length - 5)

        ' Sets up table prh in ds, with every column as a string, for the loops below to fill.
        PrintTable(ds, "prh", {"Code|String", "GName|String", "Prop1|String", "Prop2|String", "Prop3|String", "Prop4|String", "Prop5|String", "Prop6|String", "Tedad|String"})

        If sender Is mnuAllRows Then

            ' Rows hidden by searching are skipped. Code has its commas removed, and Tedad is
            ' reformatted with the pattern ###,0.####, so 1234.5 prints as 1,234.5 and 1000 as
            ' 1,000.
            For Each dgvr As DataGridViewRow In dgv.Rows
                If dgvr.Visible Then
                    ds.Tables("prh").Rows.Add(dgvr.Cells("Code").Value.ToString.Replace(",", ""), dgvr.Cells("GName").Value.ToString,
                                          dgvr.Cells("Prop1").Value.ToString, dgvr.Cells("Prop2").Value.ToString, dgvr.Cells("Prop3").Value.ToString,
                                          dgvr.Cells("Prop4").Value.ToString, dgvr.Cells("Prop5").Value.ToString, dgvr.Cells("Prop6").Value.ToString,
                                          Format(Val(dgvr.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"))
                End If
            Next

            ' Report parameters are passed as one string of name=value pairs joined by '&'. The
            ' total is txtSum as shown, and the six property captions become the column headings.
            frmCReporting.Reporting(RepPath & "\Reports", "prh", ds.Tables("prh"),
                                    "IDate=" + frmMain.lblNow.Text + "&GName=" + Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text +
                                                                                                "&Prop1=" + dgv.Columns("Prop1").HeaderText +
                                                                                                "&Prop2=" + dgv.Columns("Prop2").HeaderText +
                                                                                                "&Prop3=" + dgv.Columns("Prop3").HeaderText +
                                                                                                "&Prop4=" + dgv.Columns("Prop4").HeaderText +
                                                                                                "&Prop5=" + dgv.Columns("Prop5").HeaderText +
                                                                                                "&Prop6=" + dgv.Columns("Prop6").HeaderText)
        Else
            ' For a selection the total is worked out again in txtSum.Tag from the selected
            ' visible rows only, because txtSum covers every row.
            txtSum.Tag = 0

            For Each dgvr As DataGridViewRow In dgv.Rows
                If dgvr.Visible Then
                    If dgvr.Selected Then

                        ds.Tables("prh").Rows.Add(dgvr.Cells("Code").Value.ToString.Replace(",", ""), dgvr.Cells("GName").Value.ToString,
                                          dgvr.Cells("Prop1").Value.ToString, dgvr.Cells("Prop2").Value.ToString, dgvr.Cells("Prop3").Value.ToString,
                                          dgvr.Cells("Prop4").Value.ToString, dgvr.Cells("Prop5").Value.ToString, dgvr.Cells("Prop6").Value.ToString,
                                          Format(Val(dgvr.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"))
                        txtSum.Tag += Val(dgvr.Cells("Tedad").Value.ToString.Replace(",", ""))
                    End If
                End If
            Next

            frmCReporting.Reporting(RepPath & "\Reports", "prh", ds.Tables("prh"),
                                    "IDate=" + frmMain.lblNow.Text + "&GName=" + Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####") +
                                                                                                "&Prop1=" + dgv.Columns("Prop1").HeaderText +
                                                                                                "&Prop2=" + dgv.Columns("Prop2").HeaderText +
                                                                                                "&Prop3=" + dgv.Columns("Prop3").HeaderText +
                                                                                                "&Prop4=" + dgv.Columns("Prop4").HeaderText +
                                                                                                "&Prop5=" + dgv.Columns("Prop5").HeaderText +
                                                                                                "&Prop6=" + dgv.Columns("Prop6").HeaderText)


        End If


        InsertToLog("چاپ گزارش " + Text + " " + dgv.Tag, LogType.Reports)
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        IxneVio.Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        IxneVio.Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkFactor_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkProp1_CheckedChanged(sender As Object, e As EventArgs)
        ' The property index is the last character of the check box's name, so chkProp3 enables
        ' cboProp3 in pnlProp3; this works only for one-digit suffixes.
        gbxFilter.Controls("pnlProp" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cboProp" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub

    Private Sub chkGGID_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGGID_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub


    ''' <summary>
    ''' Loads goods whose SID is greater than 0, ordered by name, into table GName, and binds them
    ''' to cboGName with GName displayed and Code as the value. Code is set as the table's primary
    ''' key.
    ''' </summary>
    Private Function FillcboGName(ByVal FilterColName As Object) As Boolean

        If Not IxneVio.LoadData("select Code,GName,ID,SpecialCode from Good where SID>0 order by GName", "GName", ds, IxneVio.cnnAccounting, True) Then Return False

        ds.Tables("GName").PrimaryKey = {ds.Tables("GName").Columns("Code")}

        IxneVio.RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)

        Return True
    End Function

    ''' <summary>
    ''' Runs after each edit: it rebinds the combo to the goods whose display text contains the
    ''' typed text. When nothing matches it falls back to the full table, or keeps the full table if
    ''' already bound, so the list never goes empty.
    ''' </summary>
    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim SelTxt = cboGName.Text
        If Not String.IsNullOrWhiteSpace(SelTxt) Then
            Dim dv As New DataView(ds.Tables("GName"))
            ' Single quotes are doubled and wildcard and bracket characters are enclosed in brackets
            ' so the typed text cannot break the filter expression.
            dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(SelTxt), cboGName.DisplayMember)

            If dv.Count > 0 Then
                IxneVio.RefreshDataSource(cboGName, dv, cboGName.DisplayMember, cboGName.ValueMember, True)
            ElseIf Not cboGName.DataSource Is ds.Tables("GName") Then
                IxneVio.RefreshDataSource(cboGName, ds.Tables("GName"), cboGName.DisplayMember, cboGName.ValueMember, True)
            End If
        Else
            IxneVio.RefreshDataSource(cboGName, ds.Tables("GName"), cboGName.DisplayMember, cboGName.ValueMember, True)

        End If
        ' Rebinding resets the combo's text, so the typed text and the caret at its end are put
        ' back.
        cboGName.Text = SelTxt
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    ''' <summary>
    ''' Numeric text is left alone because it may be a code resolved on Enter. Otherwise, closing
    ''' the list without picking an item clears the selection and puts back the typed text.
    ''' </summary>
    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboGName.DropDownClosed
        If IsNumeric(ComboTxt) Then Exit Sub

        If cboGName.SelectedItem Is Nothing Then
            cboGName.SelectedIndex = -1
            cboGName.Text = ComboTxt
        End If
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboGName.KeyUp
        ComboTxt = sender.Text.Trim()
    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        IxneVio.Sel(sender)
    End Sub

    ''' <summary>
    ''' Trims the text on leaving; blank text also clears the selection so no stale good is kept.
    ''' </summary>
    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        sender.Text = sender.Text.Trim()
        If String.IsNullOrWhiteSpace(sender.Text) Then
            sender.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        'Prevent DropDown for enter KeyValue(13);Escape KeyValue(27);atl KeyValue(18);
        If Not IsTypingKey(e.KeyCode) Then Exit Sub
        ' Typing keys open the list so the narrowed matches are visible while typing.
        sender.DroppedDown = True
    End Sub

    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        ' On Enter the text is matched in order: first as a numeric Code, then as SpecialCode,
        ' then as a barcode. Each step runs only if the earlier ones selected nothing, and each
        ' rebinds the full goods table first if a narrowed view is bound.
        Dim ActV As Object, strFilter As String
        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            cboGName.Text = cboGName.Text.Trim()
            ActV = cboGName.Text
            If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                If Not cboGName.DataSource Is ds.Tables("GName") Then
                    IxneVio.RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                End If
                ' IsNumeric also accepts text such as 1.5 or 1e3, so only text that parses as a
                ' whole Long is used as a Code.
                If Long.TryParse(ActV, Nothing) Then cboGName.SelectedValue = CLng(ActV)
            End If

            If IsNothing(cboGName.SelectedValue) Then
                ' Quotes in the text are doubled so it stays a single literal inside the Select
                ' filter.
                strFilter = String.Format("SpecialCode = '{0}'", ActV.ToString().Replace("'", "''"))
                Dim dra() As DataRow = ds.Tables("GName").Select(strFilter)
                If dra.Length > 0 Then
                    If Not cboGName.DataSource Is ds.Tables("GName") Then
                        IxneVio.RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    End If
                    cboGName.SelectedValue = dra(0)("Code")
                End If
            End If

            ' The barcode lookup runs only when the character at index 13 of padded strV converts
            ' to True. The barcode's GID is then matched against the goods table's ID column.
            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                    cmd.Parameters.AddWithValue("@BarCode", ActV)
                    cmd.Connection = IxneVio.cnnAccounting
                    Dim id As Object = cmd.ExecuteScalar

                    ' ExecuteScalar gives Nothing when no barcode row exists and DBNull when GID
                    ' is null; both leave the selection empty.
                    If Not IsDBNull(id) AndAlso Not IsNothing(id) Then
                        strFilter = $"ID = {id}"
                        Dim dra() As DataRow = ds.Tables("GName").Select(strFilter)
                        If Not cboGName.DataSource Is ds.Tables("GName") Then
                            IxneVio.RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        End If
                        If dra.Length > 0 Then
                            cboGName.SelectedValue = dra(0)("Code")
                        End If
                    End If
                End Using
            End If

        End If
        ' Focus moves on even when no good matched the text.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Loads the distinct, non-blank values of column PropN from IVHistory into table PropN and
    ''' binds them as the list of the matching cboPropN. PropIndex is an Integer, so only digits go
    ''' into the SQL text. The list has no value member, so the procedure receives the combo's text.
    ''' </summary>
    Private Function FillcboProp(ByVal PropIndex As Integer) As Boolean
        Dim sql As String = $"select Distinct(Prop{PropIndex}) from IVHistory where IsNull(Prop{PropIndex},'')<>''"
        If Not IxneVio.LoadData(sql, "Prop" & PropIndex, ds, IxneVio.cnnAccounting, True) Then Return False

        IxneVio.RefreshDataSource(gbxFilter.Controls("pnlProp" & PropIndex).Controls("cboProp" & PropIndex), ds.Tables("Prop" & PropIndex), "Prop" & PropIndex, String.Empty, True)

        Return True

    End Function

End Class
