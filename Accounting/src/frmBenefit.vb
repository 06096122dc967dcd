' Builds a per-product profit report for a chosen date range. MeIni does all the work: it warns
' about negative stock, lists every Part as a zero row, matches each sale against the item's
' purchase lots in date order to credit (sale price − cost) × quantity, then adjusts for returns
' and for sales, purchases, expenses and discounts booked straight to a part. The shared DataSet
' ds holds the working tables, including the one btnPrint fills. The grid's Tag carries the
' date-range caption used by logging and printing. Option Compare Text makes the string
' comparisons that split items into groups ignore case.
Option Compare Text

Public Class frmBenefit
    ''' <summary>
    ''' Reused for the standalone scalar queries in MeIni; the Using blocks there declare a local
    ''' cmd that hides this field.
    ''' </summary>
    Private cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Holds the Custom, Part, Sold, Bought, Returned and bnf tables, shared between MeIni and
    ''' btnPrint_Click.
    ''' </summary>
    Private ds As New DataSet

    ''' <summary>
    ''' First=True sets up the form once: parent, saved layout, both dates set to the main form's
    ''' current date, and Show at the end. The refresh button passes False to recompute with the
    ''' dates the user entered.
    ''' </summary>
    Friend Sub MeIni(Optional ByVal First As Boolean = True)
        If RCheck(CurrentUser_Value, 20003, True) = False Then Exit Sub

        ' ROUND with a nonzero third argument truncates, so a group summing to -0.4 becomes 0 and
        ' is not counted. Negative stock only triggers a warning; the report still runs.
        cmd = New SqlClient.SqlCommand("SELECT COUNT(GID) " & _
                                                     "FROM IVHistory inner join InVoice on IVHistory.IVID=InVoice.ID " & _
                                                     "where Main=1 and SID>0 " & _
                                                     "GROUP BY GID " & _
                                                     "HAVING(Round(SUM(Tedad), 0, 1) < 0)", cnnAccounting)
        If cmd.ExecuteScalar > 0 Then MsgBox("موجودي بعضي از كالاها منفي مي باشد" & vbCrLf & _
                                             "ممكن است سود و زيان درست محاسبه نشود", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")

        If First Then
            Me.MdiParent = frmMain
            FormSettings(Me, False, 0)
            GridSettings(dgv, False)
            mskFDate.SelectedDate = frmMain.lblNow.Text
            mskTDate.SelectedDate = frmMain.lblNow.Text
        End If

        Dim QID As Long = 0
        Dim Prop1 As Object = String.Empty, Prop2 As Object = String.Empty, Prop3 As Object = String.Empty, Prop4 As Object = String.Empty, Prop5 As Object = String.Empty, Prop6 As Object = String.Empty
        If CheckDate(mskFDate) = False Then Exit Sub
        If CheckDate(mskTDate) = False Then Exit Sub
        txtSum.Text = 0
        dgv.Rows.Clear()

        ' Row 0 of Custom supplies the Key1..Key6 flags that decide which Prop columns split one
        ' item into separate stock groups.
        If LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) = False Then Exit Sub
        If LoadData("Select ID,PtName,Description from Part order by ID", "Part", ds, cnnAccounting, True) = False Then Exit Sub
        For Each r As DataRow In ds.Tables("Part").Rows
            ' Cells are row number, name, running benefit starting at 0, description and the part
            ' ID, which later queries match on.
            dgv.Rows.Add(dgv.RowCount + 1, r("PtName"), Val(0), r("Description"), r("ID"))
        Next

        QID = 0
        Prop1 = String.Empty : Prop2 = String.Empty : Prop3 = String.Empty : Prop4 = String.Empty : Prop5 = String.Empty : Prop6 = String.Empty

        Dim Q As String
        ' Ordering by GID, then the enabled Prop columns, then IDate keeps each group's sales
        ' together and oldest first, which the group-change test below relies on.
        Q = "select * from vewBenefit where (DID = - 2 OR DID = - 22) AND SID>0 AND Bnf=1"
        Q &= " order by GID,"
        For i = 1 To 6
            If ds.Tables("Custom").Rows(0)("Key" & i) Then Q &= "Prop" & i & ","
        Next
        Q &= "IDate"
        If LoadData(Q, "Sold", ds, cnnAccounting, True) = False Then Exit Sub
        For Each sold As DataRow In ds.Tables("Sold").Rows
            ' Purchases are requeried only when the group changes (QID starts at 0, so the first
            ' sale with a nonzero GID loads them). Within one group, each sale therefore draws on
            ' the lot quantities left by earlier sales.
            If QID <> sold("GID") OrElse (ds.Tables("Custom").Rows(0)("Key1") AndAlso Prop1 <> sold("Prop1").ToString) OrElse _
             (ds.Tables("Custom").Rows(0)("Key2") AndAlso Prop2 <> sold("Prop2").ToString) OrElse _
             (ds.Tables("Custom").Rows(0)("Key3") AndAlso Prop3 <> sold("Prop3").ToString) OrElse _
             (ds.Tables("Custom").Rows(0)("Key4") AndAlso Prop4 <> sold("Prop4").ToString) OrElse _
             (ds.Tables("Custom").Rows(0)("Key5") AndAlso Prop5 <> sold("Prop5").ToString) OrElse _
                (ds.Tables("Custom").Rows(0)("Key6") AndAlso Prop6 <> sold("Prop6").ToString) Then
                ' Single quotes in property values are doubled so the literal stays valid SQL.
                Q = "select * from vewBenefit where (DID = - 1 OR DID = - 11) AND SID>0 AND Bnf=1 AND GID=" & sold("GID").ToString
                For i = 1 To 6
                    If ds.Tables("Custom").Rows(0)("Key" & i) Then Q += " and Prop" & i & "='" & sold("Prop" & i).ToString.Replace("'", "''") & "'"
                Next
                Q &= " order by GID,"
                For i = 1 To 6
                    If ds.Tables("Custom").Rows(0)("Key" & i) Then Q &= "Prop" & i & ","
                Next
                Q &= "IDate"

                If LoadData(Q, "Bought", ds, cnnAccounting, True) = False Then Exit Sub
            End If
            ' Lots are consumed oldest first. Example: a sale of 10 at 50 against lots 4@30 and
            ' 8@35 credits (50-30)×4=80, then (50-35)×6=90, leaving 2 in the second lot. Sale
            ' units not covered by any remaining lot add nothing.
            For Each bought As DataRow In ds.Tables("Bought").Rows
                If bought("Tedad") > 0 Then
                    Dim Fi = bought("Fi")
                    ' A returned sale used as stock is costed at the latest DID=-1 purchase price
                    ' of that GID, or 0 if there is none.
                    If bought("DID") = -11 Then 'Return of Sold products
                        Using cmd As New SqlClient.SqlCommand
                            cmd.CommandText = String.Format("select Fi from vewIVHistory where GID={0} and DID=-1 order by IDate desc,IVHID desc", bought("GID"))
                            cmd.Connection = cnnAccounting
                            Fi = cmd.ExecuteScalar
                        End Using
                        If IsNothing(Fi) OrElse IsDBNull(Fi) Then Fi = 0
                    End If
                    ' Equal quantities fall to the Else branch, which empties the sale and leaves
                    ' the lot at 0.
                    If sold("Tedad") - bought("Tedad") > 0 Then
                        For Each dr As DataGridViewRow In dgv.Rows
                            ' The date range only gates crediting. Sales outside it still consume
                            ' lot quantities, so earlier sales use up older lots first.
                            If sold("PtID") = dr.Cells("ID").Value AndAlso sold("IDate") >= mskFDate.SelectedDate AndAlso sold("IDate") <= mskTDate.SelectedDate Then
                                ' Val stops at the first comma (Val("1,234") is 1), so separators
                                ' are stripped before adding.
                                dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) + Math.Round((sold("Fi") - Fi) * bought("Tedad"))
                            End If
                        Next
                        sold("Tedad") -= bought("Tedad")
                        bought("Tedad") = 0
                    Else
                        For Each dr As DataGridViewRow In dgv.Rows
                            If sold("PtID") = dr.Cells("ID").Value AndAlso sold("IDate") >= mskFDate.SelectedDate AndAlso sold("IDate") <= mskTDate.SelectedDate Then
                                dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) + Math.Round((sold("Fi") - Fi) * sold("Tedad"))
                            End If
                        Next
                        bought("Tedad") -= sold("Tedad")
                        sold("Tedad") = 0
                        ' The sale is fully covered, so no later lot is touched for it.
                        Exit For
                    End If
                End If
            Next bought
            ' All six properties are stored, but only the enabled ones are compared.
            QID = sold("GID")
            Prop1 = sold("Prop1").ToString
            Prop2 = sold("Prop2").ToString
            Prop3 = sold("Prop3").ToString
            Prop4 = sold("Prop4").ToString
            Prop5 = sold("Prop5").ToString
            Prop6 = sold("Prop6").ToString
        Next sold

        ' Returns inside the range reverse the earlier profit on the returned units.
        Q = String.Format("select * from vewBenefit where (DID = - 11) AND SID>0 AND Bnf=1 AND IDate>='{0}' AND IDate<='{1}'", mskFDate.SelectedDate, mskTDate.SelectedDate)
        If LoadData(Q, "Returned", ds, cnnAccounting, True) = False Then Exit Sub

        For Each returned As DataRow In ds.Tables("Returned").Rows
            Dim Fi = returned("Fi")
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = String.Format("select Fi from vewIVHistory where GID={0} and DID=-1 order by IDate desc,IVHID desc", returned("GID"))
                cmd.Connection = cnnAccounting
                Fi = cmd.ExecuteScalar
            End Using
            If IsNothing(Fi) OrElse IsDBNull(Fi) Then Fi = 0
            For Each dr As DataGridViewRow In dgv.Rows
                If returned("PtID") = dr.Cells("ID").Value Then
                    ' Example: 2 units returned at 50 with a latest purchase price of 35 add
                    ' (35-50)×2 = -30.
                    dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) + Math.Round((Fi - returned("Fi")) * returned("Tedad"))
                End If
            Next
        Next returned

        '---  Benefit To Other (not in products)  ---
        For Each dr As DataGridViewRow In dgv.Rows
            ' Direct sales with no SID are added, and purchases, expenses and discounts for the
            ' part are subtracted below. A NULL sum turns into 0 through Val.
            cmd = New SqlClient.SqlCommand("select Sum(Amount) " & _
                                           "from vewBenefit where (DID = - 2 OR DID = - 22) AND ISNULL(SID,0)=0 AND Bnf=1 and PtID=" & _
                                        dr.Cells("ID").Value.ToString & " and IDate>=@FDate and IDate<=@TDate", cnnAccounting)
            cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) + Math.Round(Val(cmd.ExecuteScalar.ToString))

            ' Purchases with no SID reduce the part's benefit.
            cmd = New SqlClient.SqlCommand("select Sum(Amount) " & _
                                           "from vewBenefit where (DID = - 1 OR DID = - 11) AND ISNULL(SID,0)=0 AND Bnf=1 and PtID=" & _
                                        dr.Cells("ID").Value.ToString & " and IDate>=@FDate and IDate<=@TDate", cnnAccounting)
            cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) - Math.Round(Val(cmd.ExecuteScalar.ToString))

            ' Expense amounts (Hazineh) linked through Sanad for the part in the range are
            ' subtracted.
            cmd = New SqlClient.SqlCommand("select Sum(Amount) from Sanad inner join Hazineh ON Sanad.ID = Hazineh.SanadID " & _
                                                                   "where PtID=" & dr.Cells("ID").Value.ToString & " and IDate>=@FDate and IDate<=@TDate", cnnAccounting)
            cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) - Math.Round(Val(cmd.ExecuteScalar.ToString))

            ' Discount amounts linked through Sanad for the part are subtracted.
            cmd = New SqlClient.SqlCommand("select Sum(Amount) from Sanad inner join Discount ON Sanad.ID = Discount.SanadID " & _
                                                                   "where PtID=" & dr.Cells("ID").Value.ToString & " and IDate>=@FDate and IDate<=@TDate", cnnAccounting)
            cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            dr.Cells("Benefit").Value = Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")) - Math.Round(Val(cmd.ExecuteScalar.ToString))
        Next
        For Each dr As DataGridViewRow In dgv.Rows
            ' txtSum is reformatted on every change, so its text is de-separated before each
            ' addition.
            txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dr.Cells("Benefit").Value.ToString.Replace(",", ""))
        Next

        If First Then
            Dim FStyle As FontStyle = FontStyle.Regular
            ' A registry FontStyle of 1 selects bold; the font size falls back to the form's own
            ' size.
            If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FStyle = FontStyle.Bold
            dgv.Font = New System.Drawing.Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), FStyle)
            Me.Show()
        End If

        mskFDate.Focus()
        ' The Persian "from … to …" caption is reused as the log text and as the print filter
        ' parameter.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        InsertToLog("مشاهده ی   " & Me.Text & " " & dgv.Tag, LogEventID.ShowReports)
    End Sub

    Private Sub frmBenefit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Passing True here is the counterpart of the False passed in MeIni's first setup.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Recomputes without repeating the one-time setup, so the user's dates are kept.
        MeIni(False)
    End Sub

    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        ' Routes key presses to the shared focus helper.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' Header double-clicks have RowIndex -1 and are ignored. The history form is opened once
        ' and afterwards only brought forward.
        If e.RowIndex < 0 Then Exit Sub
        If frmBenHistory.Created = False Then
            frmBenHistory.MeIni(True)
        End If
        frmBenHistory.BringToFront()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 opens the shared search form on this grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub

    Private Sub dgvBenefit_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        ' Reformats the total each time it changes.
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' Prepares the bnf table with the three listed columns as strings.
        PrintTable(ds, "bnf", {"PtName|String", "Benefit|String", "Description|String"})
        For Each dr As DataGridViewRow In dgv.Rows
            ' Only rows still visible in the grid are printed; the benefit is reformatted, so
            ' 1234567.5 prints as 1,234,567.5.
            If dr.Visible Then ds.Tables("bnf").Rows.Add(dr.Cells("PtName").Value, Format(Val(dr.Cells("Benefit").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("Description").Value)
        Next
        Dim DBPath As SqlClient.SqlConnectionStringBuilder = New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim RepSource As String = System.IO.Path.GetDirectoryName(DBPath.AttachDBFilename)
        ' Reports are found by cutting the last five characters from the database file's folder
        ' path and appending \Reports.
        RepSource = RepSource.Substring(0, RepSource.Length - 5)
        ' The caption, current date and total are passed as report parameters.
        frmCReporting.Reporting(RepSource & "\Reports", "bnf", ds.Tables("bnf"), "Filter=" & dgv.Tag & "&IDate=" & frmMain.lblNow.Text & "&Sum=" & txtSum.Text)

        InsertToLog("چاپ  " & Me.Text & " " & dgv.Tag, LogEventID.ShowReports)
    End Sub

End Class
