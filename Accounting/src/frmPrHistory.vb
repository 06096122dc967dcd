' Shows, as of a chosen date, the summed Tedad for each distinct combination of a good and its
' enabled custom properties, and prints either all shown rows or only the selected ones. MeIni
' loads the goods list and the single Custom settings row into the shared DataSet ds, and the
' later handlers read that row's Key flags to decide which property columns are shown, queried and
' printed. btnOK_Click reads the distinct combinations into the "Prop" table. For each combination
' it runs a sum query and a row query through the shared cmd field. dgv_RowsAdded keeps txtSum
' equal to the running total of the added rows.
Imports System.Data.SqlClient
Public Class frmPrHistory
    ''' <summary>
    ''' Holds the GName, Custom, Prop and prh tables across handlers, so MeIni must have filled
    ''' Custom before btnOK_Click or btnPrint_Click index its first row; it is disposed when the
    ''' form closes.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Reassigned for every query inside btnOK_Click's loop rather than kept as one prepared
    ''' command.
    ''' </summary>
    Dim cmd As SqlCommand

    ''' <summary>
    ''' The settings and grid setup run only before the form is first created; every call reloads
    ''' the lists, resets the date and results, and reopens the filter box.
    ''' </summary>
    Friend Sub MeIni()
        If Not Me.Created Then
            Me.MdiParent = frmMain
            FormSettings(Me, False, 0)
            GridSettings(dgv, False)
        End If
        ' Exits before showing the form if the goods list fails to load; only goods with SID above
        ' zero are offered, ordered by name.
        If Not LoadData("select GName,ID from Good where SID>0 order by GName", "GName", ds, cnnAccounting, True) Then Exit Sub
        cboGName.DataSource = ds
        ' The members are table-qualified ("GName.GName") because the data source is the whole
        ' DataSet rather than the table.
        cboGName.DisplayMember = "GName.GName"
        cboGName.ValueMember = "GName.ID"
        mskFDate.Text = frmMain.lblNow.Text
        dgv.Rows.Clear()
        txtSum.Clear()
        ' Showing gbxFilter triggers gbxFilter_VisibleChanged, which locks the bottom panel and
        ' toolbar until a filter is applied or cancelled.
        gbxFilter.Visible = True

        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
        ' Each PropN column takes its Tag from KeyN and its header from PropN of the first Custom
        ' row; the Tags decide visibility just below.
        For i = 1 To 6
            dgv.Columns("Prop" & i).Tag = ds.Tables("Custom").Rows(0)("Key" & i)
            dgv.Columns("Prop" & i).HeaderText = ds.Tables("Custom").Rows(0)("Prop" & i)
        Next
        ' A column is made visible only when the seventh character of strV is at least its number
        ' and its Key flag is true; for example, a 3 there with Key1 and Key3 set shows Prop1 and
        ' Prop3 only.
        If strV.Substring(6, 1) >= 1 AndAlso dgv.Columns("Prop1").Tag Then dgv.Columns("Prop1").Visible = True
        If strV.Substring(6, 1) >= 2 AndAlso dgv.Columns("Prop2").Tag Then dgv.Columns("Prop2").Visible = True
        If strV.Substring(6, 1) >= 3 AndAlso dgv.Columns("Prop3").Tag Then dgv.Columns("Prop3").Visible = True
        If strV.Substring(6, 1) >= 4 AndAlso dgv.Columns("Prop4").Tag Then dgv.Columns("Prop4").Visible = True
        If strV.Substring(6, 1) >= 5 AndAlso dgv.Columns("Prop5").Tag Then dgv.Columns("Prop5").Visible = True
        If strV.Substring(6, 1) >= 6 AndAlso dgv.Columns("Prop6").Tag Then dgv.Columns("Prop6").Visible = True

        Dim fStyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
        ' A stored FontStyle of 1 gives bold, any other value regular; the size falls back to the
        ' form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fStyle = System.Drawing.FontStyle.Bold
        dgv.Font = New System.Drawing.Font(Me.Font.Name, CType(GetRegistryValue("Settings", "FontSize", Me.Font.Size), Single), fStyle)

        Me.Show()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Calls the same settings helpers as MeIni, this time with the flag set to True, then
        ' disposes the shared DataSet.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub txtSumTedad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged, txtTotal.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub dgvGHistory_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 in the grid opens the search exactly as the search button does.
        If e.KeyCode = Keys.F3 Then Me.btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs for each row btnOK_Click adds, so txtSum ends as the total of the listed rows; commas
    ''' are stripped first because FormatCur formats the box, e.g. rows of 5 and 12.5 give 17.5.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Tedad").Value.ToString.Replace(",", ""))
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, Escape maps to btnCancel rather than closing the form.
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

    Private Sub chkSanadID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGName.CheckedChanged
        ' btnOK_Click reads this checkbox to decide whether to restrict the search to the chosen
        ' good.
        cboGName.Enabled = sender.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Clearing first makes dgv_RowsAdded's running total start from zero.
        txtSum.Clear()
        txtTotal.Clear()
        dgv.Rows.Clear()

        ' An invalid date stops here with the previous results already cleared.
        If Not CheckDate(mskFDate) Then Exit Sub

        ' Builds the select list from the good and the enabled properties. For example, Key1 and
        ' Key3 set gives "GID,Prop1,Prop3" once the trailing comma is removed.
        Dim Props As String = "GID,"
        For i = 1 To 6
            If ds.Tables("Custom").Rows(0)("Key" & i) Then Props += "Prop" & i & ","
        Next
        If Props.EndsWith(",") Then Props = Props.Remove(Props.Length - 1)

        ' Both branches read only rows with Main=1, SID above zero and DID of -1 or -100; checking
        ' chkGName further limits them to the chosen good's ID.
        If chkGName.Checked Then
            If Not LoadData("select Distinct " & Props & " from vewIVHistory WHERE Main=1 and SID>0 and (DID =-1 or DID=-100)" & " and GID=" & Val(cboGName.SelectedValue).ToString, "Prop", ds, cnnAccounting, True) Then Exit Sub
        Else
            If Not LoadData("select Distinct " & Props & " from vewIVHistory WHERE Main=1 and SID>0 and (DID =-1 or DID=-100)", "Prop", ds, cnnAccounting, True) Then Exit Sub
        End If

        MouseWait()
        Dim Tedad As Double = 0
        Dim row As DataRow
        For Each row In ds.Tables("Prop").Rows

            'تحصيل جمع موجودي براي مجموعه خصوصيات مختلف کالا
            cmd = New SqlCommand("select Sum(Tedad)as Sum from vewIVHistory WHERE Main=1 and SID>0 and IDate<=@IDate and", cnnAccounting)
            ' Each enabled property appends " PropN=@PropN and" and the row's own good closes the
            ' condition, so goods with the same properties keep their own stock. With only Key1 set,
            ' the result is "... IDate<=@IDate and Prop1=@Prop1 and GID=7".
            cmd.Parameters.AddWithValue("@IDate", mskFDate.Text)
            For i = 1 To 6
                If ds.Tables("Custom").Rows(0)("Key" & i) Then
                    cmd.CommandText += " Prop" & i & "=@Prop" & i & " and"
                    cmd.Parameters.AddWithValue("@Prop" & i, row("Prop" & i).ToString)
                End If
            Next
            cmd.CommandText += " GID=" & Val(row("GID")).ToString
            ' Val turns the text of a NULL sum (no rows up to the date) into 0, so that
            ' combination gets no grid row below.
            Tedad = Val(cmd.ExecuteScalar.ToString)
            cmd.Dispose()

            'تحصيل تک ردیف جهت اضافه کردن در گريد و نمايش
            cmd = New SqlCommand("select GCode,GName,GID from vewIVHistory WHERE Main=1 and SID>0 and IDate<=@IDate and", cnnAccounting)
            cmd.Parameters.AddWithValue("@IDate", mskFDate.Text)
            For i = 1 To 6
                If ds.Tables("Custom").Rows(0)("Key" & i) Then
                    cmd.CommandText += " Prop" & i & "=@Prop" & i & " and"
                    cmd.Parameters.AddWithValue("@Prop" & i, row("Prop" & i).ToString)
                End If
            Next
            cmd.CommandText += " GID=" & Val(row("GID")).ToString
            Dim sdr As SqlDataReader = cmd.ExecuteReader
            ' Only the first matching row is read; a non-zero Tedad means the same conditions
            ' matched at least one row, so the fields exist whenever they are used.
            sdr.Read()
            ' Index 0 is unused so that Props1(i) lines up with PropN; disabled properties get
            ' empty text for their hidden columns.
            Dim Props1(6) As String
            For i = 1 To 6
                If ds.Tables("Custom").Rows(0)("Key" & i) Then
                    Props1(i) = row("Prop" & i).ToString
                Else
                    Props1(i) = ""
                End If
            Next

            ' The first cell is the next row number, taken before the row is added.
            If Tedad <> 0 Then dgv.Rows.Add(dgv.RowCount + 1, sdr("GCode"), sdr("GName").ToString, Props1(1), Props1(2), Props1(3), Props1(4), Props1(5), Props1(6), Tedad)

            ' The reader must be closed before the next iteration runs a command on the same
            ' connection.
            sdr.Close()
        Next

        dgv.Sort(dgv.Columns("GName"), System.ComponentModel.ListSortDirection.Ascending)
        ' cboGName.Tag records the good name the results were filtered by, or empty for all goods;
        ' dgv.Tag holds the date text that printing passes as the Filter parameter.
        If chkGName.Checked Then
            cboGName.Tag = cboGName.Text
        Else
            cboGName.Tag = ""
        End If
        gbxFilter.Visible = False
        dgv.Tag = " تا " & mskFDate.Text
        MouseUnWait()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reruns the search with the filter values currently in the box.
        btnOK_Click(sender, New EventArgs)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The report folder is the database file's directory with its last five characters cut
        ' off, plus "\Reports"; a directory ending in "\Data" becomes its parent.
        Dim cs As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim path As String = System.IO.Path.GetDirectoryName(cs.AttachDBFilename)
        path = path.Substring(0, path.Length - 5)

        ' Passes the "prh" name and nine name|type specs, in the same order as the cell values
        ' added below.
        PrintTable(ds, "prh", New String() {"Code|String", "GName|String", "Prop1|String", "Prop2|String", "Prop3|String", "Prop4|String", _
                       "Prop5|String", "Prop6|String", "Tedad|String"})

        Dim r As DataGridViewRow
        ' Both branches copy only visible rows, stripping commas from Code and Tedad and
        ' reformatting Tedad with strCur.
        If sender Is mnuAllRows Then
            For Each r In dgv.Rows
                If r.Visible Then ds.Tables("prh").Rows.Add(r.Cells("Code").Value.ToString.Replace(",", ""), r.Cells("GName").Value.ToString, r.Cells("Prop1").Value.ToString, r.Cells("Prop2").Value.ToString, r.Cells("Prop3").Value.ToString, r.Cells("Prop4").Value.ToString, r.Cells("Prop5").Value.ToString, r.Cells("Prop6").Value.ToString, Format(Val(r.Cells("Tedad").Value.ToString.Replace(",", "")), strCur))
            Next
            ' Report parameters are name=value pairs joined with "&"; here Sum is txtSum, the
            ' total of all listed rows, and each PropN header is passed even when its column is
            ' hidden.
            frmCReporting.Reporting(path & "\Reports", "prh", ds.Tables("prh"), "IDate=" & frmMain.lblNow.Text + "&GName=" & Me.Text & "&Filter=" & dgv.Tag & "&Sum" & "=" & txtSum.Text & "&Prop1=" & dgv.Columns("Prop1").HeaderText & "&Prop2=" & dgv.Columns("Prop2").HeaderText & "&Prop3=" & dgv.Columns("Prop3").HeaderText & "&Prop4=" & dgv.Columns("Prop4").HeaderText & "&Prop5=" & dgv.Columns("Prop5").HeaderText & "&Prop6=" & dgv.Columns("Prop6").HeaderText)
        Else
            ' For a selection the total is rebuilt in txtSum.Tag from the selected visible rows
            ' only, e.g. selecting rows of 4 and 6 prints a Sum of 10 formatted with strCur.
            txtSum.Tag = 0
            For Each r In dgv.Rows
                If r.Visible AndAlso r.Selected Then
                    ds.Tables("prh").Rows.Add(r.Cells("Code").Value.ToString.Replace(",", ""), r.Cells("GName").Value.ToString, r.Cells("Prop1").Value.ToString, r.Cells("Prop2").Value.ToString, r.Cells("Prop3").Value.ToString, r.Cells("Prop4").Value.ToString, r.Cells("Prop5").Value.ToString, r.Cells("Prop6").Value.ToString, Format(Val(r.Cells("Tedad").Value.ToString.Replace(",", "")), strCur))
                    txtSum.Tag += Val(r.Cells("Tedad").Value.ToString.Replace(",", ""))
                End If
            Next
            frmCReporting.Reporting(path & "\Reports", "prh", ds.Tables("prh"), "IDate=" & frmMain.lblNow.Text + "&GName=" & Me.Text & "&Filter=" & dgv.Tag & "&Sum" & "=" & Format(txtSum.Tag, strCur) & "&Prop1=" & dgv.Columns("Prop1").HeaderText & "&Prop2=" & dgv.Columns("Prop2").HeaderText & "&Prop3=" & dgv.Columns("Prop3").HeaderText & "&Prop4=" & dgv.Columns("Prop4").HeaderText & "&Prop5=" & dgv.Columns("Prop5").HeaderText & "&Prop6=" & dgv.Columns("Prop6").HeaderText)
        End If
    End Sub

    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFDate.GotFocus
        Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        ' FocusNextControl gets the sender's parent, so focus moves among the controls inside the
        ' same container.
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkFactor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboFactot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkProp1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The digit is the last character of the sender's name, so chkProp3 toggles cboProp3
        ' inside pnlProp3 in gbxFilter.
        gbxFilter.Controls("pnlProp" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cboProp" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub
    Private Sub chkGGID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGGID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
