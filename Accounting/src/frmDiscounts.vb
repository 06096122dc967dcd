' Lists discount entries joined to their documents in a grid, filters them by date range, document
' number range, category and person, and prints them as a report. MeIni loads the person and
' category lookups and opens the filter box. btnOK_Click builds the query text in the shared SQL
' field, and btnRefresh_Click runs it into the shared DataSet, fills the grid one row at a time
' and hides the filter. Each added row passes through dgv_RowsAdded, which keeps running totals in
' txtPercent and txtTotal. Printing copies grid rows into a report table and sends along the
' filter caption held in dgv.Tag and those totals.
Option Compare Text

Public Class frmDiscounts
    ''' <summary>
    ''' Query text shared by btnOK_Click, which rebuilds it from the filter, and btnRefresh_Click,
    ''' which runs it.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Holds every table the form loads or builds (PName, Babat, Type, Discounts, dsc) and is
    ''' disposed when the form closes.
    ''' </summary>
    Private ds As New DataSet
    Private cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Leaves without showing the form if RCheck refuses the current user for 200005. Form and grid
    ''' settings are applied only on first creation, but the lookups are reloaded on every call.
    ''' </summary>
    Friend Sub MeIni()
        If Not RCheck(CurrentUser_Value, 200005, True) Then Exit Sub
        If Not Me.Created Then
            Me.MdiParent = frmMain
            FormSettings(Me, False, 0)
            GridSettings(dgv, False)
        End If

        ' If either lookup fails to load, the method stops before Me.Show and the form is not
        ' displayed.
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        cboPName.DataSource = ds.Tables("PName")
        cboPName.DisplayMember = "PName"
        cboPName.ValueMember = "ID"

        If Not LoadData("select Babat,DID from Babat order by Babat", "Babat", ds, cnnAccounting, True) Then Exit Sub
        cboBabat.DataSource = ds.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"

        ' Removing the table first lets MeIni run again without a duplicate-name error. The table
        ' is built in memory with a label and key per row, and two rows share the key BH.
        If ds.Tables.Contains("Type") Then ds.Tables.Remove("Type")
        ds.Tables.Add("Type")
        ds.Tables("Type").Columns.Add("Type", GetType(String))
        ds.Tables("Type").Columns.Add("Key", GetType(String))
        ds.Tables("Type").Rows.Add(New Object() {"نقدی", "CH"})
        ds.Tables("Type").Rows.Add(New Object() {"دریافت چک", "RRC"})
        ds.Tables("Type").Rows.Add(New Object() {"دریافت فیش بانکی", "BH"})
        ds.Tables("Type").Rows.Add(New Object() {"پرداخت چک/سند بانکی", "BH"})
        ds.Tables("Type").Rows.Add(New Object() {"خرج چک", "ORC"})
        ds.Tables("Type").Rows.Add(New Object() {"اعتباری", "Cr"})
        ds.Tables("Type").Rows.Add(New Object() {"تخفیف", "Dc"})


        ' Both bounds start at the main form's current date, so the first filter covers a single
        ' day.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' Unfiltered query kept until btnOK_Click replaces it.
        SQL = "SELECT Sanad.IDate,Sanad.DID,Discount.* from Sanad inner join Discount on Sanad.ID=Discount.SanadID"
        ' Showing the box raises gbxFilter_VisibleChanged, which locks the toolbar and bottom
        ' panel until the filter is applied or cancelled.
        gbxFilter.Visible = True

        ' Makes the drop-down as wide as the space from the combo's left edge to the checkbox's
        ' right edge.
        cboPName.DropDownWidth = chkPName.Right - cboPName.Left
        dgv.Font = New Font(Me.Font.Name, 10, FontStyle.Regular)

        Me.Show()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counterpart of the first-load calls in MeIni, made with True instead of False.
    ''' </summary>
    Private Sub frmDiscounts_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Reformats both total boxes on every change, including each increment made by dgv_RowsAdded.
    ''' </summary>
    Private Sub txtSumTedad_TextChanged(sender As Object, e As EventArgs) Handles txtPercent.TextChanged, txtTotal.TextChanged
        FormatCur(sender, False, False)
    End Sub

    ''' <summary>
    ''' F3 in the grid acts like the search button.
    ''' </summary>
    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs for each row that btnRefresh_Click inserts, and negative amounts are coloured red.
    ''' Totals are summed with commas stripped: a total of 1,500 plus a row of -200 becomes 1300,
    ''' which FormatCur then regroups.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If

        SelRow(sender, e.RowIndex)
        txtPercent.Text = Val(txtPercent.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Percent").Value.ToString.Replace(",", ""))
        txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
    End Sub

    ''' <summary>
    ''' While the filter is shown the rest of the form is locked and Escape cancels the filter.
    ''' Otherwise Escape closes the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' Each filter checkbox enables only its own input, and btnOK_Click ignores filters whose box
    ''' is unchecked.
    ''' </summary>
    Private Sub chkBabat_CheckedChanged(sender As Object, e As EventArgs) Handles chkBabat.CheckedChanged
        cboBabat.Enabled = sender.Checked
    End Sub

    ''' <summary>
    ''' Dates are validated first. Every clause ends in " and" so clauses can chain without tracking
    ''' which comes first. The dates are inserted as text and compared with IDate.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        SQL = "SELECT Sanad.IDate,Sanad.DID,Discount.* from Sanad inner join Discount on Sanad.ID=Discount.SanadID WHERE IDate<='" & mskTDate.SelectedDate & "'and IDate>='" &
              mskFDate.SelectedDate & "' and"

        If chkDoc.Checked Then
            ' Val returns 0 for blank or non-numeric text, so an empty From box gives a lower
            ' bound of 0.
            SQL &= " SanadID<=" & Val(txtTDoc.Text) & " and SanadID>=" & Val(txtFDoc.Text) & " and"
        End If

        If chkBabat.Checked Then
            ' The entry whose value is 3 matches any positive DID rather than DID=3. This mirrors
            ' the display mapping in btnRefresh_Click.
            If cboBabat.SelectedValue = 3 Then
                SQL &= " DID>0 and"
            Else
                SQL &= " DID=" & cboBabat.SelectedValue.ToString & " and"
            End If
        End If

        If chkPName.Checked Then
            SQL &= " Discount.PID=" & cboPName.SelectedValue.ToString & " and"
        End If

        ' The date clause guarantees a trailing "and". Removing the last four characters drops "
        ' and", e.g. "...'x' and" becomes "...'x'".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)

        ' Filter caption kept for the report header and the print log entry.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' Loads the query into table Discounts, then clears the totals and the grid so dgv_RowsAdded
    ''' rebuilds the totals from zero. If the load fails, the previous rows and totals stay.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        If Not LoadData(SQL, "Discounts", ds, cnnAccounting, True) Then Exit Sub
        txtPercent.Clear()
        txtTotal.Clear()
        dgv.Rows.Clear()

        Dim s As String = ""
        Dim st As String = ""

        For Each r As DataRow In ds.Tables("Discounts").Rows
            s = ""
            ' The Amaliat label depends only on the sign of Amount: negative amounts get one
            ' label, and zero or positive amounts get the other.
            If r("Amount") < 0 Then
                st = "پرداخت تخفیف"
            Else
                st = "دریافت تخفیف"
            End If

            ' DID chooses where the counterparty name comes from. Invoices are used for -1, -2,
            ' -11 and -22, Money for -6, Furniture for -7 and Hazineh for positive values. Where
            ' two queries run, the name of the registered person is followed by the PName stored
            ' on the source row. Any other DID leaves s empty.
            Select Case r("DID")
                Case -1, -2, -11, -22
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from InVoice where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s = cmd.ExecuteScalar
                    cmd.Dispose()

                    cmd = New SqlClient.SqlCommand("select PName from InVoice where SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s += cmd.ExecuteScalar
                    cmd.Dispose()

                Case -6
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Money where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s = cmd.ExecuteScalar
                    cmd.Dispose()

                Case -7
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Furniture where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s = cmd.ExecuteScalar
                    cmd.Dispose()


                    cmd = New SqlClient.SqlCommand("select PName from Furniture where SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s += cmd.ExecuteScalar
                    cmd.Dispose()

                Case Is > 0
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Hazineh where SanadID=@SanadID)",
                                                   cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s = cmd.ExecuteScalar
                    cmd.Dispose()


                    cmd = New SqlClient.SqlCommand("select PName from Hazineh where SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", r("SanadID"))
                    s += cmd.ExecuteScalar
                    cmd.Dispose()

            End Select

            ' The category combo doubles as a lookup. Selecting the DID, or 3 for any positive
            ' DID, makes its Text the category name written to the grid.
            cboBabat.SelectedValue = r("DID")
            If r("DID") > 0 Then cboBabat.SelectedValue = 3
            ' Inserting at RowCount appends the row, and the second value is a running row number
            ' starting at 1. The discount's own PName is prefixed to the looked-up name.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, st, r("SanadID"), r("IDate"), r("Amount"), r("DPercent"), r("PName") & s, cboBabat.Text, r("Description"))
        Next

        InsertToLog("مشاهده ی فرم تخفیف ها ", TT.Discount)

        ' Hiding the filter re-enables the toolbar and bottom panel.
        gbxFilter.Visible = False
    End Sub

    ''' <summary>
    ''' Both print menu items share this handler. The sender decides between all visible rows and
    ''' only the selected visible rows.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The reports folder comes from the attached database file's directory minus its last five
        ' characters, e.g. C:\App\Data becomes C:\App and reports load from C:\App\Reports.
        Dim cnb As New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim s As String = IO.Path.GetDirectoryName(cnb.AttachDBFilename)
        s = s.Substring(0, s.Length - 5)

        ' Report columns are given as name|type pairs and match the grid columns copied below.
        PrintTable(ds, "dsc", "Amaliat|String", "SanadID|Int64", "IDate|String", "Amount|String", "Percent|String", "PName|String", "Babat|String",
                   "Description|String")

        If sender Is mnuAllRows Then
            For Each r As DataGridViewRow In dgv.Rows
                ' Rows hidden in the grid are skipped. Amounts are reformatted with thousands
                ' separators and up to four decimals.
                If r.Visible Then ds.Tables("dsc").Rows.Add(r.Cells("Amaliat").Value.ToString,
                                                            r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value,
                                                            Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Percent").Value, r.Cells("PName").Value, r.Cells("Babat").Value, r.Cells("Description").Value)
            Next

            frmCReporting.Reporting(s & "\Reports", "dsc", ds.Tables("dsc"),
                                    "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtPercent.Text + "&Total=" + txtTotal.Text)

        Else
            ' Tag serves as an accumulator so the total covers only the selected rows, while Sum
            ' still passes the full txtPercent value.
            txtTotal.Tag = 0

            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible AndAlso r.Selected Then
                    ds.Tables("dsc").Rows.Add(r.Cells("Amaliat").Value.ToString, r.Cells("SanadID").Value.ToString.Replace(",", ""),
                                              r.Cells("IDate").Value,
                                              Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Percent").Value, r.Cells("PName").Value, r.Cells("Babat").Value, r.Cells("Description").Value)
                    txtTotal.Tag += Val(r.Cells("Amount").Value.ToString.Replace(",", ""))
                End If
            Next

            frmCReporting.Reporting(s & "\Reports", "dsc", ds.Tables("dsc"),
                                    "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtPercent.Text + "&Total=" + Format(txtTotal.Tag, "###,0.####"))

        End If

        ' Logs the print action together with the filter caption.
        InsertToLog("چاپ تخفیف ها " + dgv.Tag, TT.Discount)
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboBabat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBabat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)

    End Sub

    Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs) Handles chkPName.CheckedChanged
        cboPName.Enabled = sender.Checked
    End Sub

    Private Sub chkDoc_CheckedChanged(sender As Object, e As EventArgs) Handles chkDoc.CheckedChanged
        txtFDoc.Enabled = sender.Checked
        txtTDoc.Enabled = sender.Checked
    End Sub

    Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPtName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBabat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBabat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkDoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkDoc.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFDoc_GotFocus(sender As Object, e As EventArgs) Handles txtFDoc.GotFocus

    End Sub

    ''' <summary>
    ''' Only digit keys are kept, so the document bounds read by Val in btnOK_Click are whole
    ''' numbers.
    ''' </summary>
    Private Sub txtFDoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFDoc.KeyPress
        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTDoc_GotFocus(sender As Object, e As EventArgs) Handles txtTDoc.GotFocus
        Sel(sender)
    End Sub

    ''' <summary>
    ''' Same digit-only rule as the From box.
    ''' </summary>
    Private Sub txtTDoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTDoc.KeyPress
        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Radif(sender, False)
    End Sub
End Class
