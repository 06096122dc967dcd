' Builds a statement of goods for one person: a filter box selects the person, a closing date and,
' optionally, one good or one goods group, and the grid then shows eight summary figures. MeIni
' loads every lookup list into the shared DataSet ds, lays out as many property filter panels as a
' digit of strV allows, and shows the form with the filter box open. btnOK_Click checks the date
' and runs btnRefresh_Click. That method runs seven parameterised scalar queries, values the
' closing quantity from the person's newest rows and fills the grid. It also stores the date in
' dgv.Tag, which the print handlers and the log use. The field i, set in MeIni to the number of
' visible property panels, steers the Enter-key movement through those panels.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmBill
    ''' <summary>
    ''' Text of the valuation query built in btnRefresh_Click; only numbers produced by Val are
    ''' concatenated into it.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' Number of property panels MeIni made visible. The Enter-key handlers compare panel numbers
    ''' against it to tell whether a later panel exists. MeIni adds to it without resetting it.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Holds every lookup table, the valuation rows and the report tables, each under its own name;
    ''' it is disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' btnRefresh_Click fills slots 0 through 6 with new commands on every refresh.
    ''' </summary>
    Dim cmd(8) As SqlCommand

    ''' <summary>
    ''' Steps run in this order: custom captions, panel layout, combo sources, default date, filter
    ''' visibility and grid font. Each failed LoadData ends the method before Me.Show, so the form
    ''' is not displayed.
    ''' </summary>
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' Row 0 of Custom supplies the captions and keys below, so the table needs at least one
        ' row.
        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub

        ' For each of the six property slots, the combo's Tag takes KeyN and the checkbox caption
        ' takes PropN from that first row.
        For n As Integer = 1 To 6
            gbxFilter.Controls("pnlProp" & n).Controls("cboProp" & n).Tag = ds.Tables("Custom").Rows(0)("Key" & n)
            gbxFilter.Controls("pnlProp" & n).Controls("chkProp" & n).Text = ds.Tables("Custom").Rows(0)("Prop" & n)
        Next

        ' The filter box starts just tall enough for the good row and the bottom panel; each new
        ' row of property panels adds 32.
        gbxFilter.Height = cboGName.Bottom + pnlSBottom.Height + 8

        ' Only a non-empty strV that does not end in Demo unlocks property panels. The seventh
        ' character of strV, zero-padded to 20, is the panel count N, and the six blocks below run
        ' in order for k = 1 to N.
        If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
            ' The one-character string is compared as a number, so "3" passes the first three
            ' blocks; a short strV pads to "0" and passes none.
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
                ' When i is even, the panel starts a new row at the right edge, at cboGName.Bottom
                ' + (i/2)*32 + 4. When i is odd, it takes the previous panel's Top at x=12. For
                ' N=3: pnlProp1 goes right at +4, pnlProp2 left on that row, pnlProp3 right at
                ' +36, and the height grows by 32 twice.
                If i Mod 2 = 0 Then
                    pnlProp1.Top = cboGName.Bottom + ((i / 2) * 32) + 4
                    pnlProp1.Left = gbxFilter.Width - pnlProp1.Width - 10
                Else
                    pnlProp2.Top = gbxFilter.Controls("pnlProp" & i).Top
                    pnlProp1.Left = 12
                End If
                ' After the increment, i equals this block's panel number, so the lookup by name
                ' shows this panel. The height grows only when i becomes odd, that is, when this
                ' panel opened a new row.
                i += 1
                gbxFilter.Controls("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
            ' Reached only for N of 2 or more; i is 1 here, so the panel shares pnlProp1's row.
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
            ' i is 2 here, so pnlProp3 opens the second row.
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
            ' i is 3 here, so pnlProp4 shares pnlProp3's row.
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
            ' i is 4 here, so pnlProp5 opens the third row.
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
            ' i is 5 here, so pnlProp6 shares pnlProp5's row, and i ends at 6.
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
        End If

        ' The goods combo shows GName but its value is Code, not ID; cboGName_SelectedIndexChanged
        ' maps the Code to Good.ID in txtGID, which the refresh filters use.
        If Not LoadData("select GName,Code from Good order by GName", "GName", ds, cnnAccounting, True) Then Exit Sub
        ' Each combo binds to its own table of the one DataSet (Mono's combos cannot follow
        ' "Table.Column" members). Every LoadData here therefore needs its own table name.
        cboGName.DataSource = ds.Tables("GName")
        cboGName.DisplayMember = "GName"
        cboGName.ValueMember = "Code"
        ' Starts with no good selected.
        cboGName.SelectedIndex = -1

        ' The person's ID becomes @PID and the PID condition in every statement query.
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        cboPName.DataSource = ds.Tables("PName")
        cboPName.DisplayMember = "PName"
        cboPName.ValueMember = "ID"

        If Not LoadData("select GGName,ID from GGroups order by GGName", "GGName", ds, cnnAccounting, True) Then Exit Sub
        cboGGName.DataSource = ds.Tables("GGName")
        cboGGName.DisplayMember = "GGName"
        cboGGName.ValueMember = "ID"

        ' Each property combo lists the distinct non-empty values of its column in IVHistory and
        ' starts with empty text; no value member is set.
        If Not LoadData("select Distinct(Prop1) from IVHistory where Prop1<>''", "Prop1", ds, cnnAccounting, True) Then Exit Sub
        cboProp1.DataSource = ds.Tables("Prop1")
        cboProp1.DisplayMember = "Prop1"
        cboProp1.SelectedIndex = -1
        cboProp1.Text = ""

        If Not LoadData("select Distinct(Prop2) from IVHistory where Prop2<>''", "Prop2", ds, cnnAccounting, True) Then Exit Sub
        cboProp2.DataSource = ds.Tables("Prop2")
        cboProp2.DisplayMember = "Prop2"
        cboProp2.SelectedIndex = -1
        cboProp2.Text = ""

        If Not LoadData("select Distinct(Prop3) from IVHistory where Prop3<>''", "Prop3", ds, cnnAccounting, True) Then Exit Sub
        cboProp3.DataSource = ds.Tables("Prop3")
        cboProp3.DisplayMember = "Prop3"
        cboProp3.SelectedIndex = -1
        cboProp3.Text = ""

        If Not LoadData("select Distinct(Prop4) from IVHistory where Prop4<>''", "Prop4", ds, cnnAccounting, True) Then Exit Sub
        cboProp4.DataSource = ds.Tables("Prop4")
        cboProp4.DisplayMember = "Prop4"
        cboProp4.SelectedIndex = -1
        cboProp4.Text = ""

        If Not LoadData("select Distinct(Prop5) from IVHistory where Prop5<>''", "Prop5", ds, cnnAccounting, True) Then Exit Sub
        cboProp5.DataSource = ds.Tables("Prop5")
        cboProp5.DisplayMember = "Prop5"
        cboProp5.SelectedIndex = -1
        cboProp5.Text = ""

        If Not LoadData("select Distinct(Prop6) from IVHistory where Prop6<>''", "Prop6", ds, cnnAccounting, True) Then Exit Sub
        cboProp6.DataSource = ds.Tables("Prop6")
        cboProp6.DisplayMember = "Prop6"
        cboProp6.SelectedIndex = -1
        cboProp6.Text = ""

        ' The default statement date is the main form's current-date text.
        mskFDate.SelectedDate = frmMain.lblNow.Text

        ' Showing the box raises gbxFilter_VisibleChanged, which locks the bottom panel and
        ' toolbar and maps Esc to btnCancel.
        gbxFilter.Visible = True

        ' The drop-down list spans from the combo's left edge to chkGName's right edge.
        cboGName.DropDownWidth = chkGName.Right - cboGName.Left

        Dim tFontStyle As FontStyle = FontStyle.Regular
        ' A registry FontStyle of 1 gives bold, any other value regular; FontSize defaults to the
        ' form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then tFontStyle = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), tFontStyle)
        Me.Show()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBill_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Repeats MeIni's settings calls with the flag set to True, then disposes the DataSet that
        ' held all of this form's tables.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub txtSumTedad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged, txtTotal.TextChanged, txtAverage.TextChanged
        ' All three total boxes are reformatted through FormatCur whenever their text changes.
        FormatCur(sender, False, False)
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Header clicks (RowIndex -1) and a form Tag of -11 or -22 open nothing.
        If e.RowIndex < 0 Then Exit Sub
        If Me.Tag = -11 OrElse Me.Tag = -22 Then Exit Sub

        ' A history window already stored in frmMain.clcIVHistory under this Tag is brought
        ' forward instead of being created again.
        If frmMain.clcIVHistory.Contains(Me.Tag) Then
            frmMain.clcIVHistory(Me.Tag.ToString).BringToFront()
        Else
            Dim tfrm As New frmIVHistory
            frmMain.clcIVHistory.Add(tfrm, Me.Tag)
            tfrm.Tag = Me.Tag
        End If
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 in the grid opens the search form.
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
    End Sub
    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the toolbar and bottom panel are disabled and Esc hides
        ' the filter; once it is hidden, Esc closes the form.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkGName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGName.CheckedChanged
        cboGName.Enabled = sender.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The title is built from a fixed prefix and the trimmed person name; it later appears in
        ' the report and the log entries.
        If CheckDate(mskFDate) = False Then Exit Sub
        Me.Text = "صورتحساب " & cboPName.Text.Trim
        btnRefresh_Click(sender, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Computes the eight statement figures for the person in cboPName up to mskFDate. A person
    ''' must be selected, and a group too when that filter is on, because SelectedValue is read with
    ''' ToString. The commands run on cnnAccounting without opening it, so the connection must
    ''' already be open.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim dblTotal As Double = 0, rTedad As Double = 0

        ' The grid is cleared before the date check, so an invalid date leaves it empty.
        dgv.Rows.Clear()
        If CheckDate(mskFDate) = False Then Exit Sub

        ' cmd(0) and cmd(1) give the value and quantity of main invoices with DID -1 up to the
        ' date. They join Good so that Good.GGID can be filtered.
        cmd(0) = New SqlCommand("SELECT SUM(IVHistory.Tedad * IVHistory.Fi) FROM Sanad INNER JOIN InVoice ON Sanad.ID = InVoice.SanadID INNER JOIN " & _
                                "IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Good ON IVHistory.GID = Good.ID where InVoice.Main=1 and IVHistory.SID>0 and" & _
                                " InVoice.DID=-1 and Sanad.IDate<=@IDate and InVoice.PID=@PID", cnnAccounting)
        cmd(1) = New SqlCommand("SELECT SUM(IVHistory.Tedad) FROM Sanad INNER JOIN InVoice ON Sanad.ID = InVoice.SanadID INNER JOIN " & _
            "IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Good ON IVHistory.GID = Good.ID where InVoice.Main=1 and IVHistory.SID>0 and" & _
            " InVoice.DID=-1 and Sanad.IDate<=@IDate and InVoice.PID=@PID", cnnAccounting)

        ' cmd(2) and cmd(3) give the same figures for DID -22, taking ABS of the quantity so the
        ' results are positive whatever sign is stored.
        cmd(2) = New SqlCommand("SELECT SUM(ABS(IVHistory.Tedad) * IVHistory.Fi) FROM Sanad INNER JOIN InVoice ON Sanad.ID = InVoice.SanadID INNER JOIN " & _
                                "IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Good ON IVHistory.GID = Good.ID where InVoice.Main=1 and IVHistory.SID>0 and" & _
                                " InVoice.DID=-22 and Sanad.IDate<=@IDate and InVoice.PID=@PID", cnnAccounting)
        cmd(3) = New SqlCommand("SELECT SUM(ABS(IVHistory.Tedad)) FROM Sanad INNER JOIN InVoice ON Sanad.ID = InVoice.SanadID INNER JOIN " & _
            "IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Good ON IVHistory.GID = Good.ID where InVoice.Main=1 and IVHistory.SID>0 and" & _
            " InVoice.DID=-22 and Sanad.IDate<=@IDate and InVoice.PID=@PID", cnnAccounting)

        ' cmd(4) is the signed closing quantity: the person's -1 and -22 rows plus all -2 and -11
        ' rows of any person. It covers only goods that appear in the person's -1 or -22 rows, and
        ' that subquery has no date limit.
        cmd(4) = New SqlCommand("select sum(Tedad) from vewIVHistory where (((DID=-1 or DID=-22) and PID=@PID) or (DID=-2 or DID=-11)) and SID>0 and Main=1 and IDate<=@IDate and GID in(select GID from vewIVHistory where (DID=-1 or DID=-22) and PID=@PID)", cnnAccounting)
        ' cmd(5) and cmd(6) give the absolute quantity and value of the -2 and -11 rows for those
        ' same goods.
        cmd(5) = New SqlCommand("select sum(abs(Tedad)) from vewIVHistory where (DID=-2 or DID=-11) and SID>0 and Main=1 and IDate<=@IDate and GID in(select GID from vewIVHistory where (DID=-1 or DID=-22) and PID=@PID)", cnnAccounting)
        cmd(6) = New SqlCommand("select sum(abs(Tedad)*Fi) from vewIVHistory where (DID=-2 or DID=-11) and SID>0 and Main=1 and IDate<=@IDate and GID in(select GID from vewIVHistory where (DID=-1 or DID=-22) and PID=@PID)", cnnAccounting)
        ' All seven commands get the same two parameters; PID is passed as text.
        For n As Integer = 0 To 6
            cmd(n).Parameters.AddWithValue("@IDate", mskFDate.SelectedDate)
            cmd(n).Parameters.AddWithValue("@PID", cboPName.SelectedValue.ToString)
        Next
        ' The appended conditions come after the subquery's closing parenthesis, so they join the
        ' outer WHERE with AND.
        If chkGName.Checked = True Then
            cmd(0).CommandText &= " and IVHistory.GID=@GID"
            cmd(1).CommandText &= " and IVHistory.GID=@GID"
            cmd(2).CommandText &= " and IVHistory.GID=@GID"
            cmd(3).CommandText &= " and IVHistory.GID=@GID"
            cmd(4).CommandText &= " and GID=@GID"
            cmd(5).CommandText &= " and GID=@GID"
            cmd(6).CommandText &= " and GID=@GID"
            For n As Integer = 0 To 6
                cmd(n).Parameters.AddWithValue("@GID", txtGID.Text.Trim)
            Next
        End If
        If chkGGName.Checked = True Then
            ' The joined queries filter on Good.GGID, and the view queries on their own GGID
            ' column.
            cmd(0).CommandText &= " and Good.GGID=@GGID"
            cmd(1).CommandText &= " and Good.GGID=@GGID"
            cmd(2).CommandText &= " and Good.GGID=@GGID"
            cmd(3).CommandText &= " and Good.GGID=@GGID"
            cmd(4).CommandText &= " and GGID=@GGID"
            cmd(5).CommandText &= " and GGID=@GGID"
            cmd(6).CommandText &= " and GGID=@GGID"
            For n As Integer = 0 To 6
                cmd(n).Parameters.AddWithValue("@GGID", cboGGName.SelectedValue.ToString)
            Next
        End If

        ' An empty SUM returns DBNull, whose ToString is empty, and Val turns that into 0. A
        ' quantity of zero or less skips the valuation.
        rTedad = Val(cmd(4).ExecuteScalar.ToString)
        If rTedad > 0 Then
            If LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) = False Then Exit Sub
            ' Prices the closing quantity from the person's newest purchase and return rows up to
            ' the statement's date. A quantity of zero or less leaves the value at 0.
            SQL = "select Tedad,Fi,IDate from vewIVHistory where SID>0 and Main=1 and ((DID=-1 or DID=-22) and PID=" & Val(cboPName.SelectedValue.ToString) & ")"
            If chkGName.Checked = True Then SQL &= " and GID=" & Val(txtGID.Text.Trim)
            If chkGGName.Checked = True Then SQL &= " and GGID=" & Val(cboGGName.SelectedValue.ToString)
            SQL &= " and GID in(select GID from vewIVHistory where (DID=-1 or DID=-22) and PID=" & Val(cboPName.SelectedValue.ToString) & ") order by "
            ' Newest rows come first; IVHID breaks ties within one date so the later row is used
            ' first.
            SQL &= "IDate DESC,IVHID DESC"

            If LoadData(SQL, "Rial", ds, cnnAccounting, True) = False Then Exit Sub

            ' Rows dated after the statement date are skipped. Each row's full quantity is used
            ' until one row covers what remains, and that rest is priced at the row's Fi. Example:
            ' rTedad 10 with rows (4 at 100) then (8 at 90) gives 400, then 6*90=540, so the total
            ' is 940. If the rows run out first, only the quantity found is valued.
            For Each row As DataRow In ds.Tables("Rial").Rows
                If row("IDate") > mskFDate.SelectedDate Then Continue For
                If row("Tedad") >= rTedad Then
                    ' Math.Round on a Double rounds to a whole number, with halves going to the
                    ' even neighbour (2.5 becomes 2).
                    dblTotal += Math.Round(rTedad * row("Fi"))
                    Exit For
                Else
                    dblTotal += Math.Round(row("Tedad") * row("Fi"))
                    rTedad -= row("Tedad")
                End If
            Next
        End If

        ' Each ExecuteScalar runs its query at this point. cmd(6)'s value comes before cmd(5)'s
        ' quantity, and cmd(4) runs again for the last row. Empty sums reach the grid as DBNull,
        ' except in the last row, which goes through Val.
        dgv.Rows.Add("کل اجناس دریافتی (مجموع فاکتورها)", cmd(0).ExecuteScalar)
        dgv.Rows.Add("جمع تعداد خرید", cmd(1).ExecuteScalar)
        dgv.Rows.Add("مجموع فاکتورهای مرجوعی", cmd(2).ExecuteScalar)
        dgv.Rows.Add("جمع تعداد مرجوع", cmd(3).ExecuteScalar)
        dgv.Rows.Add("جمع قيمت فروش رفته", cmd(6).ExecuteScalar)
        dgv.Rows.Add("تعداد فروش رفته", cmd(5).ExecuteScalar)
        dgv.Rows.Add("موجودی جنس آخر دوره", dblTotal)
        dgv.Rows.Add("تعداد موجودی آخر دوره", Val(cmd(4).ExecuteScalar.ToString))


        ' dgv.Tag keeps the statement date for the Filter report parameter and for the log text.
        dgv.Tag = mskFDate.SelectedDate

        gbxFilter.Visible = False
        InsertToLog("مشاهده ی گزارش " + Me.Text + " " + dgv.Tag, msg.frmBill)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The report table "bil" is declared as Name|Type pairs, and the rows below fill it in
        ' that column order: the label from Comment, then the figure from Tedad.
        PrintTable(ds, "bil", New String() {"GName|String", "Tedad|String"})
        If sender Is mnuAllRows Then
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible = True Then
                    ' Commas are stripped, the text goes through Val and is reformatted with
                    ' thousands groups and up to four decimals: "1,234.50" becomes 1234.5, then
                    ' "1,234.5".
                    ds.Tables("bil").Rows.Add(row.Cells("Comment").Value.ToString, Format(Val(row.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"))
                End If
            Next

            ''Call Reporting
            Dim cnnstr As New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
            ' The report folder is the attached database file's directory minus its last five
            ' characters, plus \Reports. For example, C:\App\Data\x.mdf gives C:\App\Data, then
            ' C:\App, then C:\App\Reports. That directory path must be at least five characters
            ' long.
            Dim PicPath As String = IO.Path.GetDirectoryName(cnnstr.AttachDBFilename)
            PicPath = PicPath.Substring(0, PicPath.Length - 5)
            ''فيلتر صورتحساب درج صورت حساب شود 
            frmCReporting.Reporting(PicPath & "\Reports", "bil", ds.Tables("bil"), _
            "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text + "&Total=" + txtTotal.Text + "&Average=" + txtAverage.Text + "&Title=" + Me.Text, New DataTable() {})
        Else
            ' In selected-rows mode the three tags are set to zero and formatted, so Sum, Total
            ' and Average are sent as "0".
            txtSum.Tag = 0
            txtTotal.Tag = 0
            txtAverage.Tag = 0
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible = True AndAlso row.Selected Then
                    ds.Tables("bil").Rows.Add(row.Cells("Comment").Value.ToString, Format(Val(row.Cells("Tedad").Value.ToString.Replace(",", "")), "###,0.####"))
                End If
            Next

            ''Call Reporting
            Dim cnnstr As New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
            Dim PicPath As String = IO.Path.GetDirectoryName(cnnstr.AttachDBFilename)
            PicPath = PicPath.Substring(0, PicPath.Length - 5)
            ''فيلتر صورتحساب درج صورت حساب شود 
            frmCReporting.Reporting(PicPath & "\Reports", "bil", ds.Tables("bil"), _
            "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####") + "&Total=" + Format(txtTotal.Tag, "###,0.####") + "&Average=" + Format(txtAverage.Tag, "###,0.####") + "&Title=" + Me.Text, New DataTable() {})
        End If
        InsertToLog("چاپ گزارش " + Me.Text + " " + dgv.Tag, msg.frmBill)
    End Sub

    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskFDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGName.KeyPress
        ' Enter with numeric text selects the good whose Code equals that number. Focus moves on
        ' through FocusNextControl for any key.
        If Asc(e.KeyChar) = 13 Then
            If Val(cboGName.Text.Trim) > 0 Then
                cboGName.SelectedValue = CLng(Val(cboGName.Text.Trim))
            End If
        End If
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkPName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cboPName.Enabled = sender.Checked
    End Sub
    Private Sub chkPtName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The combo name is "cbo" plus the checkbox name after its first three characters, so
        ' chkPtName maps to cboPtName inside pnlSBottom.
        pnlSBottom.Controls("cbo" & sender.Name.Substring(3)).Enabled = sender.Checked
    End Sub

    Private Sub cboPName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPName.KeyPress
        ' On Enter, focus jumps into pnlProp1 when any panel is visible, since pnlProp1 is always
        ' laid out first; otherwise it moves to the next control.
        If Asc(e.KeyChar) = Keys.Enter Then
            If i > 0 Then
                gbxFilter.Controls("pnlProp1").Controls(0).Focus()
            Else
                FocusNextControl(sender.Parent, sender, e)
            End If
        End If
    End Sub
    Private Sub cboGGName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkIn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkOutM_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGGName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkGGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnGCPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A selected row is required. The one-row "gcd" table takes the GName, PName and SAddress
        ' cells, with STel and MTel joined by a fixed label. The report folder follows the same
        ' rule as printing, and the log goes under msg.frmGoodCard.
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        PrintTable(ds, "gcd", New String() {"GName|String", "PName|String", "Tel|String", "Address|String"})
        ds.Tables("gcd").Rows.Add(dgv.SelectedRows.Item(0).Cells("GName").Value.ToString, _
                                  dgv.SelectedRows.Item(0).Cells("PName").Value.ToString, _
                                  dgv.SelectedRows.Item(0).Cells("STel").Value.ToString & " همراه:" & dgv.SelectedRows.Item(0).Cells("MTel").Value.ToString, _
                                  dgv.SelectedRows.Item(0).Cells("SAddress").Value.ToString)

        ''Calling Reporting
        Dim cnnstr As New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim PicPath As String = IO.Path.GetDirectoryName(cnnstr.AttachDBFilename)
        PicPath = PicPath.Substring(0, PicPath.Length - 5)
        frmCReporting.Reporting(PicPath & "\Reports", "gcd", ds.Tables("gcd"), "", New DataTable() {})
        InsertToLog("چاپ ضمانت نامه به نام " + dgv.SelectedRows.Item(0).Cells("GName").Value.ToString, msg.frmGoodCard)
    End Sub

    Private Sub chkProp1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProp5.CheckedChanged, chkProp4.CheckedChanged, chkProp3.CheckedChanged, chkProp2.CheckedChanged, chkProp1.CheckedChanged, chkProp6.CheckedChanged
        ' The last character of the checkbox name is the panel digit, so chkProp4 enables cboProp4
        ' inside pnlProp4.
        gbxFilter.Controls("pnl" & "Prop" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cbo" & "Prop" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub

    Private Sub cboProp1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboProp5.KeyPress, cboProp4.KeyPress, cboProp3.KeyPress, cboProp2.KeyPress, cboProp1.KeyPress, cboProp6.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' In the parent name "pnlPropN", index 7 holds N. Since + binds tighter than &, N+1 is
            ' computed before joining the strings. With i=3, Enter in pnlProp2 focuses pnlProp3's
            ' first control; in the last visible panel, Enter does nothing.
            If i > Val(sender.Parent.Name.Substring(7, 1)) Then
                gbxFilter.Controls("pnl" & "Prop" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
            End If
        End If
    End Sub
    Private Sub chkProp1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkProp5.KeyPress, chkProp4.KeyPress, chkProp3.KeyPress, chkProp2.KeyPress, chkProp1.KeyPress, chkProp6.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' A checked box moves on within its panel; an unchecked one skips to the next visible
            ' panel, using the same rule as the combo handler.
            If sender.Checked = True Then
                FocusNextControl(sender.Parent, sender, e)
            Else
                If i > Val(sender.Parent.Name.Substring(7, 1)) Then
                    gbxFilter.Controls("pnl" & "Prop" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cboGName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGName.LostFocus
        ' Text that matches no item is cleared after trimming, so an unmatched typed name is not
        ' left showing.
        sender.Text = sender.Text.Trim()
        If sender.SelectedValue Is Nothing Then sender.Text = ""
    End Sub
    Private Sub cboGName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGName.SelectedIndexChanged
        ' Setting DataSource in MeIni before ValueMember can raise this event, and the guard skips
        ' that call as well as an empty selection. The Good.ID found for the selected Code becomes
        ' the numeric txtGID used by the refresh filters.
        If cboGName.ValueMember = "" OrElse cboGName.SelectedValue Is Nothing Then Exit Sub
        Dim cmd As New SqlCommand("select ID from Good where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", cboGName.SelectedValue)
        txtGID.Text = Val(cmd.ExecuteScalar)
    End Sub

    Private Sub chkPGName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboPGName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGGName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGGName.CheckedChanged
        cboGGName.Enabled = sender.Checked
    End Sub

    Private Sub chkBenefit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
