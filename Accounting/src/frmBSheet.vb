' Builds a two-column balance report as of one chosen date, with asset rows on the left and
' liability and capital rows on the right, all drawn from the accounting database. MeIni loads the
' person and goods ID lists once into the shared DataSet. OK validates the date and stores it in
' the grid's Tag, then runs the refresh. Refresh sums each account group with SQL scalars, values
' stock per good, takes the period profit from frmBenefit, and fills the grid. Print copies the
' visible grid rows into a table and hands it to the report viewer with the same date.
Option Compare Text

Public Class frmBSheet

    ''' <summary>
    ''' Shared by every handler: PID and GID are filled by MeIni, and the refresh reuses the same
    ''' table names, Custom, Rial, Bought and Sold, replacing them on each pass.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Slots are rebuilt on every refresh; slots 0, 2, 3, 4, 6 and 7 stay alive after their loops
    ''' because the grid rows call ExecuteScalar on them again.
    ''' </summary>
    Dim cmd(8) As SqlClient.SqlCommand
    Friend Sub MeIni()
        MdiParent = frmMain
        FormSettings(Me, False, 0)

        GridSettings(dgv, False)

        ' The refresh iterates these two tables, so new persons or goods appear only after the
        ' form is opened again.
        If Not LoadData("select ID from Persons", "PID", ds, cnnAccounting, True) Then Exit Sub
        If Not LoadData("select ID from Good where SID>0", "GID", ds, cnnAccounting, True) Then Exit Sub
        ' The report date starts as the date shown on the main form.
        mskDate.SelectedDate = frmMain.lblNow.Text

        'تنظیمات ظاهر لیست
        Dim mfont As FontStyle = FontStyle.Regular
        ' Stored value 1 means bold; the font size falls back to the form's own size when no
        ' setting is stored.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then mfont = FontStyle.Bold
        dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), mfont)


        Show()
    End Sub

    Private Sub frmBSheet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)

        GridSettings(dgv, True)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    ''' <summary>
    ''' Refresh is disabled here, so only OK, which validates the date, can turn it back on.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        btnRefresh.Enabled = False
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' While the filter box is open, the toolbar and bottom panel are locked and Escape closes the
    ''' filter box instead of the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not modDate.CheckDate(mskDate) Then Exit Sub
        ' The Tag keeps the date of the last report, which the log entry and the printed report
        ' use later.
        dgv.Tag = mskDate.SelectedDate
        btnRefresh_Click(sender, New EventArgs)
        ' This must come after the refresh, because the refresh ends by pressing Cancel, which
        ' disables this button again.
        btnRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Row order is fixed: row 0 is the header, rows 1 to 6 are asset items, row 7 holds the
    ''' totals, row 8 is blank, row 9 is the capital header, rows 10 to 12 are capital lines and row
    ''' 13 is the final sum. The index-based styling below depends on this order.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim BedehkaranSum As Double, BestankaranSum As Double

        MouseWait()
        dgv.Rows.Clear()

        'حساب صندوقها
        dgv.Rows.Add("دارایی", "", "بدهی", "")
        dgv.Rows(0).DefaultCellStyle.BackColor = Color.LemonChiffon
        dgv.Rows(0).DividerHeight = 2
        cmd(0) = New SqlClient.SqlCommand("select sum(Amount) from CHistory inner join Sanad on CHistory.SanadID=Sanad.ID where IDate<=@IDate", cnnAccounting)
        cmd(0).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)
        ' Each person's credit balance up to the date goes to one of two totals. For example,
        ' balances 500, -200 and an empty sum give 500 and -200, shown as 500 and 200. An empty
        ' sum reads as 0 through Val.
        For Each rw As DataRow In ds.Tables("PID").Rows
            cmd(1) = New SqlClient.SqlCommand("select sum(Amount) from Credit inner join Sanad on Sanad.ID=Credit.SanadID where Credit.PID=@PID and IDate<=@IDate", cnnAccounting)
            cmd(1).Parameters.AddWithValue("@PID", rw("ID"))
            cmd(1).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)
            ' The same scalar is run again for the sum it adds, so each person costs two queries.
            If Val(cmd(1).ExecuteScalar().ToString()) > 0 Then
                BedehkaranSum += Val(cmd(1).ExecuteScalar().ToString())
            Else
                BestankaranSum += Val(cmd(1).ExecuteScalar().ToString())
            End If
            cmd(1).Dispose()
        Next

        'حساب بانکها
        cmd(2) = New SqlClient.SqlCommand("select distinct (select sum(BHistory.Amount) from BHistory )-( select sum(BHistory.Amount) from BHistory where state<>1 and BHistory.ID not in ( select BHistory.ID  from BHistory inner  join OBHistory on OBHistory.BHID=BHistory.ID  where  OBHistory.Amount is not null)) from BHistory  where RDate<=@IDate", cnnAccounting)
        ' The parameter survives the CommandText swap below, so both versions of the query get the
        ' date.
        cmd(2).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)

        ' With the box checked, the complex query is kept; otherwise it becomes a plain sum of
        ' amounts up to the date.
        If Not chkPass.Checked Then
            cmd(2).CommandText = "select sum(Amount) from BHistory where RDate<=@IDate"
        End If

        cmd(3) = New SqlClient.SqlCommand("select sum(BHistory.Amount) from BHistory inner join Sanad on BHistory.SanadID=Sanad.ID  left outer  join OBHistory on OBHistory.BHID=BHistory.ID where BHistory.Amount<0  and OBHistory.Amount is Null and IDate<=@IDate", cnnAccounting)
        cmd(3).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)
        ' The extra filter is appended after the join conditions, so it joins the WHERE clause
        ' with AND.
        cmd(3).CommandText &= " and State<>1"

        cmd(4) = New SqlClient.SqlCommand("SELECT sum(Amount) FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where OID is null and IDate<=@IDate", cnnAccounting)
        cmd(4).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)


        Dim YI As Object = Nothing
        Dim Jam As Double = 0
        Dim temp As Long
        Dim Y As Object
        Dim YT As String
        ' For each good, the net quantity up to the date is found, and only a nonzero quantity is
        ' valued and added to the stock total.
        For Each Trw As DataRow In ds.Tables("GID").Rows
            cmd(5) = New SqlClient.SqlCommand("select sum(Tedad) from vewIVHistory where SID>0 and Main=1 and GID=@GID and IDate<=@IDate", cnnAccounting)
            cmd(5).Parameters.AddWithValue("@GID", Trw("ID"))
            cmd(5).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)
            YI = cmd(5).ExecuteScalar()
            ' A good with no history returns DBNull, which is treated as zero, so it is skipped.
            If IsNothing(YI) OrElse IsDBNull(YI) Then YI = 0.0
            If YI <> 0 Then
                ' The Custom row is reloaded for every valued good; its six Key flags pick the
                ' valuation method.
                If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
                If ds.Tables("Custom").Rows(0)("Key1") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key2") = 0 AndAlso
                ds.Tables("Custom").Rows(0)("Key3") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key4") = 0 AndAlso
                ds.Tables("Custom").Rows(0)("Key5") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key6") = 0 Then 'Use Date

                    ' The quantity sign chooses the rows: negative stock is valued against
                    ' negative movements, positive stock against positive ones.
                    Y = "select Tedad,Fi,IDate from vewIVHistory where Main=1 and GID=" & Trw("ID")
                    If YI < 0 Then
                        Y += " and Tedad<0"
                    Else
                        Y += " and Tedad>0"
                    End If
                    '.. ODER اول، آخرین خرید است 
                    Y += " ORDER BY IDate DESC,IVHID DESC"
                    If Not LoadData(Y, "Rial", ds, cnnAccounting, True) Then Exit Sub
                    For Each Z As DataRow In ds.Tables("Rial").Rows
                        ' The query has no date filter, so rows after the report date are skipped
                        ' here.
                        If Z("IDate") > mskDate.SelectedDate Then Continue For
                        ' Rows come newest first, so stock is valued at the latest prices up to the
                        ' report date. For example, with YI = 10 and rows of 4 @ 100 and 8 @ 120,
                        ' the total is 400, then 6 × 120 = 720, giving 1120.
                        If Math.Abs(Z("Tedad")) >= Math.Abs(YI) Then
                            Jam += Math.Round(YI * Z("Fi"))
                            Exit For
                        Else
                            Jam += Math.Round(Z("Tedad") * Z("Fi"))
                            YI -= Z("Tedad")
                        End If
                    Next Z 'رکورد بعدی فروش مربوطه
                Else ' Custom
                    ' Property-matched mode matches purchases of this good against sales with the
                    ' same values in every enabled Prop column, then values the unmatched part of
                    ' each purchase.
                    temp = 0
                    Dim P1 As String = "", P2 As String = "", P3 As String = "", P4 As String = "", P5 As String = "", P6 As String = ""
                    YT = "select * from vewBenefit where GID=" & Trw("ID").ToString() & " and (DID = - 1 OR DID = - 11) AND SID>0 order by "
                    For i As Integer = 1 To 6
                        If ds.Tables("Custom").Rows(0)("Key" & i) Then YT &= "Prop" & i & ","
                    Next
                    YT &= "IDate"

                    If Not LoadData(YT, "Bought", ds, cnnAccounting, True) Then Exit Sub
                    For Each R1 As DataRow In ds.Tables("Bought").Rows 'برای هر رکورد از فروشهای قابل برگشت
                        ' The sales list is rebuilt only when the good or an enabled property
                        ' differs from the previous purchase. Purchases in the same group
                        ' therefore share one Sold table, and quantities used by an earlier
                        ' purchase stay used.
                        If temp <> R1("GID") OrElse ds.Tables("Custom").Rows(0)("Key1") OrElse ds.Tables("Custom").Rows(0)("Key2") OrElse ds.Tables("Custom").Rows(0)("Key3") OrElse ds.Tables("Custom").Rows(0)("Key4") OrElse ds.Tables("Custom").Rows(0)("Key5") OrElse ds.Tables("Custom").Rows(0)("Key6") Then
                            Y = "select * from vewBenefit where (DID = - 2 OR DID = - 22) AND GID=" & R1("GID").ToString()
                            For i As Integer = 1 To 6
                                If ds.Tables("Custom").Rows(0)("Key" & i) Then Y += " and Prop" & i & "='" & Convert.ToString(R1("Prop" & i)).Replace("'", "''") & "'"
                            Next

                            Y += " order by GID,"
                            For i As Integer = 1 To 6
                                If ds.Tables("Custom").Rows(0)("Key" & i) Then Y += "Prop" & i & ","
                            Next
                            Y &= "IDate"

                            If temp <> R1("GID") OrElse ((ds.Tables("Custom").Rows(0)("Key1") AndAlso P1 <> R1("Prop1").ToString()) OrElse (ds.Tables("Custom").Rows(0)("Key2") AndAlso P2 <> R1("Prop2").ToString()) OrElse (ds.Tables("Custom").Rows(0)("Key3") AndAlso P3 <> R1("Prop3").ToString()) OrElse (ds.Tables("Custom").Rows(0)("Key4") AndAlso P4 <> R1("Prop4").ToString()) OrElse (ds.Tables("Custom").Rows(0)("Key5") AndAlso P5 <> R1("Prop5").ToString()) OrElse (ds.Tables("Custom").Rows(0)("Key6") AndAlso P6 <> R1("Prop6").ToString())) Then 'اولین خرید یا جستجوی فروشهای متناظر
                                If Not LoadData(Y, "Sold", ds, cnnAccounting, True) Then Exit Sub
                            End If
                        End If
                        ' Sales are consumed in order. For example, purchases of 5 then 7 against
                        ' one sale of 8: the first purchase leaves the sale at 3, and the second
                        ' uses those 3, which leaves 4 unmatched.
                        For Each R2 As DataRow In ds.Tables("Sold").Rows
                            If R2("Tedad") > 0 Then 'اگر  تعداد فروش  منفی باشد خرید تعدیل شده است
                                If R2("Tedad") - R1("Tedad") > 0 Then
                                    R2("Tedad") -= R1("Tedad")
                                    R1("Tedad") = 0
                                    Exit For
                                Else
                                    R1("Tedad") -= R2("Tedad")
                                    R2("Tedad") = 0
                                End If
                            End If
                        Next

                        ' Only purchases on or before the report date with some quantity left
                        ' count, priced at their own Fi and not rounded, unlike the date mode.
                        If R1("IDate") <= mskDate.SelectedDate AndAlso R1("Tedad") > 0 Then
                            Jam += R1("Fi") * R1("Tedad")
                        End If
                        ' These remembered values drive the group-change test for the next
                        ' purchase row.
                        temp = R1("GID")
                        P1 = R1("Prop1").ToString
                        P2 = R1("Prop2").ToString
                        P3 = R1("Prop3").ToString
                        P4 = R1("Prop4").ToString
                        P5 = R1("Prop5").ToString
                        P6 = R1("Prop6").ToString
                    Next R1
                End If
            End If
            cmd(5).Dispose()

        Next

        cmd(6) = New SqlClient.SqlCommand("select sum(Amount) from Money inner join Sanad on Sanad.ID=Money.SanadID where (IDate<=@IDate)", cnnAccounting)
        cmd(6).Parameters.AddWithValue("@IDate", mskDate.SelectedDate)
        ' The profit form is run over a fixed start date up to the report date; its txtSum text is
        ' read below after removing the thousands separators.
        frmBenefit.mskFDate.SelectedDate = "1380/01/01"
        frmBenefit.mskTDate.SelectedDate = mskDate.SelectedDate
        frmBenefit.MeIni(False)

        ' Unlike the other sums, this one has no date filter, so it covers every item not marked
        ' as disposed.
        cmd(7) = New SqlClient.SqlCommand("select sum(Amount) from Furniture where (Disposed=0 or Disposed is null)", cnnAccounting)

        ' Bank and payable amounts come from scalars run here and run again for the totals row.
        dgv.Rows.Add("حساب صندوقها", Val(cmd(0).ExecuteScalar().ToString()), "حساب بستانکاران", Math.Abs(BestankaranSum))
        dgv.Rows.Add("حساب بانکها", Val(cmd(2).ExecuteScalar().ToString()), "اسناد پرداختنی", Math.Abs(Val(cmd(3).ExecuteScalar().ToString)))

        dgv.Rows.Add("حساب بدهکاران", Math.Abs(BedehkaranSum), "", "")

        dgv.Rows.Add("اسناد دریافتنی", Val(cmd(4).ExecuteScalar().ToString()), "", "")
        dgv.Rows.Add("موجودی کالا", Jam, "", "")

        dgv.Rows.Add("اموال", Val(cmd(7).ExecuteScalar().ToString()), "", "")
        ' The totals re-run every scalar instead of reusing the values above, so they add the same
        ' sources shown in rows 1 to 6 and 1 to 2.
        dgv.Rows.Add("جمع دارایی", Jam + Val(cmd(7).ExecuteScalar().ToString()) + Val(cmd(4).ExecuteScalar().ToString()) + Math.Abs(BedehkaranSum) + Val(cmd(2).ExecuteScalar().ToString()) + Val(cmd(0).ExecuteScalar().ToString()), "جمع بدهی", Math.Abs(BestankaranSum) + Math.Abs(Val(cmd(3).ExecuteScalar().ToString)))
        dgv.Rows(6).DividerHeight = 2
        dgv.Rows(7).DefaultCellStyle.BackColor = Color.LightBlue
        dgv.Rows(7).DividerHeight = 2

        dgv.Rows.Add("", "", "", "")
        dgv.Rows.Add("", "", "سرمایه", "")
        dgv.Rows(9).Cells(2).Style.BackColor = Color.LemonChiffon
        dgv.Rows(9).Cells(3).Style.BackColor = Color.LemonChiffon
        ' Capital is negated on display, so a credit balance stored as negative shows as positive.
        dgv.Rows.Add("", "", "کل سرمایه", Val(cmd(6).ExecuteScalar().ToString()) * -1)
        dgv.Rows.Add("", "", "سود سال مالی", Val(frmBenefit.txtSum.Text.Replace(",", "")))
        ' Capital at the report date is the total capital plus the profit from frmBenefit, and the
        ' final row adds the two liability amounts to it.
        dgv.Rows.Add("", "", "سرمایه در تاریخ گزارش", Val(cmd(6).ExecuteScalar().ToString()) * -1 + Val(frmBenefit.txtSum.Text.Replace(",", "")))
        dgv.Rows(12).Cells(2).Style.BackColor = Color.LightBlue
        dgv.Rows(12).Cells(3).Style.BackColor = Color.LightBlue

        dgv.Rows.Add("", "", "جمع بدهی و سرمایه", Val(cmd(6).ExecuteScalar().ToString()) * -1 + Val(frmBenefit.txtSum.Text.Replace(",", "")) + Math.Abs(BestankaranSum) + Math.Abs(Val(cmd(3).ExecuteScalar().ToString)))
        dgv.Rows(13).Cells(2).Style.BackColor = Color.LightGreen
        dgv.Rows(13).Cells(3).Style.BackColor = Color.LightGreen
        modTables.InsertToLog("مشاهده ی گزارش  ترازنامه " & dgv.Tag, logDocuments.Taraz)
        ' Closing the filter box also disables Refresh, so the next run goes through OK.
        btnCancel.PerformClick()
        dgv.ClearSelection()
        MouseUnWait()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' The bsh table is filled from the grid, not the database, so printing shows whatever the
        ' last refresh produced.
        PrintTable(ds, "bsh", {"Comment1|String", "Amount1|String", "Comment2|String", "Amount2|String"})
        For Each R As DataGridViewRow In dgv.Rows
            If R.Visible Then
                ' Amounts are stripped of commas, parsed with Val and reformatted, so blank cells
                ' become empty text.
                ds.Tables("bsh").Rows.Add(CStr(R.Cells("Comment1").Value), Format(Val(CStr(R.Cells("Amount1").Value).Replace(",", "")), "###,#.##"), CStr(R.Cells("Comment2").Value), Format(Val(CStr(R.Cells("Amount2").Value).Replace(",", "")), "###,#.##"))
            End If
        Next
        Dim sb = New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        ' The report folder is built from the attached database file's folder by removing its last
        ' five characters, so a path ending in \Data becomes its parent followed by \Reports.
        Dim groupname = System.IO.Path.GetDirectoryName(sb.AttachDBFilename)
        groupname = groupname.Substring(0, groupname.Length - 5)
        ' The report gets the date from the grid's Tag as its IDate value, and that value is empty
        ' if no report has been run yet.
        frmCReporting.Reporting(groupname & "\Reports", "bsh", ds.Tables("bsh"), "IDate=" & dgv.Tag)
        modTables.InsertToLog("چاپ گزارش ترازنامه " & dgv.Tag, logDocuments.Taraz)

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
