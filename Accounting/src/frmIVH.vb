Option Compare Text

Imports Microsoft.Win32
Imports System.IO
Imports System.Data.SqlClient
Imports ZalleNix.Utility

''' <summary>
''' Lists IVHistory totals grouped by good, person or date. MeIni prepares the filter box.
''' btnOK_Click turns the filter into the SQL query, and btnRefresh_Click loads its result into the
''' grid. dgv_RowsAdded keeps the totals boxes up to date, and the print handlers copy grid rows
''' into dataset tables for frmCReporting.
''' </summary>
Public Class frmIVH
    ''' <summary>
    ''' Built only by btnOK_Click and reused by btnRefresh_Click, so Refresh reruns the last
    ''' confirmed filter until OK is pressed again.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' i counts how many property panels MeIni made visible, and the property KeyPress handlers
    ''' read it to know whether a later panel exists. GBy is fixed by MeIni and selects the SELECT
    ''' and GROUP BY shape, the grid filling and the title suffix.
    ''' </summary>
    Private i As Integer = 0, GBy As GroupBy
    ''' <summary>
    ''' One dataset holds every lookup table, the "IVH" result and the print tables; it is disposed
    ''' when the form closes.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Comma-separated user IDs the current user may see, filled by btnOK_Click; while it is empty
    ''' btnRefresh_Click runs no query.
    ''' </summary>
    Private AllowedIDs As String = String.Empty

    Public Enum GroupBy
        Good
        Person
        IDate
    End Enum

    ''' <summary>
    ''' Returns False at the first load that fails, and the form is then not shown; True comes only
    ''' after Show. The caller must set Tag before calling, because Tag picks the mode below and is
    ''' also the key in frmMain.clcIVH and the permission code in btnOK_Click.
    ''' </summary>
    Friend Function MeIni(ByVal gbParam As GroupBy) As Boolean
        MdiParent = frmMain
        FormSettings(Me)
        GridSettings(dgv)
        GBy = gbParam

        ' The first row of Custom gives each property combo its Tag from Key1..Key6 and each
        ' caption from Prop1..Prop6, so at least one row is required.
        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting) = True Then
            Return False
        Else
            For x As Integer = 1 To 6
                gbxFilter.Controls("pnlProp" & x).Controls("cboProp" & x).Tag = ds.Tables("Custom").Rows(0)("Key" & x)
                gbxFilter.Controls("pnlProp" & x).Controls("lblProp" & x).Text = ds.Tables("Custom").Rows(0)("Prop" & x)
            Next

            ' The filter box starts collapsed to just below cboGName plus the bottom panel; each
            ' new row of property panels below adds 32 pixels.
            gbxFilter.Height = cboGName.Bottom + pnlSBottom.Height + 8
            ' The zero-padded character at index 6 of strV sets how many of the six property
            ' panels are shown. The six blocks are cumulative, so a value of 3 runs the first
            ' three; none run when strV is empty or ends with "Demo".
            If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
                If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
                    ' Panels go in two columns: an even i starts a new row on the right at
                    ' cboGName.Bottom + i/2*32 + 4, and an odd i takes the left slot of the
                    ' previous panel's row. For example i=0 gives Bottom+4 on the right, and i=2
                    ' gives Bottom+36.
                    If i Mod 2 = 0 Then
                        pnlProp1.Top = cboGName.Bottom + (i / 2 * 32) + 4
                        pnlProp1.Left = gbxFilter.Width - pnlProp1.Width - 10
                    Else
                        pnlProp2.Top = gbxFilter.Controls("pnlProp" & i).Top
                        pnlProp1.Left = 12
                    End If
                    ' i is raised before the panel is shown, so "pnlProp" & i names the panel just
                    ' placed. The height grows only when i turns odd, meaning a new row was
                    ' opened: with 1, 2 or 3 panels the box grows by 32, 32 and 64.
                    i += 1
                    gbxFilter.Controls("pnlProp" & i).Visible = True
                    If i Mod 2 = 1 Then
                        gbxFilter.Height += 32
                    End If
                End If
                If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then
                    If i Mod 2 = 0 Then
                        pnlProp2.Top = cboGName.Bottom + (i / 2 * 32) + 4
                        pnlProp2.Left = gbxFilter.Width - pnlProp2.Width - 10
                    Else
                        pnlProp2.Top = gbxFilter.Controls("pnlProp" & i).Top
                        pnlProp2.Left = 12
                    End If
                    i += 1
                    gbxFilter.Controls("pnlProp" & i).Visible = True
                    If i Mod 2 = 1 Then
                        gbxFilter.Height += 32
                    End If
                End If

                If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then
                    If i Mod 2 = 0 Then
                        pnlProp3.Top = cboGName.Bottom + (i / 2 * 32) + 4
                        pnlProp3.Left = gbxFilter.Width - pnlProp3.Width - 10
                    Else
                        pnlProp3.Top = gbxFilter.Controls("pnlProp" & i).Top
                        pnlProp3.Left = 12
                    End If
                    i += 1
                    gbxFilter.Controls("pnlProp" & i).Visible = True
                    If i Mod 2 = 1 Then gbxFilter.Height += 32
                End If

                If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then
                    If i Mod 2 = 0 Then
                        pnlProp4.Top = cboGName.Bottom + (i / 2 * 32) + 4
                        pnlProp4.Left = gbxFilter.Width - pnlProp4.Width - 10
                    Else
                        pnlProp4.Top = gbxFilter.Controls("pnlProp" & i).Top
                        pnlProp4.Left = 12
                    End If
                    i += 1
                    gbxFilter.Controls("pnlProp" & i).Visible = True
                    If i Mod 2 = 1 Then gbxFilter.Height += 32
                End If

                If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then
                    If i Mod 2 = 0 Then
                        pnlProp5.Top = cboGName.Bottom + (i / 2 * 32) + 4
                        pnlProp5.Left = gbxFilter.Width - pnlProp5.Width - 10
                    Else
                        pnlProp5.Top = gbxFilter.Controls("pnlProp" & i).Top
                        pnlProp5.Left = 12
                    End If
                    i += 1
                    gbxFilter.Controls("pnlProp" & i).Visible = True
                    If i Mod 2 = 1 Then gbxFilter.Height += 32
                End If

                If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then
                    If i Mod 2 = 0 Then
                        pnlProp6.Top = cboGName.Bottom + (i / 2 * 32) + 4
                        pnlProp6.Left = gbxFilter.Width - pnlProp6.Width - 10
                    Else
                        pnlProp6.Top = gbxFilter.Controls("pnlProp" & i).Top
                        pnlProp6.Left = 12
                    End If
                    i += 1
                    gbxFilter.Controls("pnlProp" & i).Visible = True
                    If i Mod 2 = 1 Then gbxFilter.Height += 32
                End If
            End If

            ' Index 0 selects the "none" row that FillcboMtID adds with a NULL ID, so by default
            ' btnOK_Click adds no MtID condition.
            If Not FillcboMtID(String.Empty) Then
                Return False
            Else
                cboMtID.SelectedIndex = 0
            End If

            ' The saved filter setting for goods, and below for persons, is kept in the combo's
            ' Tag. A non-blank Tag later decides whether the type-ahead TextUpdate handler gets
            ' attached.
            cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
            If Not FillcboGName(cboGName.Tag) Then
                Return False
            Else
                cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
                If Not FillcboPName(cboPName.Tag) Then
                    Return False
                ElseIf Not FillcboGGName() Then
                    Return False
                ElseIf Not FillcboPGName() Then
                    Return False
                ElseIf Not FillcboPtName() Then
                    Return False
                ElseIf Not LoadData("select Distinct(Prop1) from IVHistory where Prop1<>''", "Prop1", ds, cnnAccounting) Then
                    Return False
                Else
                    cboProp1.DataSource = ds
                    cboProp1.DisplayMember = "Prop1.Prop1"
                    cboProp1.SelectedIndex = -1
                    cboProp1.Text = ""

                    If Not LoadData("select Distinct(Prop2) from IVHistory where Prop2<>''", "Prop2", ds, cnnAccounting) Then
                        Return False
                    Else
                        cboProp2.DataSource = ds
                        cboProp2.DisplayMember = "Prop2.Prop2"
                        cboProp2.SelectedIndex = -1
                        cboProp2.Text = ""

                        If Not LoadData("select Distinct(Prop3) from IVHistory where Prop3<>''", "Prop3", ds, cnnAccounting) Then
                            Return False
                        Else
                            cboProp3.DataSource = ds
                            cboProp3.DisplayMember = "Prop3.Prop3"
                            cboProp3.SelectedIndex = -1
                            cboProp3.Text = ""

                            If Not LoadData("select Distinct(Prop4) from IVHistory where Prop4<>''", "Prop4", ds, cnnAccounting) Then
                                Return False
                            Else
                                cboProp4.DataSource = ds
                                cboProp4.DisplayMember = "Prop4.Prop4"
                                cboProp4.SelectedIndex = -1
                                cboProp4.Text = ""

                                If Not LoadData("select Distinct(Prop5) from IVHistory where Prop5<>''", "Prop5", ds, cnnAccounting) Then
                                    Return False
                                Else
                                    cboProp5.DataSource = ds
                                    cboProp5.DisplayMember = "Prop5.Prop5"
                                    cboProp5.SelectedIndex = -1
                                    cboProp5.Text = ""

                                    If Not LoadData("select Distinct(Prop6) from IVHistory where Prop6<>''", "Prop6", ds, cnnAccounting) Then
                                        Return False
                                    Else
                                        cboProp6.DataSource = ds
                                        cboProp6.DisplayMember = "Prop6.Prop6"
                                        cboProp6.SelectedIndex = -1
                                        cboProp6.Text = ""

                                        ' Tag chooses the mode: it sets the Sanad.DID values that
                                        ' chkMaster and chkReturned add to the query (through
                                        ' their Tags) and their captions. For -11, -22 and -12 the
                                        ' average column and box are hidden. For example, Tag -11
                                        ' makes master DID -1 and returned DID -22.
                                        If Tag = -1 Then
                                            Text = "خریدها"
                                            chkMaster.Tag = -1
                                            chkReturned.Tag = -11
                                            chkMaster.Text = "خرید"
                                            chkReturned.Text = "برگشت از فروش"
                                        ElseIf Tag = -2 Then
                                            Text = "فروش ها"
                                            chkMaster.Tag = -2
                                            chkReturned.Tag = -22
                                            chkMaster.Text = "فروش"
                                            chkReturned.Text = "برگشت از خرید"
                                            chkBnf.Text = "حواله انبار"
                                        ElseIf Tag = -11 Then
                                            Text = "خرید و برگشت از خرید"
                                            chkMaster.Tag = -1
                                            chkReturned.Tag = -22
                                            chkMaster.Text = "خرید"
                                            chkReturned.Text = "برگشت از خرید"
                                            dgv.Columns("Average").Visible = False
                                            txtAverage.Visible = False : lblAverage.Visible = False
                                        ElseIf Tag = -22 Then
                                            Text = "فروش و برگشت از فروش"
                                            chkMaster.Tag = -2
                                            chkReturned.Tag = -11
                                            chkMaster.Text = "فروش"
                                            chkReturned.Text = "برگشت از فروش"
                                            chkBnf.Text = "حواله انبار"
                                            dgv.Columns("Average").Visible = False
                                            txtAverage.Visible = False : lblAverage.Visible = False
                                        ElseIf Tag = -12 Then
                                            Text = "رسیدها و حواله های انبار"
                                            chkMaster.Tag = -1
                                            chkReturned.Tag = -2
                                            chkMaster.Text = "رسید انبار"
                                            chkReturned.Text = "حواله انبار"
                                            chkBnf.Checked = False
                                            dgv.Columns("Average").Visible = False
                                            txtAverage.Visible = False : lblAverage.Visible = False
                                        End If

                                        ' The user filter starts at the "none" row, and both dates
                                        ' start at the main form's current date.
                                        If Not FillcboUser(String.Empty) = True Then
                                            Return False
                                        Else
                                            cboUser.SelectedIndex = 0
                                            mskFDate.SelectedDate = frmMain.lblNow.Text
                                            mskTDate.SelectedDate = frmMain.lblNow.Text
                                            ' Showing the filter box first disables the grid side
                                            ' through gbxFilter_VisibleChanged, so nothing is
                                            ' listed until OK is pressed.
                                            gbxFilter.Visible = True

                                            ' The drop-down lists are widened to reach the right
                                            ' edge of their labels.
                                            cboPName.DropDownWidth = lblPName.Right - cboPName.Left
                                            cboGName.DropDownWidth = lblGName.Right - cboGName.Left

                                            ' The grid font comes from the Settings registry
                                            ' values: FontStyle 1 means bold, and FontSize falls
                                            ' back to the form's font size.
                                            Dim FontStyle As FontStyle = Drawing.FontStyle.Regular
                                            If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FontStyle = FontStyle.Bold
                                            dgv.Font = New Font(Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Font.Size)), FontStyle)

                                            ' Check states are read from the registry section
                                            ' named after the form, defaulting to checked;
                                            ' btnOK_Click writes them back as strings.
                                            chkMaster.Checked = CBool(GetRegistryValue(Name, chkMaster.Name, True))
                                            chkReturned.Checked = CBool(GetRegistryValue(Name, chkReturned.Name, True))

                                            ' The type-ahead filtering is wired only when a saved
                                            ' filter setting exists; otherwise the combos keep
                                            ' their plain behaviour.
                                            If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
                                            If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

                                            ' Date grouping reuses the Code column for the date
                                            ' and hides the name column, matching how
                                            ' btnRefresh_Click fills rows.
                                            If GBy = GroupBy.Good Then
                                                Me.Text &= " بر اساس کالا"
                                            ElseIf GBy = GroupBy.Person Then
                                                Me.Text &= " بر اساس شخص"
                                            ElseIf GBy = GroupBy.IDate Then
                                                Me.Text &= " بر اساس تاریخ"
                                                Code.HeaderText = "تاریخ"
                                                GName.Visible = False
                                            End If

                                            Show()

                                            Return True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Saves layout, releases the dataset and removes this form from frmMain.clcIVH under its Tag,
    ''' so a new instance for the same mode can be opened.
    ''' </summary>
    Private Sub frmIVH_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True)
        GridSettings(dgv, True)

        ds.Dispose()

        If frmMain.clcIVH.Contains(Tag.ToString) Then frmMain.clcIVH.Remove(Tag.ToString)
    End Sub

    ''' <summary>
    ''' Reformats each totals box every time dgv_RowsAdded changes its text.
    ''' </summary>
    Private Sub txtSumTedad_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged, txtTotal.TextChanged, txtAverage.TextChanged
        FormatCur(sender, False)
    End Sub

    ''' <summary>
    ''' Double-clicking a data row opens one frmIVHistory per Tag with the current filter values; if
    ''' one already exists it is only brought to front and keeps its old filter. Header clicks (row
    ''' -1) are ignored. For the "none" rows the DBNull value's ToString is empty, so Val passes 0.
    ''' </summary>
    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        If e.RowIndex < 0 Then Return

        If frmMain.clcIVHistory.Contains(Tag) Then
            frmMain.clcIVHistory(Me.Tag.ToString).BringToFront()

        Else
            Dim ivh As New frmIVHistory
            frmMain.clcIVHistory.Add(ivh, Tag)
            ivh.Tag = Tag

            ivh.MeIni(mskFDate.SelectedDate, mskTDate.SelectedDate, chkMaster.Checked, chkReturned.Checked, cboGName.SelectedValue,
                Val(cboGGName.SelectedValue.ToString()), cboProp1.Text.Trim, cboProp2.Text.Trim, cboProp3.Text.Trim,
                cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim,
                cboPName.Text.Trim, Val(cboPGName.SelectedValue.ToString), Val(cboPtName.SelectedValue.ToString),
                IIf(IsDBNull(cboUser.SelectedValue), Nothing, cboUser.SelectedValue))
        End If
    End Sub

    Private Sub dgvGHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Each inserted row gets Average = Amount / Tedad and is added to the running totals. Commas
    ''' are stripped first because Val stops at the first comma: Val("1,200") is 1. Rows (2, 300)
    ''' and (3, 200) give averages 150 and 66.67, sum 5, total 500 and overall average 100.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)

        dgv.Rows(e.RowIndex).Cells("Average").Value = Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString().Replace(",", "")) /
            Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString().Replace(",", ""))

        ' Totals accumulate from whatever the boxes hold, so they must be cleared before a refill,
        ' as btnRefresh_Click does.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", ""))
        txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
        txtAverage.Text = Val(txtTotal.Text.Replace(",", "")) / Val(txtSum.Text.Replace(",", ""))
    End Sub

