''' <summary>
''' Shows the ledger history of one voucher from vewSHistory in a grid, builds a description text
''' for each row, keeps a running total and prints the visible rows as a report. MeIni stores the
''' voucher ID in Tag and sets the starting query. btnOK can narrow that query to a date range. Both
''' paths end in btnRefresh_Click, which reloads the data and rebuilds the grid. The handlers share
''' the form-level SQL text, the ds DataSet, the cmd field and Tag, so MeIni must run before any
''' other handler reads them.
''' </summary>
Public Class frmSPrint
    Dim SQL As String
    Dim ds As New DataSet
    Dim cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Both date pickers start at the main form's current-date label. Tag must be set before the
    ''' query text is built and before the refresh, because both read it.
    ''' </summary>
    Friend Sub MeIni(SanadID As Long)
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        Tag = SanadID
        ' The starting query has no date filter. With SanadID fixed, ordering by IDate and then
        ' Amount DESC puts debit (positive) rows ahead of credit rows on the same day.
        SQL = "select * from vewSHistory where DID>-100 and SanadID=" & Tag & " ORDER BY IDate,SanadID,Amount DESC"
        ' PerformClick runs btnRefresh_Click with the SQL just set, so the grid is filled before
        ' Show makes the form visible.
        btnRefresh.PerformClick()
        dgv.Font = New System.Drawing.Font(Font.Name, 10, Drawing.FontStyle.Regular)
        Show()
    End Sub
    Private Sub frmSPrint_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' These are the same settings helpers MeIni calls with False, here called with True. The
        ' shared DataSet is then disposed with the form.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 in the grid opens the same search as the toolbar button.
        If e.KeyCode = Keys.F3 Then
            btnSearch.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' This runs once for each inserted row. The Bed cell is parsed with commas stripped and added
    ''' to the running total in txtBes, which is then copied to txtBed. For example, a total of
    ''' "1,000" plus a Bed of 250 gives Val("1000") + 250 = 1250. btnRefresh clears both boxes
    ''' first, so the total restarts on every load.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(dgv, e.RowIndex)
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBed.Text = txtBes.Text
    End Sub
    Private Sub dgv_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.Sorted
        Radif(sender, False)
    End Sub
    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        ' The parent container is passed so the helper can move focus among the controls that
        ' share it.
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The report table "sht" is given as name|type pairs. Only visible rows are copied below,
        ' so rows hidden in the grid are left out of the printout.
        PrintTable(ds, "sht", {"SanadID|Int64", "IDate|String", "Comment|String", "Bed|String", "Bes|String", "State|String", "MandehP|String", "Description|String"})
        For Each row As DataGridViewRow In dgv.Rows
            ' Each number is parsed with commas stripped and then reformatted with "###,0.####".
            ' For example, 1234567.5 becomes "1,234,567.5" and 0 becomes "0".
            If row.Visible Then ds.Tables("sht").Rows.Add(row.Cells("SanadID").Value.ToString.Replace(",", ""), row.Cells("IDate").Value, row.Cells("Comment").Value, Format(Val(row.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(row.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), row.Cells("State").Value, Format(Val(row.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"), row.Cells("Description").Value)
        Next
        ' This looks up the name of the user linked to this voucher in Sanad. It runs as a scalar
        ' query when the report parameters are built below.
        cmd = New SqlClient.SqlCommand("select UName from Users where ID in(select UserID from Sanad where ID=@ID)", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", Tag)
        Dim cnnsb As SqlClient.SqlConnectionStringBuilder
        Dim UDir As String
        ' The report folder comes from the attached database file in the connection string. The
        ' last five characters of its directory are dropped, and "\Reports" is then appended.
        cnnsb = New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        UDir = IO.Path.GetDirectoryName(cnnsb.AttachDBFilename)
        UDir = UDir.Substring(0, UDir.Length - 5)
        ' The report parameters travel as one &-joined string of name=value pairs: the current
        ' date, the form caption, the user name and the total from txtBed.
        frmCReporting.Reporting(UDir & "\Reports", "spt", ds.Tables("sht"), "IDate=" & frmMain.lblNow.Text & "&PName=" & Text & "&UName=" & cmd.ExecuteScalar.ToString & "&Sum=" & txtBed.Text, New DataTable() {})
        ' dgv.Tag holds the date-range label set by btnOK, so the log entry names the printed
        ' range.
        InsertToLog("چاپ گزارش " + Text + " " + dgv.Tag, 23)
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub
    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' If either date fails CheckDate, SQL and the grid stay as they were.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        ' Dates are compared as text. This orders correctly only while SelectedDate stays
        ' zero-padded like "1399/02/26". Both ends of the range are included. This query is
        ' limited to the voucher in Tag.
        SQL = "select * from vewSHistory where DID>-100 and SanadID=" & Tag & " and IDate>='" & mskFDate.SelectedDate & "' and IDate<='" & mskTDate.SelectedDate & "' ORDER BY IDate,SanadID,Amount DESC"
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        ' This "from … to …" label is used by the log entries in btnRefresh and btnPrint.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        ' The refresh handler is called directly, so it reloads with the new SQL.
        btnRefresh_Click(sender, New EventArgs())
    End Sub
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim Sharh As String = ""
        Dim Babat As String = ""
        Dim Person As String = ""
        Dim bed As Double = 0
        Dim bes As Double = 0
        Dim Ferooshi As Double = 0
        ' If LoadData fails, the method returns before the grid and totals are cleared, and the
        ' old rows stay on screen.
        If Not LoadData(SQL, "SHistory", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        txtBed.Clear()
        txtBes.Clear()
        For Each rw As DataRow In ds.Tables("SHistory").Rows
            Sharh = ""
            Person = ""
            Babat = ""
            ' The sign of Amount decides the column. For example, 1500.6 gives bed 1501, and
            ' -200.4 gives bes 200. Zero goes to the Else branch, where both are 0. Math.Round
            ' rounds halves to even by default, so 2.5 becomes 2.
            If rw("Amount") > 0 Then
                bed = Math.Round(rw("Amount"))
                bes = 0
            Else
                bes = Math.Round(Math.Abs(rw("Amount")))
                bed = 0
            End If
            ' Rows are checked in table order. The loop stops at the first row that either matches
            ' DID or meets a positive DID. A DID of zero or below with no match leaves Babat empty.
            For Each rwD As DataRow In dsAccounting.Tables("Babat").Rows
                If rw("DID") = rwD("DID") Then
                    Babat = rwD("Babat")
                    Exit For
                ElseIf rw("DID") > 0 Then
                    Babat = "هزینه/درآمد"
                    Exit For
                End If
            Next
            ' These checks run in sequence, and each matching one overwrites Sharh. The last match
            ' wins, so reordering the blocks changes the text shown.
            If Not rw("CHID") Is DBNull.Value Then Sharh = "صندوق " & rw("CName")
            If Not rw("OBHID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select SerialNo,BName from BHistory inner join Bank on BHistory.BID=Bank.ID where BHistory.ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", rw("BBHID"))
                ' The reader is advanced once before its fields are read. It is closed before the
                ' next command opens another reader.
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                dr.Read()
                Sharh = "اسناد پرداختی پاس شدن چک شماره " & dr("SerialNo") & " بانک " & dr("BName")
                dr.Close()
                cmd.Dispose()
            End If
            ' For bank rows, the sign of Amount and whether DID is -9 choose among four texts.
            If Not rw("BHID") Is DBNull.Value Then
                If rw("Amount") < 0 Then
                    If rw("DID") = -9 Then
                        Sharh = " بانک " & rw("BName")
                    Else
                        Sharh = "اسناد پرداختی چک شماره " & rw("SerialNo") & " بانک " & rw("BName")
                    End If
                Else
                    If rw("DID") = -9 Then
                        Sharh = "بانک- " & rw("BName")
                    Else
                        Sharh = "بانک " & rw("BName") & " فیش واریز به حساب شماره " & rw("SerialNo")
                    End If
                End If
            End If
            ' The RRCID case writes the received cheque's serial number and bank name, taken
            ' straight from the view row.
            If Not rw("RRCID") Is DBNull.Value Then Sharh = "اسناد دریافتی چک شماره " & rw("RCSerialNo") & " بانک " & rw("RCBName")
            ' For ORCID rows, the cheque details come from RCheque. A DID of -9 picks the "passed"
            ' wording, and any other DID picks the "spent" wording.
            If Not rw("ORCID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select SerialNo,BName,RDate from RCheque where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", rw("RCID"))
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                dr.Read()
                If rw("DID") = -9 Then
                    Sharh = "اسناد دریافتی- پاس شدن چک شماره " & dr("SerialNo") & " بانک " & dr("BName")
                Else
                    Sharh = "اسناد دریافتی خرج چک شماره " & dr("SerialNo") & " بانک " & dr("BName")
                End If
                dr.Close()
            End If
            ' The person's name is fetched by PID. A DID of -5 adds the "receipt and payment"
            ' wording.
            If Not rw("CrID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", rw("PID"))
                Person = cmd.ExecuteScalar
                cmd.Dispose()
                If rw("DID") = -5 Then
                    Sharh = "جاری اشخاص دریافت و پرداخت " & Person
                Else
                    Sharh = "جاری اشخاص " & Person
                End If
            End If
            If Not rw("DcID") Is DBNull.Value Then Sharh = "تخفیف"
            ' In invoice rows, the sign of Amount picks the word before the party name. The
            ' description joins Babat, the absolute quantity, the unit and the goods name, then
            ' the party names and the invoice code.
            If Not rw("IVID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from InVoice where ID=@ID)", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", rw("IVID"))
                Person = cmd.ExecuteScalar
                cmd.Dispose()
                Dim FrV As String
                If rw("Amount") > 0 Then
                    FrV = " از "
                Else
                    FrV = " به "
                End If
                Dim Qty As String = Babat & " "
                Sharh = Qty & Math.Abs(rw("Tedad")) & " " & rw("RUnit") & " " & rw("GName") & FrV & rw("PName") & Person & " (فاکتور " & rw("Code") & ")"
            End If
            ' In expense rows, the expense name is followed by the view's PName and the name found
            ' through Hazineh.
            If Not rw("HID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Hazineh where ID=@ID)", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", rw("HID"))
                Person = cmd.ExecuteScalar
                cmd.Dispose()
                Sharh = "هزینه " & rw("HName") & " " & rw("PName") & Person
            End If
            ' In capital rows, the person is found through the Money table.
            If Not rw("MID") Is DBNull.Value Then
                cmd = New SqlClient.SqlCommand("select PName from Persons where ID in(select PID from Money where ID=@ID)", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", rw("MID"))
                Person = cmd.ExecuteScalar
                cmd.Dispose()
                Sharh = "سرمایه " & Person
            End If
            ' In asset rows, the FrName field from the view is used.
            If Not rw("FrID") Is DBNull.Value Then Sharh = "اموال " & rw.Item("FrName")
            If rw("DID") = -100 Then Sharh = "سند افتتاحیه "
            ' The values must follow the designer's column order. RowCount + 1 gives a 1-based row
            ' number. Each Add raises RowsAdded, which updates the totals.
            ' Rows go in with Insert at the end rather than Add: Mono raises RowsAdded before Add has set
            ' the values, and the RowsAdded handlers read them.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Math.Round(rw("Amount")), rw("SanadID").ToString, rw("IDate"), Sharh, bed, bes, "", 0, 0, rw("Description").ToString)
        Next
        ' A view entry is logged after every load, including the first one from MeIni.
        InsertToLog("مشاهده ی گزارش " + Text + " " + dgv.Tag, 23)
        ' SelRow leaves the last inserted row selected, so the selection is cleared here. Clicking
        ' Cancel then hides the filter box, which closes it after an OK reload.
        dgv.ClearSelection()
        btnCancel.PerformClick()
    End Sub
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the toolbar and bottom panel are disabled and Escape maps
        ' to btnCancel. Once it is hidden, Escape closes the form.
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub
    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtBed.TextChanged, txtBes.TextChanged
        ' Both total boxes are reformatted on every change. This is why the code that reads them
        ' strips commas before calling Val.
        FormatCur(sender, False, True)
    End Sub
End Class
