' Builds a work report for marketers. The filter box supplies a date range, an optional marketer
' and a report type. btnOK_Click turns these into a query kept in the SQL field, and
' btnRefresh_Click runs it and fills the grid with one row per matching vewIVHistory line. With
' type 0 each row shows the marketer's share of the line amount. If rdbBenefit is also checked,
' that share is replaced by a percent of profit, worked out by matching sale quantities against
' purchase lots in date order. txtSum holds the AmPercent total, and the print menu copies visible
' grid rows into a report table.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmMarketing
    ''' <summary>
    ''' Holds the query last built by btnOK_Click so btnRefresh_Click can run it again. The profit
    ''' pass declares its own local SQL, which hides this field inside that block.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' One DataSet is shared by every LoadData call in the form, so the tables Marketing, IV,
    ''' Custom, Sold, Bought, PName and mar sit side by side in it. It is disposed when the form
    ''' closes.
    ''' </summary>
    Dim ds As New DataSet
    Dim cmd As SqlCommand
    ''' <summary>
    ''' Prepares and shows the form. Control and grid setup run only on the first call, and every
    ''' call refills the marketer list, resets both dates and reopens the filter box.
    ''' </summary>
    Friend Sub MeIni()
        If Not Me.Created Then
            Me.MdiParent = frmMain
            IxneVio.FormSettings(Me, False, 0)
            IxneVio.GridSettings(dgv, False)
        End If
        ' Sets a type before the registry value is restored, so cboType_SelectedIndexChanged has
        ' already set the radio buttons even if the stored index is the same.
        cboType.SelectedIndex = 0
        ' If the marketer list cannot be loaded, the form is never shown.
        If Not FillcboMtID() Then Exit Sub
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        gbxFilter.Visible = True
        ' These restore what btnOK_Click saved. The defaults are False and 0 when nothing was
        ' saved, and CBool/CInt convert the strings that were stored.
        rdbBenefit.Checked = CBool(IxneVio.GetRegistryValue(Me.Name, rdbBenefit.Name, False))
        cboType.SelectedIndex = CInt(IxneVio.GetRegistryValue(Me.Name, cboType.Name, 0))
        cboMtID.DropDownWidth = lblMtID.Right - cboMtID.Left
        'dgv
        Dim fs As System.Drawing.FontStyle = Drawing.FontStyle.Regular
        ' A stored FontStyle of 1 makes the grid bold. FontSize falls back to the form's own font
        ' size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = Drawing.FontStyle.Bold

        dgv.Font = New System.Drawing.Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), fs)

        Me.Show()
    End Sub
    ''' <summary>
    ''' Writes the form and grid settings back (True here, False at load) and releases the shared
    ''' DataSet.
    ''' </summary>
    Private Sub frmMarketing_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.FormSettings(Me, True, 0)
        IxneVio.GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' F3 and the search button both open frmSearch on this grid.
    ''' </summary>
    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then
            frmSearch.MeIni(Me, sender)
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
    Private Sub dgvBHistory_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        IxneVio.Radif(sender, False)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmMarketing_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        IxneVio.Center(gbxFilter, Me)
    End Sub
    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        IxneVio.FormatCur(sender, False, False)
    End Sub
    Private Sub chkIDate_CheckedChanged(sender As Object, e As EventArgs)
        mskFDate.Enabled = sender.Checked
        mskTDate.Enabled = sender.Checked
    End Sub

    ''' <summary>
    ''' The filter box and the toolbar/bottom panel are never enabled together. Esc hides the filter
    ''' while it is open and closes the form otherwise.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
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
    ''' Checks both dates, builds the report query, adjusts the title and columns, saves the
    ''' choices, then runs btnRefresh_Click to load the grid.
    ''' </summary>
    Public Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        ' Takes only invoice DID -2 or -11 within the inclusive IDate range. Each row is one
        ' IVHistory line joined with its invoice, document, marketer person and good.
        SQL = "SELECT GName,IVHistory.ID,InVoice.SanadID,InVoice.Code,InVoice.Description,InVoice.DID,InVoice.Main,Persons.Code PCode,Persons.Caption,Persons.PName,Persons.HTel,Persons.STel,Persons.MTel,Persons.Fax,Persons.HAddress,Persons.SAddress,Persons.Credit,Persons.Description AS PDescription,Persons.PGID,Sanad.IDate,InVoice.MtID,IVHistory.MtPercent FROM InVoice INNER JOIN Sanad ON InVoice.SanadID = dbo.Sanad.ID INNER JOIN IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Persons ON InVoice.MtID = Persons.ID INNER JOIN Good On Good.ID=IVHistory.GID WHERE (InVoice.DID=-2 OR InVoice.DID=-11) AND IDate<='" & mskTDate.SelectedDate & "'and IDate>='" & mskFDate.SelectedDate & "'"
        ' The placeholder entry in cboMtID has a null ID, so choosing it adds no marketer
        ' condition and the report covers all marketers.
        If Not IsDBNull(cboMtID.SelectedValue) AndAlso Not IsNothing(cboMtID.SelectedValue) Then
            SQL += " and InVoice.MtID=" & cboMtID.SelectedValue
        End If
        ' Removes a trailing " and" (4 characters) or " where" (6 characters) so the order clause
        ' always follows a complete condition.
        If SQL.ToLower.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.ToLower.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        SQL += " order by IDate"
        If IsDBNull(cboMtID.SelectedValue) OrElse IsNothing(cboMtID.SelectedValue) Then
            Me.Text = "گزارش کار همه بازاریاب ها"
        Else
            Me.Text = "گزارش کار بازاریاب " & cboMtID.Text
        End If
        Amount.HeaderText = "مبلغ کالا"
        ID.Visible = False
        ' With type 1 the percent column is hidden, because the value cell then holds the percent
        ' itself (see btnRefresh_Click).
        If cboType.SelectedIndex = 1 Then
            MtPercent.Visible = False
        Else
            MtPercent.Visible = True
        End If
        ' Both values are stored as strings and converted back in MeIni.
        SetRegistryValue(Me.Name, rdbBenefit.Name, rdbBenefit.Checked, Microsoft.Win32.RegistryValueKind.String)
        If cboType.SelectedIndex > -1 Then SetRegistryValue(Me.Name, cboType.Name, cboType.SelectedIndex, Microsoft.Win32.RegistryValueKind.String)
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        btnRefresh_Click(sender, New EventArgs)
    End Sub
    ''' <summary>
    ''' Reruns the stored query and rebuilds the grid. Under type 0 with rdbBenefit checked, it then
    ''' replaces each row's value with a profit-based commission.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        MouseWait()
        If Not LoadData(SQL, "Marketing", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        txtSum.Clear()
        ' Holds the Babat text of the first dsAccounting Babat row whose DID matches the report
        ' row. It stays empty when none matches.
        Dim frSale As Object = String.Empty
        Dim Tedad As Double = 0
        For Each drMar As DataRow In ds.Tables("Marketing").Rows
            frSale = ""
            Tedad = 0
            ' Loads the vewIVHistory lines for this report row. The IV table is refilled on every
            ' outer pass.
            If Not LoadData("select * from vewIVHistory where IVHID=" & drMar.Item("ID").ToString, "IV", ds, cnnAccounting, True) Then Exit Sub
            For Each drIV As DataRow In ds.Tables("IV").Rows
                ' Amount of the line, always positive. For example, Tedad -4 with Fi 50000 gives
                ' 200000.
                Tedad = Math.Abs(drIV.Item("Tedad") * drIV.Item("Fi"))
                For Each drBb As DataRow In dsAccounting.Tables("Babat").Rows
                    If drMar.Item("DID") = drBb.Item("DID") Then
                        frSale = drBb.Item("Babat")
                        Exit For
                    End If
                Next
                Dim Mpr = drMar.Item("MtPercent")
                ' Rows with DID -11 get their stored percent negated in the DataRow, so both the
                ' shown percent and the amount turn negative. For example, 5 becomes -5.
                If drMar.Item("DID") = -11 Then drMar.Item("MtPercent") = Mpr * -1 : Mpr = drMar.Item("MtPercent")
                ' Type 0 turns the percent into an amount: 200000 at 5 percent gives 10000, or
                ' -10000 for DID -11. Type 1 keeps the percent itself in Mpr.
                If cboType.SelectedIndex = 0 Then Mpr = Tedad * (drMar.Item("MtPercent") / 100)
                ' The row number is RowCount+1 before insertion. Mpr fills the cell after
                ' MtPercent, and the last two cells keep DID and the IVHistory ID that the profit
                ' pass matches on.
                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, drMar.Item("SanadID"), drMar.Item("IDate"), frSale, drMar.Item("Code"), Tedad, drMar.Item("GName"), drMar.Item("PName"), drMar.Item("MtPercent"), Mpr, drMar.Item("DID"), drMar.Item("ID"))
            Next
        Next
        ' Profit mode: each row's value is rebuilt from zero as MtPercent of profit on its sold
        ' quantities, plus or minus lines with no SID.
        If cboType.SelectedIndex = 0 AndAlso rdbBenefit.Checked Then
            ' Counts goods whose total Tedad over Main=1, SID>0 lines is negative after truncating
            ' to a whole number (Round with a third argument of 1). Any such good gets a warning,
            ' but the calculation still goes ahead.
            cmd = New SqlCommand("SELECT COUNT(GID) FROM IVHistory inner join InVoice on IVHistory.IVID=InVoice.ID where Main=1 and SID>0 GROUP BY GID HAVING(Round(SUM(Tedad), 0, 1) < 0)", cnnAccounting)
            If cmd.ExecuteScalar > 0 Then MsgBox("موجودي بعضي از كالاها منفي مي باشد" & vbCrLf & "ممكن است سود و زيان درست محاسبه نشود", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "حسابداری فارس")
            Dim PrevGID As Int64 = 0, PrevProp1 As String = "", PrevProp2 As String = "", PrevProp3 As String = "", PrevProp4 As String = "", PrevProp5 As String = "", PrevProp6 As String = ""
            txtSum.Clear()
            ' Setting cell values does not add rows, so txtSum is not touched here. It is rebuilt
            ' after the pass.
            For Each drMar As DataGridViewRow In dgv.Rows
                drMar.Cells("AmPercent").Value = 0
            Next
            ' Row 0 of Custom holds flags Key1..Key6. Each true flag makes the matching Prop
            ' column part of the grouping, so lots are matched only within the same GID and equal
            ' flagged Props.
            If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
            PrevGID = 0 : PrevProp1 = "" : PrevProp2 = "" : PrevProp3 = "" : PrevProp4 = "" : PrevProp5 = "" : PrevProp6 = ""
            ' Sale lines, in the same group order as their purchase lots and then by date, so
            ' consecutive rows of one group share one Bought table.
            Dim SQL As String = "select * from vewBenefit where (DID = - 2 OR DID = - 22) AND SID>0"
            SQL += " order by GID,"
            For i As Integer = 1 To 6
                If ds.Tables("Custom").Rows(0).Item("Key" & i) Then SQL += "Prop" & i & ","
            Next
            SQL += "IDate"
            If Not LoadData(SQL, "Sold", ds, cnnAccounting, True) Then Exit Sub
            For Each drSold As DataRow In ds.Tables("Sold").Rows
                ' Rebuilds the purchase query for the current GID and flagged Prop values. The
                ' load below happens only when the group changes.
                If PrevGID <> drSold.Item("GID") OrElse ds.Tables("Custom").Rows(0).Item("Key1") OrElse ds.Tables("Custom").Rows(0).Item("Key2") OrElse ds.Tables("Custom").Rows(0).Item("Key3") OrElse ds.Tables("Custom").Rows(0).Item("Key4") OrElse ds.Tables("Custom").Rows(0).Item("Key5") OrElse ds.Tables("Custom").Rows(0).Item("Key6") Then
                    SQL = "select * from vewBenefit where (DID = - 1 OR DID = - 11) AND GID=" & drSold.Item("GID").ToString
                    For i As Integer = 1 To 6
                        If ds.Tables("Custom").Rows(0).Item("Key" & i) Then SQL += " and Prop" & i & "='" & drSold.Item("Prop" & i).ToString.Replace("'", "''") & "'"
                    Next
                    SQL += " order by GID,"
                    For i As Integer = 1 To 6
                        If ds.Tables("Custom").Rows(0).Item("Key" & i) Then SQL += "Prop" & i & ","
                    Next
                    SQL += "IDate"
                    ' Within one group Bought is not reloaded, so the quantities already used up
                    ' by earlier sales stay at zero. PrevGID starts at 0, so a nonzero first GID
                    ' triggers the first load.
                    If PrevGID <> drSold.Item("GID") OrElse (ds.Tables("Custom").Rows(0).Item("Key1") AndAlso PrevProp1 <> drSold.Item("Prop1").ToString) OrElse (ds.Tables("Custom").Rows(0).Item("Key2") AndAlso PrevProp2 <> drSold.Item("Prop2").ToString) OrElse (ds.Tables("Custom").Rows(0).Item("Key3") AndAlso PrevProp3 <> drSold.Item("Prop3").ToString) OrElse (ds.Tables("Custom").Rows(0).Item("Key4") AndAlso PrevProp4 <> drSold.Item("Prop4").ToString) OrElse (ds.Tables("Custom").Rows(0).Item("Key5") AndAlso PrevProp5 <> drSold.Item("Prop5").ToString) OrElse (ds.Tables("Custom").Rows(0).Item("Key6") AndAlso PrevProp6 <> drSold.Item("Prop6").ToString) Then
                        If Not LoadData(SQL, "Bought", ds, cnnAccounting, True) Then Exit Sub
                    End If
                End If
                ' Uses purchase lots in IDate order. Example at MtPercent 5: a sale of 10 at Fi
                ' 120 against lots 4@100 and 10@110 first adds round(20*4)*0.05=4 and leaves 6,
                ' then adds round(10*6)*0.05=3 and leaves 4 in the second lot, for a total of 7.
                For Each drBought As DataRow In ds.Tables("Bought").Rows
                    If drBought.Item("Tedad") > 0 Then
                        If drSold.Item("Tedad") - drBought.Item("Tedad") > 0 Then
                            For Each drMar As DataGridViewRow In dgv.Rows
                                ' Every grid row whose ID equals the sale's IVHID gets the share.
                                ' Commas are stripped first because Val stops reading at a comma.
                                If drSold.Item("IVHID") = drMar.Cells("ID").Value Then drMar.Cells("AmPercent").Value = Val(drMar.Cells("AmPercent").Value.ToString.Replace(",", "")) + (Math.Round((drSold.Item("Fi") - drBought.Item("Fi")) * drBought.Item("Tedad")) * (Val(drMar.Cells("MtPercent").Value.ToString.Replace(",", "")) / 100))
                            Next
                            drSold.Item("Tedad") = drSold.Item("Tedad") - drBought.Item("Tedad")
                            drBought.Item("Tedad") = 0
                        Else
                            For Each drMar As DataGridViewRow In dgv.Rows
                                If drSold.Item("IVHID") = drMar.Cells("ID").Value Then drMar.Cells("AmPercent").Value = Val(drMar.Cells("AmPercent").Value.ToString.Replace(",", "")) + (Math.Round((drSold.Item("Fi") - drBought.Item("Fi")) * drSold.Item("Tedad")) * (Val(drMar.Cells("MtPercent").Value.ToString.Replace(",", "")) / 100))
                            Next
                            ' When the sale fits inside the lot, including an exact match, the lot
                            ' keeps the remainder for later sales of the group and the search
                            ' stops.
                            drBought.Item("Tedad") = drBought.Item("Tedad") - drSold.Item("Tedad")
                            drSold.Item("Tedad") = 0
                            Exit For
                        End If
                    End If
                Next
                ' Remembered so the next sale row can tell whether its group changed.
                PrevGID = drSold.Item("GID")
                PrevProp1 = drSold.Item("Prop1")
                PrevProp2 = drSold.Item("Prop2")
                PrevProp3 = drSold.Item("Prop3")
                PrevProp4 = drSold.Item("Prop4")
                PrevProp5 = drSold.Item("Prop5")
                PrevProp6 = drSold.Item("Prop6")
            Next
            ' Lines with SID 0 or null have no lots to match. Their summed Amount is added for
            ' sale DIDs and subtracted for purchase DIDs, each scaled by the row's percent, and
            ' Val turns a null sum into 0.
            For Each drMar As DataGridViewRow In dgv.Rows
                cmd = New SqlCommand("select Sum(Amount) from vewBenefit where (DID = - 2 OR DID = - 22) AND (SID=0 OR SID is null) and IVHID=@IVHID", cnnAccounting)
                cmd.Parameters.AddWithValue("@IVHID", drMar.Cells("ID").Value.ToString)
                drMar.Cells("AmPercent").Value = Val(drMar.Cells("AmPercent").Value.ToString.Replace(",", "")) + (Math.Round(Val(cmd.ExecuteScalar.ToString)) * (Val(drMar.Cells("MtPercent").Value.ToString.Replace(",", "")) / 100))
                cmd = New SqlCommand("select Sum(Amount) from vewBenefit where (DID = - 1 OR DID = - 11) AND (SID=0 OR SID is null) and IVHID=@IVHID", cnnAccounting)
                cmd.Parameters.AddWithValue("@IVHID", drMar.Cells("ID").Value.ToString)
                drMar.Cells("AmPercent").Value = Val(drMar.Cells("AmPercent").Value.ToString.Replace(",", "")) - (Math.Round(Val(cmd.ExecuteScalar.ToString)) * (Val(drMar.Cells("MtPercent").Value.ToString.Replace(",", "")) / 100))
            Next
            ' Sets txtSum to the new AmPercent total, because the profit pass overwrote the values
            ' that dgv_RowsAdded had summed.
            For Each drMar As DataGridViewRow In dgv.Rows
                txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(drMar.Cells("AmPercent").Value.ToString.Replace(",", ""))
            Next
        End If
        MouseUnWait()
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        InsertToLog("مشاهده ی " & Me.Text & " " & dgv.Tag, AccessLogTypes.گزارش)
        ' Hides the filter box, which enables the toolbar again and gives Esc back to btnClose.
        btnCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Keeps txtSum as a running total while btnRefresh_Click inserts rows. btnRefresh_Click clears
    ''' it before the first insert.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        IxneVio.SelRow(sender, e.RowIndex)
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("AmPercent").Value.ToString.Replace(",", ""))
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        IxneVio.Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        IxneVio.Sel(sender)
    End Sub

    Private Sub txtFSanadID_GotFocus(sender As Object, e As EventArgs)
        IxneVio.Sel(sender)
    End Sub

    Private Sub txtTSanadID_GotFocus(sender As Object, e As EventArgs)
        IxneVio.Sel(sender)
    End Sub

    Private Sub chkIDate_KeyPress(sender As Object, e As KeyPressEventArgs)
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub


    Private Sub chkPass_KeyPress(sender As Object, e As KeyPressEventArgs)
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub


    Private Sub chkSanadID_KeyPress(sender As Object, e As KeyPressEventArgs)
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFSanadID_KeyPress(sender As Object, e As KeyPressEventArgs)
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTSanadID_KeyPress(sender As Object, e As KeyPressEventArgs)
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Fills the mar table from visible grid rows, either all of them or only the selected ones,
    ''' and passes it to frmCReporting together with the date, title, filter text and total.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim cs As New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim bp As String = System.IO.Path.GetDirectoryName(cs.AttachDBFilename)
        ' Drops the last five characters of the database folder. For C:\X\Data this gives C:\X,
        ' and the report files are read from its Reports subfolder.
        bp = bp.Substring(0, bp.Length - 5)
        IxneVio.PrintTable(ds, "mar", {"SanadID|Int64", "RDate|String", "Column3|String", "Column4|String", "Amount|String", "GName|String", "PName|String", "MtPercent|String", "AmPercent|String", "SerialNo|String"})
        If sender Is mnuAllRows Then
            For Each dr As DataGridViewRow In dgv.Rows
                ' Amount is reformatted with group separators and up to four decimals. The hidden
                ' ID cell fills the SerialNo column.
                If dr.Visible Then ds.Tables("mar").Rows.Add(dr.Cells("SanadID").Value.ToString.Replace(",", ""), dr.Cells("RDate").Value, dr.Cells("Column3").Value, dr.Cells("Column4").Value, Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("GName").Value, dr.Cells("PName").Value, dr.Cells("MtPercent").Value, dr.Cells("AmPercent").Value, dr.Cells("ID").Value)
            Next
            frmCReporting.Reporting(bp & "\Reports", "mar", ds.Tables("mar"), _
                                    "IDate=" + frmMain.lblNow.Text + "&BName=" + Me.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text)
        Else
            ' For selected rows the Sum parameter totals their AmPercent column. The all-rows branch
            ' passes txtSum instead.
            txtSum.Tag = 0
            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible AndAlso dr.Selected Then
                    ds.Tables("mar").Rows.Add(dr.Cells("SanadID").Value.ToString.Replace(",", ""), dr.Cells("RDate").Value, dr.Cells("Column3").Value, dr.Cells("Column4").Value, Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("GName").Value, dr.Cells("PName").Value, dr.Cells("MtPercent").Value, dr.Cells("AmPercent").Value, dr.Cells("ID").Value)
                    txtSum.Tag += Val(dr.Cells("AmPercent").Value.ToString.Replace(",", ""))
                End If
            Next
            frmCReporting.Reporting(bp & "\Reports", "mar", ds.Tables("mar"), _
                                    "IDate=" + frmMain.lblNow.Text + "&BName=" + Me.Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####"))
        End If

        InsertToLog("چاپ " & Me.Text & " " & dgv.Tag, AccessLogTypes.گزارش)
    End Sub

    Private Sub rdbBenefit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles rdbBenefit.KeyPress, rdbSold.KeyPress
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboType_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboType.KeyPress
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboType.SelectedIndexChanged
        ' The profit choice applies only to type 0, so both radio buttons are disabled for type 1.
        If cboType.SelectedIndex = 1 Then
            rdbBenefit.Enabled = False
            rdbSold.Enabled = False
        Else
            rdbBenefit.Enabled = True
            rdbSold.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads marketers into cboMtID and returns False if the query fails, which stops MeIni.
    ''' </summary>
    Private Function FillcboMtID() As Boolean
        ' Only persons with a positive MtPercent are listed. The union adds one row with a null
        ' ID, which btnOK_Click treats as no marketer filter.
        If Not LoadData("select '-- هیچکدام --'PName,null ID union select PName,ID from Persons where MtPercent>0 order by PName", "PName", ds, cnnAccounting, True) Then Return False
        IxneVio.RefreshDataSource(cboMtID, ds.Tables("PName"), "PName", "ID", False)
        Return True
    End Function
End Class