#Region "Filter"
    ''' <summary>
    ''' While the filter box is open the bottom panel and toolbar are disabled and Escape means
    ''' btnCancel; otherwise Escape closes the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible : tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkGName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboGName.Enabled = CBool(sender.Checked)
    End Sub

    ''' <summary>
    ''' Validates both dates, rebuilds AllowedIDs and SQL from the filter controls, saves the check
    ''' states, then runs btnRefresh_Click.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Return
        If Not CheckDate(mskTDate) Then Return

        ' A user ID is allowed when RCheck passes for "20000" plus the last digit of |Tag| plus
        ' that ID. For example Tag -12 becomes "12", then "2", giving "200002" & ID; Tag -1
        ' becomes " 1" after PadLeft, then "1", giving "200001" & ID.
        Dim dt As DataTable = LoadTable("select ID from Users", cnnAccounting)
        AllowedIDs = String.Empty

        For Each dr As DataRow In dt.Rows
            If RCheck(CurrentUser_Value, "20000" & Math.Abs(Tag).ToString.PadLeft(2).Substring(1) & dr("ID"), False) Then
                ' The leading comma makes the test match whole IDs only: ID 2 looks for ",2," and
                ' does not match ",12,".
                If Not ("," & AllowedIDs).Contains("," & dr("ID").ToString & ",") Then
                    AllowedIDs += dr("ID") & ","
                End If
            End If
        Next

        ' The trailing comma is cut. If no user passed, AllowedIDs stays empty and
        ' btnRefresh_Click skips the query.
        If AllowedIDs.EndsWith(",") Then AllowedIDs = AllowedIDs.Substring(0, AllowedIDs.Length - 1)

        ' The three variants share the joins and the start of the WHERE clause, and each ends with
        ' an open "and (" for the DID conditions. CInt(True) is -1 in VB, so bnf becomes 1 when
        ' checked and 0 when not.
        If GBy = GroupBy.Good Then
            SQL = "SELECT SUM(ABS(IVHistory.Tedad)*IVHistory.Fi)SAmount,SUM(ABS(IVHistory.Tedad))STedad" _
                & ",Good.Code,Good.GName,IVHistory.GID FROM IVHistory INNER JOIN InVoice ON IVHistory.IVID = InVoice.ID" _
                & " INNER JOIN Good ON IVHistory.GID = Good.ID INNER JOIN Sanad ON InVoice.SanadID = Sanad.ID" _
                & " LEFT OUTER JOIN Persons ON InVoice.PID = Persons.ID" _
                & " WHERE Sanad.UserID in(" & AllowedIDs & ")and bnf=" & (CInt(chkBnf.Checked) * -1).ToString() _
                & " and Main = 1 and IDate<='" & mskTDate.SelectedDate & "'and IDate>='" & mskFDate.SelectedDate & "' and ("
        ElseIf GBy = GroupBy.Person Then
            SQL = "SELECT SUM(ABS(IVHistory.Tedad)*IVHistory.Fi)SAmount,SUM(ABS(IVHistory.Tedad))STedad" _
                & ",Persons.Code,Persons.PName,Persons.ID FROM IVHistory INNER JOIN InVoice ON IVHistory.IVID = InVoice.ID" _
                & " INNER JOIN Good ON IVHistory.GID = Good.ID INNER JOIN Sanad ON InVoice.SanadID = Sanad.ID" _
                & " LEFT OUTER JOIN Persons ON InVoice.PID = Persons.ID" _
                & " WHERE Sanad.UserID in(" & AllowedIDs & ")and bnf=" & (CInt(chkBnf.Checked) * -1).ToString() _
                & " and Main = 1 and IDate<='" & mskTDate.SelectedDate & "'and IDate>='" & mskFDate.SelectedDate & "' and ("
        ElseIf GBy = GroupBy.IDate Then
            SQL = "SELECT IDate,SUM(ABS(IVHistory.Tedad)*IVHistory.Fi)SAmount,SUM(ABS(IVHistory.Tedad))STedad" _
                & " FROM IVHistory INNER JOIN InVoice ON IVHistory.IVID = InVoice.ID INNER JOIN Good ON IVHistory.GID = Good.ID" _
                & " INNER JOIN Sanad ON InVoice.SanadID = Sanad.ID" _
                & " LEFT OUTER JOIN Persons ON InVoice.PID = Persons.ID" _
                & " WHERE Sanad.UserID in(" & AllowedIDs & ")and bnf=" & CInt(chkBnf.Checked) * -1 _
                & " and Main = 1 and IDate<='" & mskTDate.SelectedDate & "'and IDate>='" & mskFDate.SelectedDate & "' and ("
        End If

        ' In these modes ABS is removed so the sums keep the sign of Tedad.
        If Tag = -22 OrElse Tag = -11 Then
            SQL = SQL.Replace("ABS(", "(")
        End If

        ' The two check handlers below never let both boxes be unchecked, so the parentheses
        ' always get a condition. With only chkMaster checked, the trailing " or" (3 characters)
        ' is cut. A Tag text starting with "-1" (-1, -11, -12) also admits DID -100.
        If chkMaster.Checked Then SQL &= " Sanad.DID=" & chkMaster.Tag.ToString() & " or"
        If chkReturned.Checked Then SQL &= " Sanad.DID=" & chkReturned.Tag.ToString()
        If SQL.EndsWith("or") Then SQL = SQL.Remove(SQL.Length - 3)
        If Tag.ToString.StartsWith("-1") Then SQL &= " or Sanad.DID=-100"
        ' Every later condition ends in " and", and the final one is trimmed before GROUP BY.
        SQL &= ") and"

        ' The "none" rows carry DBNull, which skips the condition.
        If Not cboUser.SelectedValue Is DBNull.Value Then
            SQL &= " Sanad.UserID=" & cboUser.SelectedValue.ToString() & " and"
        End If

        ' cboGName's value member is Code, so a match filters on Good.Code; unmatched text leaves
        ' SelectedValue Nothing and adds nothing.
        If Not cboGName.SelectedValue Is Nothing Then SQL &= " Good.Code=" & cboGName.SelectedValue.ToString() & " and"

        ' Property conditions apply only to visible panels. Quotes are doubled and N'' keeps
        ' Unicode text intact.
        If pnlProp1.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp1.Text) Then SQL &= " IVHistory.Prop1=N'" & cboProp1.Text.Trim.Replace("'", "''") & "' and"
        If pnlProp2.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp2.Text) Then SQL &= " IVHistory.Prop2=N'" & cboProp2.Text.Trim.Replace("'", "''") & "' and"
        If pnlProp3.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp3.Text) Then SQL &= " IVHistory.Prop3=N'" & cboProp3.Text.Trim.Replace("'", "''") & "' and"
        If pnlProp4.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp4.Text) Then SQL &= " IVHistory.Prop4=N'" & cboProp4.Text.Trim.Replace("'", "''") & "' and"
        If pnlProp5.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp5.Text) Then SQL &= " IVHistory.Prop5=N'" & cboProp5.Text.Trim.Replace("'", "''") & "' and"
        If pnlProp6.Visible AndAlso Not String.IsNullOrWhiteSpace(cboProp6.Text) Then SQL &= " IVHistory.Prop6=N'" & cboProp6.Text.Trim.Replace("'", "''") & "' and"

        ' A matched person filters by exact Code; otherwise the typed text is matched as a
        ' substring of InVoice.PName.
        If Not String.IsNullOrWhiteSpace(cboPName.Text) Then
            If Not cboPName.SelectedValue Is Nothing Then
                SQL &= " Persons.Code=" & cboPName.SelectedValue.ToString() & " and"
            Else
                SQL &= " InVoice.PName like N'%" & cboPName.Text.Trim.Replace("'", "''") & "%' and"
            End If
        End If

        If Not cboMtID.SelectedValue Is DBNull.Value Then SQL &= " InVoice.MtID=" & cboMtID.SelectedValue.ToString() & " and"
        If Not IsDBNull(cboGGName.SelectedValue) Then SQL &= " GGID=" & Val(cboGGName.SelectedValue).ToString() & " and"
        If Not IsDBNull(cboPGName.SelectedValue) Then SQL &= " PGID=" & Val(cboPGName.SelectedValue).ToString() & " and"
        If Not IsDBNull(cboPtName.SelectedValue) Then SQL &= " IVHistory.PtID=" & Val(cboPtName.SelectedValue).ToString() & " and"

        ' Removes the last " and" (4 characters) so the clause ends cleanly before GROUP BY.
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)

        ' Each GROUP BY lists the non-aggregated columns of its matching SELECT.
        If GBy = GroupBy.Good Then
            SQL &= " GROUP BY Good.Code, Good.GName, IVHistory.GID"
        ElseIf GBy = GroupBy.Person Then
            SQL &= " GROUP BY Persons.Code, Persons.PName, Persons.ID"
        ElseIf GBy = GroupBy.IDate Then
            SQL &= " GROUP BY Sanad.IDate"
        End If

        ' Stored as strings and read back with CBool in MeIni.
        SetRegistryValue(Name, chkMaster.Name, chkMaster.Checked, RegistryValueKind.String)
        SetRegistryValue(Name, chkReturned.Name, chkReturned.Checked, RegistryValueKind.String)
        SetRegistryValue(Name, chkBnf.Name, chkBnf.Checked, RegistryValueKind.String)

        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' Clearing the totals and the grid before inserting restarts the dgv_RowsAdded sums from zero.
    ''' The first inserted value is the row number (RowCount+1), followed by code, name, STedad and
    ''' SAmount.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        If Not String.IsNullOrWhiteSpace(AllowedIDs) Then
            If Not LoadData(SQL, "IVH", ds, cnnAccounting) Then Return

            txtSum.Clear() : txtTotal.Clear() : txtAverage.Clear()
            dgv.Rows.Clear()
            MouseWait()

            For Each dr1 As DataRow In ds.Tables("IVH").Rows
                If GBy = GroupBy.Good Then
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr1("Code"), dr1("GName"), dr1("STedad"), dr1("SAmount"))
                ElseIf GBy = GroupBy.Person Then
                    ' A person missing from the LEFT JOIN gives an empty Code, which Val turns
                    ' into 0.
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Val(dr1("Code").ToString()), dr1("PName").ToString, dr1("STedad"), dr1("SAmount"))
                ElseIf GBy = GroupBy.IDate Then
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr1("IDate"), dr1("IDate"), dr1("STedad"), dr1("SAmount"))
                End If
            Next
            MouseUnWait()
        End If

        ' dgv.Tag keeps the date-range text reused in the log entry and the report parameters; the
        ' filter box is closed even when no query ran.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        InsertToLog("مشاهده ی " & Text & " " & dgv.Tag, 23)
        gbxFilter.Visible = False
    End Sub

    ''' <summary>
    ''' PrintTable prepares the "ivh" table with string columns. "All rows" copies every visible row
    ''' and sends the displayed totals; the other menu copies only visible selected rows and
    ''' recomputes the totals from them.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        PrintTable(ds, "ivh", "Code|String", "GName|String", "Tedad|String", "Amount|String", "Average|String")

        If sender Is mnuAllRows Then
            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible Then ds.Tables("ivh").Rows.Add(dr.Cells("Code").Value.ToString.Replace(",", ""), dr.Cells("GName").Value.ToString(),
                    Format(Val(dr.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"),
                    Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                    Format(Val(dr.Cells("Average").Value.ToString.Replace(",", "")), "###,0.####"))
            Next

            ' The report folder is the AttachDBFilename directory from the "FarsCS" connection
            ' string with its last five characters cut, then "\Reports". For example "C:\App\Data"
            ' becomes "C:\App\Reports". Parameters go in key=value&key=value form.
            Dim csb As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
            Dim rpath = Path.GetDirectoryName(csb.AttachDBFilename)
            rpath = rpath.Substring(0, rpath.Length - 5)
            frmCReporting.Reporting(rpath & "\Reports", "ivh", ds.Tables("ivh"),
                "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag & "&Sum=" & txtSum.Text & "&Total=" & txtTotal.Text &
                "&Average=" & txtAverage.Text &
                "&Title=" & "گزارش " & Text)
        Else
            ' The box Tags act as numeric accumulators for the selected rows; the average passed
            ' is their ratio, not the on-screen average.
            txtSum.Tag = 0
            txtTotal.Tag = 0

            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible AndAlso dr.Selected Then
                    ds.Tables("ivh").Rows.Add(dr.Cells("Code").Value.ToString.Replace(",", ""), dr.Cells("GName").Value.ToString(),
                       Format(Val(dr.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"),
                       Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                       Format(Val(dr.Cells("Average").Value.ToString.Replace(",", "")), "###,0.####"))
                    txtSum.Tag += Val(dr.Cells("Tedad").Value.ToString.Replace(",", ""))
                    txtTotal.Tag += Val(dr.Cells("Amount").Value.ToString.Replace(",", ""))
                End If
            Next

            Dim csb As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
            Dim rpath = Path.GetDirectoryName(csb.AttachDBFilename)
            rpath = rpath.Substring(0, rpath.Length - 5)
            frmCReporting.Reporting(rpath & "\Reports", "ivh", ds.Tables("ivh"),
                "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag & "&Sum=" & Format(txtSum.Tag, "###,0.####") &
                "&Total=" & Format(txtTotal.Tag, "###,0.####") &
                "&Average=" & Format(txtTotal.Tag / txtSum.Tag, "###,0.####") & "&Title=" & "گزارش " & Text)
        End If

        InsertToLog("چاپ گزارش " & Text & " " & dgv.Tag, 23)
    End Sub
#End Region

    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkPName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboPName.Enabled = CBool(sender.Checked)
    End Sub

    Private Sub chkPtName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        pnlSBottom.Controls("cbo" & sender.Name.Substring(3)).Enabled = sender.Checked
    End Sub

    ''' <summary>
    ''' Paired with chkInM_CheckedChanged so at least one of the two DID conditions always stays
    ''' checked.
    ''' </summary>
    Private Sub chkOut_CheckedChanged(sender As Object, e As EventArgs) Handles chkMaster.CheckedChanged
        If Not sender.Checked Then chkReturned.Checked = True
    End Sub

    Private Sub chkInM_CheckedChanged(sender As Object, e As EventArgs) Handles chkReturned.CheckedChanged
        If Not sender.Checked Then chkMaster.Checked = True
    End Sub

    Private Sub cboPtName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cboPtName.KeyPress, cboGGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkMaster.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkOutM_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkReturned.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPtName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Prints a card from the first selected row only, reading the GName, PName, STel, MTel and
    ''' SAddress cells into the "gcd" table; it does nothing when no row is selected.
    ''' </summary>
    Private Sub btnGCPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGCPrint.Click
        If dgv.SelectedRows.Count < 1 Then Return
        PrintTable(ds, "gcd", "GName|String", "PName|String", "Tel|String", "Address|String")
        ds.Tables("gcd").Rows.Add(dgv.SelectedRows(0).Cells("GName").Value.ToString(), dgv.SelectedRows(0).Cells("PName").Value.ToString(),
            dgv.SelectedRows(0).Cells("STel").Value.ToString & " همراه:" & dgv.SelectedRows(0).Cells("MTel").Value.ToString, dgv.SelectedRows(0).Cells("SAddress").Value.ToString())
        Dim csb As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim rpath = Path.GetDirectoryName(csb.AttachDBFilename)
        rpath = rpath.Substring(0, rpath.Length - 5)
        frmCReporting.Reporting(rpath & "\Reports", "gcd", ds.Tables("gcd"), "")
        InsertToLog("چاپ کارت گارانتی به نام " & dgv.SelectedRows(0).Cells("GName").Value.ToString, 23)
    End Sub

    ''' <summary>
    ''' The last character of the check box name picks both the panel and the combo, for example
    ''' chkProp4 enables cboProp4 inside pnlProp4.
    ''' </summary>
    Private Sub chkProp1_CheckedChanged(sender As Object, e As EventArgs)
        gbxFilter.Controls("pnlProp" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cboProp" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub

    ''' <summary>
    ''' On Enter, character 7 of the parent panel name gives its number N. Panels are shown in order
    ''' 1..i, so i &gt; N means pnlProp N+1 is visible and gets focus; otherwise focus goes to
    ''' cboPName. With i=3, Enter in pnlProp2 goes to pnlProp3, and in pnlProp3 goes to cboPName.
    ''' </summary>
    Private Sub cboProp1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboProp1.KeyPress, cboProp2.KeyPress, cboProp3.KeyPress, cboProp4.KeyPress, cboProp5.KeyPress, cboProp6.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If i > Val(sender.Parent.Name.Substring(7, 1)) Then
                gbxFilter.Controls("pnlProp" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
            Else
                cboPName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A checked box moves on to its own combo; an unchecked one skips ahead the same way as the
    ''' combo handler above.
    ''' </summary>
    Private Sub chkProp1_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then
            If sender.Checked Then
                FocusNextControl(sender.Parent, sender, e)
            Else
                If i > Val(sender.Parent.Name.Substring(7, 1)) Then
                    gbxFilter.Controls("pnlProp" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
                Else
                    cboPName.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub chkPGName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboPGName.Enabled = CBool(sender.Checked)
    End Sub

    Private Sub chkPGName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPGName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cboPGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGGName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboGGName.Enabled = CBool(sender.Checked)
    End Sub

    Private Sub chkBenefit_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

#Region "cboMtID"
    ''' <summary>
    ''' Code is made the primary key so that setting SelectedValue to a Code finds its row.
    ''' </summary>
    Private Function FillcboGName(Optional ByVal FilterColName As String = Nothing) As Boolean
        If Not LoadData("select GName,Code,SpecialCode,ID from Good order by GName", "GName", ds, cnnAccounting) Then Return False
        ds.Tables("GName").PrimaryKey = {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")

        Return True
    End Function

    ''' <summary>
    ''' Type-ahead: filters the rows whose GName contains the typed text, with EscapeLike guarding
    ''' LIKE wildcards. With no match the full table is kept. Rebinding resets the text, so the
    ''' typed text and caret are put back afterwards.
    ''' </summary>
    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Return
        Dim str = cboGName.Text

        If Not String.IsNullOrWhiteSpace(str) Then
            Dim dv = New DataView(ds.Tables("GName"))
            dv.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(str))

            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code")
            ElseIf cboGName.DataSource IsNot ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
        End If

        cboGName.Text = str
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        Sel(sender)
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Enter resolves the text in steps, each run only while nothing is selected: numeric text as
    ''' Code, then SpecialCode, then a BarCode lookup gated by character 13 of the padded strV. The
    ''' full table is rebound first because the type-ahead view may not contain the row.
    ''' </summary>
    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If Not e.KeyCode = Keys.Enter Then Return
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True

        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            cboGName.Text = cboGName.Text.Trim()

            Dim sID As Object = cboGName.Text

            If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
                If Long.TryParse(sID, Nothing) Then cboGName.SelectedValue = CLng(sID)
            End If

            If IsNothing(cboGName.SelectedValue) Then
                Dim cr As String = String.Format("SpecialCode = '{0}'", sID.ToString().Replace("'", "''"))
                Dim dr() As DataRow = ds.Tables("GName").Select(cr)

                If dr.Length > 0 Then
                    If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
                    cboGName.SelectedValue = dr(0).Item("Code")
                End If
            End If

            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                    cmd.Parameters.AddWithValue("@BarCode", sID)
                    cmd.Connection = cnnAccounting

                    ' The barcode row gives a GID, which is matched against the ID column and then
                    ' selected by its Code.
                    Dim v As Object = cmd.ExecuteScalar
                    If Not IsDBNull(v) AndAlso Not IsNothing(v) Then
                        Dim cr As String = String.Format("ID = {0}", v), dr() As DataRow = ds.Tables("GName").Select(cr)
                        If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
                        If dr.Length > 0 Then cboGName.SelectedValue = dr(0).Item("Code")
                    End If
                End Using
            End If
        End If

        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Clears text that matches no good, so btnOK_Click sees either a real Code or nothing.
    ''' </summary>
    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        If cboGName.ValueMember = String.Empty Then Return

        sender.Text = sender.Text.Trim
        If IsNothing(sender.SelectedValue) Then sender.Text = String.Empty
    End Sub

    Private Function FillcboGGName() As Boolean
        ' The UNION adds a "none" row with a NULL ID, which is what btnOK_Click treats as no group
        ' filter.
        If Not LoadData("select '-- هیچکدام --'GGName,null ID UNION select GGName,ID from GGroups order by GGName", "GGName", ds, cnnAccounting) Then Return False
        RefreshDataSource(cboGGName, ds.Tables("GGName"), "GGName", "ID", False)
        Return True
    End Function

    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Numeric text selects the person with that Code. When none matches, the typed text is put
    ''' back because setting SelectedValue can clear it.
    ''' </summary>
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If Not e.KeyCode = Keys.Enter Then Return
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True

        If Not String.IsNullOrWhiteSpace(sender.Text) Then
            sender.Text = sender.Text.Trim()

            If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
                Dim sID As Object = sender.Text
                If cboPName.DataSource IsNot ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code")
                If Long.TryParse(sID, Nothing) Then cboPName.SelectedValue = CLng(sID)
                If sender.SelectedValue Is Nothing Then sender.Text = sID
            End If
        End If

        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Clears text that matches no person when leaving the combo, as long as a value member is
    ''' bound.
    ''' </summary>
    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        If sender.ValueMember = String.Empty Then Return

        sender.Text = sender.Text.Trim
        If IsNothing(sender.SelectedValue) Then sender.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Same type-ahead as cboGName_TextUpdate, over the PName table.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Return
        Dim str = cboPName.Text

        If Not String.IsNullOrWhiteSpace(str) Then
            Dim dv = New DataView(ds.Tables("PName"))
            dv.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(str))

            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code")
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code")
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code")
        End If

        cboPName.Text = str
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    ''' <summary>
    ''' Code is the primary key so selecting by Code works in cboPName_KeyDown.
    ''' </summary>
    Private Function FillcboPName(ByVal FilterColName As Object) As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting) Then Return False
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code")

        Return True
    End Function

    Private Function FillcboPGName() As Boolean
        If Not LoadData("select '-- هیچکدام --'PGName,null ID UNION select PGName,ID from PGroups order by PGName", "PGName", ds, cnnAccounting) Then Return False
        RefreshDataSource(cboPGName, ds.Tables("PGName"), "PGName", "ID", False)

        Return True
    End Function

    Private Function FillcboPtName() As Boolean
        If Not LoadData("select '-- هیچکدام --'PtName,null ID UNION select PtName,ID from Part order by PtName", "PtName", ds, cnnAccounting) Then Return False
        RefreshDataSource(cboPtName, ds.Tables("PtName"), "PtName", "ID", False)

        Return True
    End Function

    ''' <summary>
    ''' The NULL-ID row gives cboUser its "none" choice, and btnOK_Click skips the user condition
    ''' for it.
    ''' </summary>
    Private Function FillcboUser(ByVal Criteria As String) As Boolean
        If LoadData("select '-- هیچکدام --' UName, NULL ID UNION select UName,ID from Users order by UName", "Users", ds, cnnAccounting) = False Then Return False
        RefreshDataSource(cboUser, ds.Tables("Users"), "UName", "ID")
        Return True
    End Function

    ''' <summary>
    ''' Only persons with MtPercent above zero are listed, plus the NULL-ID "none" row selected by
    ''' MeIni.
    ''' </summary>
    Private Function FillcboMtID(ByVal Criteria As String) As Boolean
        If LoadData("select '-- هیچکدام --' PName, NULL ID UNION select PName,ID from Persons where MtPercent>0 order by PName", "MtID", ds, cnnAccounting) = False Then Return False
        RefreshDataSource(cboMtID, ds.Tables("MtID"), "PName", "ID")
        Return True
    End Function

    Private Sub cboUser_KeyDown(sender As Object, e As KeyEventArgs) Handles cboUser.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
#End Region

End Class
