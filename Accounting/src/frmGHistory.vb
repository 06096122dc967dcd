' Shows the stock movement history of one good as a grid with a running balance, filtered by date
' range, group, storage and up to six custom properties. MeIni loads the lookup tables into the
' shared DataSet ds, lays out the filter panel and shows the form. btnOK_Click builds two queries
' into the fields cmdText and SQL, and btnRefresh_Click runs them. The first query gives an
' opening-balance row; the second gives one row per movement. dgv_RowsAdded then sums each row
' onto the previous balance, and the print and double-click handlers read those grid rows back.
Option Compare Text

Imports System.Data.SqlClient

Public Class frmGHistory
    ''' <summary>
    ''' Row query built by btnOK_Click and run by btnRefresh_Click; it stays empty until OK has been
    ''' pressed once.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' Counts the property panels placed so far during layout in MeIni; it is reset to 0 there
    ''' before the panels are placed.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Holds every table the form uses (GName, GGName, SName, Custom, Prop1 to Prop6, IVHistory,
    ''' ght) and is disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Opening-balance query, built alongside SQL with the same extra conditions so the balance and
    ''' the rows cover the same subset.
    ''' </summary>
    Dim cmdText As String
    Friend Sub MeIni(ByVal GoodCode As ULong)
        ' Returns without loading or showing anything when RCheck refuses the current user.
        If Not RCheck(CurrentUser_Value, 203, True) Then Exit Sub

        ' Parenting and saved settings are applied only on the first call; later calls reuse the
        ' instance but still reload all data below.
        If Not Me.Created Then
            Me.MdiParent = frmMain

            FormSettings(Me)
            GridSettings(dgv)
        End If

        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name)
        ' FillcboGName loads the goods table and gives it a primary key on Code, which later
        ' Rows.Find calls depend on.
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        ' Code is Int64 in the list; Mono's combo finds a value only of the same type.
        cboGName.SelectedValue = CLng(GoodCode)

        If Not LoadData("select GGName,ID from GGroups order by GGName", "GGName", ds) Then Exit Sub
        RefreshDataSource(cboGGID, ds.Tables("GGName"), "GGName", "ID")

        If Not FillcboSName() Then Exit Sub
        ' Both dates default to the current date shown on the main form.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        dgv.Rows.Clear()
        txtSum.Clear()

        gbxFilter.Visible = True
        ' Base height for the filter box; each new row of property panels below adds 32.
        gbxFilter.Height = cboGName.Bottom + pnlSBottom.Height + 8

        If Not LoadData("select * from Custom", "Custom", ds) Then Exit Sub
        For Counter As Integer = 1 To 6
            ' The first row of Custom supplies, for each of the six slots, a key stored in the Tag
            ' and a caption for the checkbox and grid column; the table needs at least one row.
            gbxFilter.Controls("pnlProp" & Counter).Controls("cboProp" & Counter).Tag = ds.Tables("Custom").Rows(0).Item("Key" & Counter)
            gbxFilter.Controls("pnlProp" & Counter).Controls("chkProp" & Counter).Text = ds.Tables("Custom").Rows(0).Item("Prop" & Counter)
            dgv.Columns("Prop" & Counter).Tag = ds.Tables("Custom").Rows(0).Item("Key" & Counter)
            dgv.Columns("Prop" & Counter).HeaderText = ds.Tables("Custom").Rows(0).Item("Prop" & Counter)
        Next Counter
        i = 0

        ' Property panels and columns stay hidden when strV is empty or ends with "Demo";
        ' otherwise the seventh character of strV, padded with zeros, sets how many of the six
        ' slots are shown.
        If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
                ' Panels fill two per row: an even count puts the panel in the right column on row
                ' count/2, and an odd count puts it in the left column level with the previous
                ' panel. For example, with the digit 3, panels 1 and 2 share row 0 and panel 3
                ' starts row 1, which adds 32 twice.
                If i Mod 2 = 0 Then
                    pnlProp1.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp1.Left = gbxFilter.Width - pnlProp1.Width - 10
                Else
                    pnlProp2.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp1.Left = 12
                End If
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                ' The height grows only when the count turns odd, that is, when a panel starts a
                ' new row.
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If

            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then
                If i Mod 2 = 0 Then
                    pnlProp2.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp2.Left = gbxFilter.Width - pnlProp2.Width - 10
                Else
                    pnlProp2.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp2.Left = 12
                End If
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If

            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then
                If i Mod 2 = 0 Then
                    pnlProp3.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp3.Left = gbxFilter.Width - pnlProp3.Width - 10
                Else
                    pnlProp3.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp3.Left = 12
                End If
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If

            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then
                If i Mod 2 = 0 Then
                    pnlProp4.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp4.Left = gbxFilter.Width - pnlProp4.Width - 10
                Else
                    pnlProp4.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp4.Left = 12
                End If
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If

            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then
                If i Mod 2 = 0 Then
                    pnlProp5.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp5.Left = gbxFilter.Width - pnlProp5.Width - 10
                Else
                    pnlProp5.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp5.Left = 12
                End If
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If

            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then
                If i Mod 2 = 0 Then
                    pnlProp6.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp6.Left = gbxFilter.Width - pnlProp6.Width - 10
                Else
                    pnlProp6.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp6.Left = 12
                End If
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If

            ' The grid's property columns follow the same digit, so their count always matches the
            ' shown filter panels.
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then dgv.Columns("Prop1").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then dgv.Columns("Prop2").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then dgv.Columns("Prop3").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then dgv.Columns("Prop4").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then dgv.Columns("Prop5").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then dgv.Columns("Prop6").Visible = True
        End If

        ' Each property combo lists the distinct non-empty values stored in that history column.
        If Not LoadData("select Distinct(Prop1) from IVHistory where Prop1<>'' order by Prop1", "Prop1", ds) Then Exit Sub
        cboProp1.DataSource = ds
        ' The display member is the "table.column" path within ds.
        cboProp1.DisplayMember = "Prop1.Prop1"
        ' Clearing the index and the text leaves no property value preselected.
        cboProp1.SelectedIndex = -1 : cboProp1.Text = ""

        If Not LoadData("select Distinct(Prop2) from IVHistory where Prop2<>'' order by Prop2", "Prop2", ds) Then Exit Sub
        cboProp2.DataSource = ds
        cboProp2.DisplayMember = "Prop2.Prop2"
        cboProp2.SelectedIndex = -1 : cboProp2.Text = ""

        If Not LoadData("select Distinct(Prop3) from IVHistory where Prop3<>'' order by Prop3", "Prop3", ds) Then Exit Sub
        cboProp3.DataSource = ds
        cboProp3.DisplayMember = "Prop3.Prop3"
        cboProp3.SelectedIndex = -1 : cboProp3.Text = ""

        If Not LoadData("select Distinct(Prop4) from IVHistory where Prop4<>'' order by Prop4", "Prop4", ds) Then Exit Sub
        cboProp4.DataSource = ds
        cboProp4.DisplayMember = "Prop4.Prop4"
        cboProp4.SelectedIndex = -1 : cboProp4.Text = ""

        If Not LoadData("select Distinct(Prop5) from IVHistory where Prop5<>'' order by Prop5", "Prop5", ds) Then Exit Sub
        cboProp5.DataSource = ds
        cboProp5.DisplayMember = "Prop5.Prop5"
        cboProp5.SelectedIndex = -1 : cboProp5.Text = ""

        If Not LoadData("select Distinct(Prop6) from IVHistory where Prop6<>'' order by Prop6", "Prop6", ds) Then Exit Sub
        cboProp6.DataSource = ds
        cboProp6.DisplayMember = "Prop6.Prop6"
        cboProp6.SelectedIndex = -1 : cboProp6.Text = ""

        Dim FontStyle As FontStyle = System.Drawing.FontStyle.Regular
        ' The grid font style and size come from the registry and fall back to regular weight and
        ' the form's own size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FontStyle = System.Drawing.FontStyle.Bold
        dgv.Font = New System.Drawing.Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), FontStyle)

        ' Removing the handler before adding it keeps repeated MeIni calls from attaching it
        ' twice; live filtering is on only when a filter setting was stored in the Tag.
        RemoveHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

        MyBase.Show()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the form and grid settings, then disposes the shared DataSet.
        FormSettings(Me, True)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgvGHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        Select Case e.KeyCode
            Case Keys.F3
                ' F3 in the grid opens the search dialog, as the search button does.
                btnSearch.PerformClick()
        End Select
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Quantities may carry thousands separators, so the commas are removed before Val; a
        ' negative quantity shows the row in red.
        If Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Drawing.Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Drawing.Color.Orange
        End If

        ' Unit data comes from the GName row whose Code equals the row's GCode; this relies on the
        ' primary key set in FillcboGName.
        SelRow(sender, e.RowIndex)
        Dim Ratio = ds.Tables("GName").Rows.Find(dgv.Rows(e.RowIndex).Cells("GCode").Value)("Ratio")
        Dim RUnit = ds.Tables("GName").Rows.Find(dgv.Rows(e.RowIndex).Cells("GCode").Value)("RUnit")
        Dim WUnit = ds.Tables("GName").Rows.Find(dgv.Rows(e.RowIndex).Cells("GCode").Value)("WUnit")
        Dim TedadRUnit As Object = Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", ""))
        Dim TedadWUnit As Object = dgv.Rows(e.RowIndex).Cells("WMojoodi").Value

        ' Row 0 is the opening-balance row, which already carries its own balance. Each later row
        ' adds its quantity to the previous balance and converts the sum to the second unit. For
        ' example, an opening 10 followed by a row of -3 gives a balance of 7.
        If e.RowIndex > 0 Then
            TedadRUnit = Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", "")) + Val(dgv.Rows(e.RowIndex - 1).Cells("Mojoodi").Value.ToString.Replace(",", ""))
            TedadWUnit = frmInVoiceFF.WTedadCalc(TedadRUnit, Ratio, RUnit, WUnit)
            dgv.Rows(e.RowIndex).Cells("Mojoodi").Value = TedadRUnit
            dgv.Rows(e.RowIndex).Cells("WMojoodi").Value = TedadWUnit
        End If

        ' txtSum ends up showing the balance of the last row added, in the main unit, with the
        ' converted figure in parentheses.
        txtSum.Text = TedadRUnit & RUnit & " (" & TedadWUnit & ")"

    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the bottom panel and the toolbar are disabled and Esc
        ' cancels the filter instead of closing the form.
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

    Private Sub chkSanadID_CheckedChanged(sender As Object, e As EventArgs)
        cboGName.Enabled = sender.Checked
    End Sub

    Private Sub chkGGID_CheckedChanged(sender As Object, e As EventArgs) Handles chkGGID.CheckedChanged
        cboGGID.Enabled = sender.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A good must be chosen; the dates must also pass CheckDate before any query is built.
        If cboGName.SelectedValue Is Nothing Then
            cboGName.Focus()
            Exit Sub
        End If

        If Not CheckDate(mskFDate) Then Exit Sub

        If Not CheckDate(mskTDate) Then Exit Sub

        ' The opening query sums quantities and values strictly before the from-date; the row
        ' query takes the inclusive from-to range. Both start from the same base conditions on
        ' Main, SID and GCode.
        cmdText = String.Format("select Sum(Tedad)as Sum,Sum(Tedad * Fi) AS Total from vewIVHistory WHERE Main=1 and SID>0 and IDate<'{0}' and GCode={1}", mskFDate.SelectedDate, cboGName.SelectedValue)
        SQL = String.Format("SELECT * from vewIVHistory WHERE Main=1 and SID>0 and IDate<='{1}'and IDate>='{2}' and GCode={0}", cboGName.SelectedValue, mskTDate.SelectedDate, mskFDate.SelectedDate)
        ' Unless the chkTemp box is checked, only rows with Lock=1 are included.
        If Not chkTemp.Checked Then
            cmdText += " and Lock=1"
            SQL += " and Lock=1"
        End If
        If chkGGID.Checked Then
            cmdText += " and GGID=" & Val(cboGGID.SelectedValue).ToString
            SQL += " and GGID=" & Val(cboGGID.SelectedValue).ToString
        End If
        ' The storage combo's placeholder row has a null ID, so it adds no storage condition.
        If Not IsDBNull(cboSName.SelectedValue) Then
            cmdText += " and SID=" & cboSName.SelectedValue.ToString
            SQL += " and SID=" & cboSName.SelectedValue.ToString
        End If

        ' A property condition applies only when its checkbox is both enabled and checked; single
        ' quotes in the value are doubled, and the same clause goes into both queries.
        If chkProp1.Enabled AndAlso chkProp1.Checked Then SQL += " and Prop1=N'" & cboProp1.Text.Trim.Replace("'", "''") & "'" : cmdText += " and Prop1=N'" & cboProp1.Text.Trim.Replace("'", "''") & "'"
        If chkProp2.Enabled AndAlso chkProp2.Checked Then SQL += " and Prop2=N'" & cboProp2.Text.Trim.Replace("'", "''") & "'" : cmdText += " and Prop2=N'" & cboProp2.Text.Trim.Replace("'", "''") & "'"
        If chkProp3.Enabled AndAlso chkProp3.Checked Then SQL += " and Prop3=N'" & cboProp3.Text.Trim.Replace("'", "''") & "'" : cmdText += " and Prop3=N'" & cboProp3.Text.Trim.Replace("'", "''") & "'"
        If chkProp4.Enabled AndAlso chkProp4.Checked Then SQL += " and Prop4=N'" & cboProp4.Text.Trim.Replace("'", "''") & "'" : cmdText += " and Prop4=N'" & cboProp4.Text.Trim.Replace("'", "''") & "'"
        If chkProp5.Enabled AndAlso chkProp5.Checked Then SQL += " and Prop5=N'" & cboProp5.Text.Trim.Replace("'", "''") & "'" : cmdText += " and Prop5=N'" & cboProp5.Text.Trim.Replace("'", "''") & "'"
        If chkProp6.Enabled AndAlso chkProp6.Checked Then SQL += " and Prop6=N'" & cboProp6.Text.Trim.Replace("'", "''") & "'" : cmdText += " and Prop6=N'" & cboProp6.Text.Trim.Replace("'", "''") & "'"

        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If cmdText.EndsWith("and") Then cmdText = cmdText.Remove(cmdText.Length - 4)

        ' Ordering by date is what lets dgv_RowsAdded build a chronological running balance.
        SQL += " order by IDate"

        Me.Text = cboGName.Text.Trim
        ' The good's name becomes the caption, and dgv.Tag and the print routine reuse it.
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' Depends on SQL and cmdText having been built by btnOK_Click.
        If Not LoadData(SQL, "IVHistory", ds) Then Exit Sub

        txtSum.Clear()
        dgv.Rows.Clear()

        Dim dr As SqlDataReader
        Using cmd As New SqlCommand
            cmd.CommandText = cmdText
            cmd.Connection = cnnAccounting
            dr = cmd.ExecuteReader
        End Using

        ' Every row is for the selected good, so its unit conversion data is read once here.
        Dim Ratio = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Ratio")
        Dim RUnit = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit")
        Dim WUnit = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit")
        Try
            ' The aggregate query returns a single row; a NULL sum reads as empty text, and Val
            ' turns that into 0.
            If dr.HasRows Then
                Dim cboGName_SCode = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SpecialCode")
                Dim cboGName_GName = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("GName")
                dr.Read()
                Dim SumWTedad = frmInVoiceFF.WTedadCalc(Val(dr("Sum").ToString), Ratio, RUnit, WUnit)
                ' The opening row goes in first, so it lands at index 0, and its Sum fills both
                ' the quantity and the balance cells.
                dgv.Rows.Insert(dgv.RowCount,
                             dgv.RowCount + 1,
                             0L, cboGName.SelectedValue, cboGName_SCode, cboGName_GName,
                             Val(dr("Sum").ToString),
                             SumWTedad, Val(0), "موجودي از قبل",
                             0L, "", "",
                             0L, "", 0L, "",
                             Val(dr("Total").ToString),
                             Val(dr("Sum").ToString),
                             SumWTedad,
                             "", "", "", "", "", "", 0L)
            End If
        Finally
            dr.Close()
        End Try

        ' BNF is declared outside the loop, so a DID not listed below keeps the label of the
        ' previous row.
        Dim BNF As String = ""
        For Each dtr As DataRow In ds.Tables("IVHistory").Rows
            ' The DID code, and for some codes the Bnf flag or the sign of Tedad, selects the
            ' description text shown in the row.
            Select Case dtr("DID")
                Case -1
                    If dtr("Bnf") Then BNF = "خرید" Else BNF = "رسید انبار"
                Case -22
                    BNF = "برگشت از خرید"
                Case -2
                    If dtr("Bnf") Then
                        BNF = "فروش"
                    Else
                        If dtr("Tedad") < 0 Then BNF = "انتقال از انبار" Else BNF = "انتقال به انبار"
                    End If
                Case -11
                    BNF = "برگشت از فروش"
                Case -100
                    BNF = "سند افتتاحیه (موجودی اولیه کالا)"
            End Select

            Dim WTedad = frmInVoiceFF.WTedadCalc(Val(dtr("Tedad").ToString), Ratio, RUnit, WUnit)
            ' Each insert raises dgv_RowsAdded, which fills in that row's running balance from the
            ' row above.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1,
                         dtr("SanadID"),
                         dtr("GCode"), dtr("SpecialCode"), dtr("GName"),
                         dtr("Tedad"), WTedad,
                         Math.Round(dtr("Fi")), BNF,
                         dtr("IVCode"), dtr("IDate"), dtr("IVPName").ToString & dtr("PName").ToString,
                         dtr("SID"), dtr("SName"), dtr("PtID"), dtr("PtName"),
                         Math.Round(dtr("Tedad") * dtr("Fi")), 0, "",
                         dtr("Prop1").ToString, dtr("Prop2").ToString, dtr("Prop3").ToString, dtr("Prop4").ToString, dtr("Prop5").ToString, dtr("Prop6").ToString,
                         dtr("IVHID"), dtr("IVID"), dtr("DID"), dtr("Bnf"))
        Next

        ' dgv.Tag keeps the date-range text for the log entry here and for the print title and log
        ' entry in btnPrint_Click.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        InsertToLog("مشاهده ی " & Me.Text & " " + dgv.Tag, 6)

        ' Hiding the filter re-enables the bottom panel and the toolbar through
        ' gbxFilter_VisibleChanged.
        gbxFilter.Visible = False
    End Sub

    Private Sub chkFactor_CheckedChanged(sender As Object, e As EventArgs)
        cboSName.Enabled = sender.Checked
    End Sub

#Region "Print"
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim cnnStr As SqlConnectionStringBuilder = New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim ReportDir As String = System.IO.Path.GetDirectoryName(cnnStr.AttachDBFilename)
        ' Drops the last five characters of the database folder path; for example, a folder ending
        ' in "\Data" gives its parent, and "\Reports" is added to that below.
        ReportDir = ReportDir.Substring(0, ReportDir.Length - 5)

        ' These thirteen columns match, in order, the thirteen values added by AddRowsToTable.
        PrintTable(ds, "ght", {"SanadID|Int64",
                   "SpecialCode|String",
                   "PName|String",
                   "Tedad|String",
                   "Fi|String",
                   "Factor|String",
                   "Code|String",
                   "IDate|String",
                   "SName|String",
                   "PtName|String",
                   "Mojoodi|String",
                   "WTedad|String",
                   "WMojoodi|String"})
        ' Rows hidden in the grid are never printed; the selected-rows menu item also requires the
        ' row to be selected.
        If sender Is mnuAllRows Then
            '------------------------Print All Rows-----------------------
            For Each dgvr As DataGridViewRow In dgv.Rows
                If dgvr.Visible Then
                    AddRowsToTable(ds.Tables("ght"), dgvr)
                End If
            Next
        Else
            '------------------------Print Selected Rows------------------
            For Each dgvr As DataGridViewRow In dgv.Rows
                If dgvr.Visible AndAlso dgvr.Selected Then
                    AddRowsToTable(ds.Tables("ght"), dgvr)
                End If
            Next
        End If

        ' The report gets the date, the good's name, the filter text and the final balance as
        ' "&"-separated parameters.
        frmCReporting.Reporting(ReportDir & "\Reports", "ght", ds.Tables("ght"), "IDate=" & frmMain.lblNow.Text & "&GName=" & Me.Text & "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text)
        InsertToLog("چاپ " & Me.Text & " " + dgv.Tag, 6)
    End Sub

    Private Sub AddRowsToTable(ByRef dt As DataTable, ByRef dgvr As DataGridViewRow)
        ' Numeric cells are stripped of commas and reformatted with grouping and up to four
        ' decimals; the ID and code cells lose their commas.
        dt.Rows.Add(dgvr.Cells("SanadID").Value.ToString.Replace(",", ""),
                    dgvr.Cells("SpecialCode").Value.ToString,
                    dgvr.Cells("PName").Value.ToString,
                    Format(Val(dgvr.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"),
                    Format(Val(dgvr.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"),
                    dgvr.Cells("Factor").Value,
                    dgvr.Cells("Code").Value.ToString.Replace(",", ""),
                    dgvr.Cells("IDate").Value,
                    dgvr.Cells("SName").Value,
                    dgvr.Cells("PtName").Value,
                    Format(Val(dgvr.Cells("Mojoodi").Value.ToString.Replace(",", "")), "###,0.####"),
                    dgvr.Cells("WTedad").Value,
                    dgvr.Cells("WMojoodi").Value)
    End Sub
#End Region

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkSName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboSName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboSName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkProp1_CheckedChanged(sender As Object, e As EventArgs) Handles chkProp1.CheckedChanged, chkProp2.CheckedChanged, chkProp3.CheckedChanged, chkProp4.CheckedChanged, chkProp5.CheckedChanged, chkProp6.CheckedChanged
        ' The last character of the checkbox name picks the matching panel and combo, which works
        ' for the single-digit suffixes 1 to 6.
        gbxFilter.Controls("pnlProp" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cboProp" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub

    Private Sub chkGGID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkGGID.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGGID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkTemp.KeyPress, cboGGID.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        Sel(sender)
    End Sub

    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        ' Leaves no free text behind when the typed text matches no item.
        sender.Text = sender.Text.Trim
        If sender.SelectedValue Is Nothing Then sender.Text = String.Empty
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        ' Opens the list as soon as a typing key is pressed.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
                cboGName.Text = cboGName.Text.Trim
                Dim V = cboGName.Text
                ' Typed text is tried first as a numeric Code, then as a SpecialCode, then as a
                ' barcode. Each step runs only when the previous one selected nothing, and the
                ' full goods table is rebound first because TextUpdate may have narrowed the list.
                If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                    If Not cboGName.DataSource Is ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
                    If Long.TryParse(V, Nothing) Then cboGName.SelectedValue = CLng(V)
                End If

                If IsNothing(cboGName.SelectedValue) Then
                    Dim FilterEx As String = String.Format("SpecialCode = '{0}'", V.ToString.Replace("'", "''"))
                    Dim dr As DataRow() = ds.Tables("GName").Select(FilterEx)
                    If dr.Length > 0 Then
                        If Not cboGName.DataSource Is ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
                        cboGName.SelectedValue = dr(0)("Code")
                    End If
                End If

                ' The barcode lookup runs only when the fourteenth character of strV, padded with
                ' zeros, converts to True; the GID it finds is matched against the ID column of
                ' the goods table.
                If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                    Using cmd As New SqlCommand
                        cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                        cmd.Parameters.AddWithValue("@BarCode", V)
                        cmd.Connection = cnnAccounting
                        Dim OBJ As Object = cmd.ExecuteScalar
                        If Not IsDBNull(OBJ) AndAlso Not IsNothing(OBJ) Then
                            Dim FilterEx As String = String.Format("ID = {0}", OBJ)
                            Dim dr As DataRow() = ds.Tables("GName").Select(FilterEx)
                            If Not cboGName.DataSource Is ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
                            If dr.Length > 0 Then cboGName.SelectedValue = dr(0)("Code")
                        End If
                    End Using
                End If
            End If

            ' After resolving the good, Enter moves focus to the next control.
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Opens the invoice behind the selected row; it does nothing when IVID is below 1, or when
        ' Bnf is false and the quantity is positive.
        If e.RowIndex < 0 Then Exit Sub
        If dgv.SelectedRows.Count < 1 Then Exit Sub

        If dgv.SelectedRows(0).Cells("IVID").Value < 1 Then Exit Sub
        If Not dgv.SelectedRows(0).Cells("bnf").Value AndAlso dgv.SelectedRows(0).Cells("Tedad").Value > 0 Then Exit Sub

        ' Open invoice forms are keyed by DID with any "P" removed; an already open one is found
        ' by its pnlBottom.Tag of 1 and its pnlTop.Tag, then brought to the front instead of being
        ' opened again.
        If IVCollection.Contains(dgv.SelectedRows(0).Cells("DID").Value.ToString.Replace("P", "")) Then
            Dim cnt As Integer = IVCollection.Count
            For i As Integer = 1 To cnt
                If IVCollection.Item(i).pnlBottom.Tag = 1 Then
                    If IVCollection.Item(i).pnlTop.Tag = dgv.SelectedRows(0).Cells("DID").Value Then
                        MsgBox("فاکتور " & IVCollection.Item(i).Text & " از قبل باز بوده است", vbInformation, "حسابداری فارس")
                        IVCollection.Item(i).BringToFront()
                        Exit For
                    End If
                End If
            Next i
        Else
            Dim frm As New frmInVoiceFF

            IVCollection.Add(frm, dgv.SelectedRows(0).Cells("DID").Value.ToString.Replace("P", ""))
            ' Sets the counter that matches the row's DID before the new form starts.
            Select Case dgv.SelectedRows(0).Cells("DID").Value.ToString
                Case "-1"
                    IFCounter = 1
                Case "-1P"
                    IFPCounter = 1
                Case "-2"
                    OFCounter = 1
                Case "-2P"
                    OFCounter = 1
                Case "-11"
                    OFMCounter = 1
                Case "-22"
                    IFMCounter = 1
            End Select

            ' These tags are set before MeIni is called; pnlBottom.Tag = 1 is also what the lookup
            ' above uses to find open forms.
            frm.Tag = "Update"
            frm.pnlTop.Tag = dgv.SelectedRows(0).Cells("DID").Value.ToString.Replace("P", "")
            frm.pnlBottom.Tag = 1
            frm.chkBnf.Checked = dgv.SelectedRows(0).Cells("Bnf").Value

            frm.MeIni(dgv.SelectedRows(0).Cells("IVID").Value, dgv.SelectedRows(0).Cells("SanadID").Value)
        End If
    End Sub

    Private Function FillcboSName() As Boolean
        ' A placeholder row with a null ID is unioned with the storages; btnOK_Click treats that
        ' null as "no storage filter".
        If Not LoadData("select '-- هیچکدام --' SName, null ID union select SName,ID from Storage order by SName", "SName", ds, cnnAccounting) Then
            Return False
        Else
            RefreshDataSource(cboSName, ds.Tables("SName"), "SName", "ID", False)
            Return True
        End If
    End Function

    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        ' Does nothing while the combo has no value member bound.
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub

        Dim V As String = cboGName.Text
        If Not String.IsNullOrWhiteSpace(V) Then
            Dim DV As DataView = New DataView(ds.Tables("GName"))
            ' Narrows the list to goods whose name contains the typed text. When nothing matches,
            ' the full table is kept so the combo never binds to an empty view.
            DV.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(V))
            If DV.Count > 0 Then
                RefreshDataSource(cboGName, DV, "GName", "Code")
            Else
                If Not cboGName.DataSource Is ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
        End If
        ' Rebinding resets the text, so the typed text and the caret at its end are put back.
        cboGName.Text = V
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    Private Function FillcboGName(Optional FilterColName As String = Nothing) As Boolean
        If Not LoadData("select ID,Code,SpecialCode,GName,Ratio,RUnit,WUnit from Good where SID>0 order by GName", "GName", ds, cnnAccounting) Then
            Return False
        Else
            ' The key on Code lets Rows.Find look up a good's units and names by the value held in
            ' the combo or the grid.
            ds.Tables("GName").PrimaryKey = {ds.Tables("GName").Columns("Code")}
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code")
            Return True
        End If
    End Function
End Class
