' Builds a period profit-and-loss statement in a grid for a chosen date range and can print it as
' a report. MeIni loads the list of goods into the shared DataSet and shows the form. The OK and
' Refresh buttons run a fixed sequence of summed queries and fill the grid row by row. MojoodiKala
' walks that goods list to value stock at the start and end of the period. Option Compare Text
' makes every string comparison in this file, including the IDate comparisons in MojoodiKala,
' compare as text rather than as binary.
Option Compare Text

Imports System.Data
Imports System.Data.SqlClient
Imports System.IO

Public Class frmFormalBenefit
    ''' <summary>
    ''' Shared by every method: MeIni fills table GID, MojoodiKala reloads Custom, Rial, Bought and
    ''' Sold on each call, and btnPrint_Click adds rows to fbn.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Must run before the form is used, because MojoodiKala iterates ds.Tables("GID"). If that
    ''' load fails, the form is never shown.
    ''' </summary>
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        ' FormSettings and GridSettings get False here and True in the FormClosed handler.
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' Only goods with SID>0 are listed, which matches the ISNULL(SID,0)>0 filter in the stock
        ' queries.
        If Not LoadData("select ID from Good where SID>0", "GID", ds, cnnAccounting, True) Then Exit Sub

        ' Both ends of the range default to the date shown on the main form.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        dgv.Font = New Font(Me.Font.Name, 10, FontStyle.Regular)

        Me.Show()
    End Sub

    Private Sub frmFormalBenefit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This mirrors the calls in MeIni with True, so the pair brackets the form's lifetime.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        btnRefresh.Enabled = False
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the toolbar and bottom panel are locked, and Escape is
        ' routed to btnCancel instead of btnClose.
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both dates must pass CheckDate before anything is queried or the caption changes.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        ' dgv.Tag holds the range caption, which is reused in the log entries and passed as the
        ' Filter value to the printed report.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        ' btnRefresh_Click ends by clicking btnCancel, which disables btnRefresh. The next line
        ' runs afterwards, so it re-enables Refresh for the same range.
        btnRefresh_Click(sender, EventArgs.Empty)
        btnRefresh.Enabled = True
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Builds the whole statement in one pass. Each value row is added with the running row
        ' number first and the caption second. Whether the amount is passed third, fourth or fifth
        ' picks the column it lands in: item amounts go in the third or fourth position, and
        ' subtotals and totals in the fifth.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        MouseWait()

        ' The grid is rebuilt from scratch, so RowCount + 1 numbers the rows 1, 2, 3 in order of
        ' addition.
        dgv.Rows.Clear()
        dgv.Rows.Add(dgv.RowCount + 1, "در آمد حاصل از فروش:")
        ' These are untyped, late-bound Objects. They hold each ExecuteScalar result and are
        ' reused by every query pair below.
        Dim intV, intD
        Using cmmd As New SqlCommand
            ' ABS(Tedad) makes the row's value independent of the quantity's sign. Both dates are
            ' inclusive.
            cmmd.CommandText = "SELECT SUM(ABS(Tedad)*Fi)Amount FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND Main=1 AND DID=-2 AND IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        ' SUM over no matching rows returns DBNull, so every scalar is normalised to 0 before any
        ' arithmetic.
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        intD = Nothing
        Using cmmd As New SqlCommand
            ' Discounts are counted for any SanadID that has a matching row in the first query.
            ' The same filter is used, so the pair stays aligned.
            cmmd.CommandText = "SELECT SUM(ABS(Amount)) FROM Discount where SanadID IN(SELECT SanadID FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND Main=1 AND DID=-2 AND IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        ' Value net of discounts. For example, 1000 with 150 of discounts gives 850. The absolute
        ' value hides the sign if discounts exceed the value.
        Dim objFasV = Math.Abs(intV - intD)
        dgv.Rows.Add(dgv.RowCount + 1, "فروش", Nothing, objFasV)

        Using cmmd As New SqlCommand
            ' This repeats the same value-and-discount pair with DID=-11.
            cmmd.CommandText = "SELECT SUM(ABS(Tedad)*Fi)Amount FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND Main=1 AND DID=-11 AND IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        Using cmmd As New SqlCommand
            cmmd.CommandText = "SELECT SUM(ABS(Amount)) FROM Discount WHERE SanadID IN(SELECT SanadID FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND Main=1 AND DID=-11 AND IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        Dim objBargashtFas = Math.Abs(intV - intD)
        dgv.Rows.Add(dgv.RowCount + 1, "كسر مي شود: برگشت از فروش", Nothing, objBargashtFas)

        ' Net figure from the two rows above. For example, 850 - 50 = 800.
        Dim objFasKh = Math.Abs(objFasV - objBargashtFas)
        dgv.Rows.Add(dgv.RowCount + 1, "فروش خالص", Nothing, Nothing, objFasKh)

        dgv.Rows.Add(dgv.RowCount + 1, "قيمت تمام شده كالای فروش رفته:")

        ' Opening stock: with bolFrom True, MojoodiKala counts only movements strictly before the
        ' start date.
        Dim objKAFR As Double = MojoodiKala(mskFDate.SelectedDate, True)
        dgv.Rows.Add(dgv.RowCount + 1, "موجودي كالا در ابتداي دوره", Nothing, objKAFR)

        Using cmmd As New SqlCommand
            ' This pair uses DID=-1. Its amount goes one column left of the surrounding rows.
            cmmd.CommandText = "SELECT SUM(ABS(Tedad)*Fi)Amount FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND DID=-1 AND Main=1 AND IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        Using cmmd As New SqlCommand
            cmmd.CommandText = "SELECT SUM(ABS(Amount)) FROM Discount WHERE SanadID IN(SELECT SanadID FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND DID=-1 AND Main=1 AND IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        Dim objKharid = Math.Abs(intV - intD)
        ' The amount is the third argument, so it lands in an earlier column than the
        ' fourth-argument rows.
        dgv.Rows.Add(dgv.RowCount + 1, "خريد كالا", objKharid)

        Using cmmd As New SqlCommand
            ' This pair uses DID=-22 and feeds the deduction from the row above.
            cmmd.CommandText = "SELECT SUM(ABS(Tedad)*Fi)Amount FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND DID=-22 AND Main=1 AND IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        Using cmmd As New SqlCommand
            cmmd.CommandText = "SELECT SUM(ABS(Amount)) FROM Discount WHERE SanadID IN(SELECT SanadID FROM vewIVHistory WHERE ISNULL(SID,0)>0 AND DID=-22 AND Main=1 AND IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        Dim objBargasht = Math.Abs(intV - intD)
        dgv.Rows.Add(dgv.RowCount + 1, "كسر می شود: برگشت از خريد", objBargasht)

        ' For example, 700 - 40 = 660.
        Dim objKharidKh = Math.Abs(objKharid - objBargasht)
        dgv.Rows.Add(dgv.RowCount + 1, "خريد خالص", Nothing, objKharidKh)

        ' Opening stock plus net amount. For example, 200 + 660 = 860.
        dgv.Rows.Add(dgv.RowCount + 1, "قيمت تمام شده كالای آماده برای فروش", Nothing, Math.Abs(objKAFR + objKharidKh))

        ' Closing stock: with bolFrom False, movements dated on the end date itself are included.
        Dim objKPD As Double = MojoodiKala(mskTDate.SelectedDate, False)
        dgv.Rows.Add(dgv.RowCount + 1, "كسر مي شود: موجودی كالا در انتهای دوره", Nothing, objKPD)

        ' Cost figure. For example, 860 - 300 = 560. This can go negative, because no Math.Abs is
        ' applied to the result.
        Dim objKAFRFR = Math.Abs(objKAFR + objKharidKh) - objKPD
        dgv.Rows.Add(dgv.RowCount + 1, "قيمت تمام شده كالای فروش رفته", Nothing, Nothing, objKAFRFR)

        ' Gross figure on goods. For example, 800 - 560 = 240.
        Dim objSVV = objFasKh - objKAFRFR
        dgv.Rows.Add(dgv.RowCount + 1, "سود ناويژه فروش كالا", Nothing, Nothing, objSVV)

        Using cmmd As New SqlCommand
            ' ISNULL(SID,0)<1 selects the rows the goods queries exclude, with DID -2 and -22
            ' taken together.
            cmmd.CommandText = "SELECT SUM(ABS(Tedad)*Fi)Amount FROM vewIVHistory WHERE ISNULL(SID,0)<1 AND (DID=-2 OR DID=-22) AND Main=1 AND IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        Using cmmd As New SqlCommand
            cmmd.CommandText = "SELECT SUM(ABS(Amount)) FROM Discount WHERE SanadID IN(SELECT SanadID FROM vewIVHistory WHERE ISNULL(SID,0)<1 AND (DID=-2 OR DID=-22) AND Main=1 AND IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        Dim objFKh = Math.Abs(intV - intD)
        dgv.Rows.Add(dgv.RowCount + 1, "فروش خدمات", Nothing, objFKh)

        Using cmmd As New SqlCommand
            ' The complementary pair for rows without SID, with DID -1 and -11 taken together.
            cmmd.CommandText = "SELECT SUM(ABS(Tedad)*Fi)Amount FROM vewIVHistory WHERE ISNULL(SID,0)<1 AND (DID=-1 OR DID=-11) AND Main=1 AND IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        Using cmmd As New SqlCommand
            cmmd.CommandText = "SELECT SUM(ABS(Amount)) FROM Discount WHERE SanadID IN(SELECT SanadID FROM vewIVHistory WHERE ISNULL(SID,0)<1 AND (DID=-1 OR DID=-11) AND Main=1 AND IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        Dim objKhK = Math.Abs(intV - intD)
        dgv.Rows.Add(dgv.RowCount + 1, "كسر مي شود:خريد خدمات", Nothing, objKhK)

        ' For example, 120 - 30 = 90. This value is not wrapped in Math.Abs.
        Dim objSK = objFKh - objKhK
        dgv.Rows.Add(dgv.RowCount + 1, "سود خدمات", Nothing, Nothing, objSK)

        ' Total gross figure. For example, 240 + 90 = 330.
        Dim objSVK = objSVV + objSK
        dgv.Rows.Add(dgv.RowCount + 1, "سود ناويژه", Nothing, Nothing, objSVK)

        Using cmmd As New SqlCommand
            ' Hazineh rows are dated through their Sanad.
            cmmd.CommandText = "select SUM(Amount) from Hazineh INNER JOIN Sanad ON Hazineh.SanadID=Sanad.ID WHERE IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intV = cmmd.ExecuteScalar
        End Using
        If IsNothing(intV) OrElse IsDBNull(intV) Then intV = 0
        ' Each sum is made positive separately before the difference is taken, so signed storage
        ' in either table does not change the result.
        intV = Math.Abs(intV)
        Using cmmd As New SqlCommand
            cmmd.CommandText = "SELECT SUM(Amount) FROM Discount WHERE SanadID IN(SELECT SanadID FROM Hazineh INNER JOIN Sanad ON Hazineh.SanadID=Sanad.ID WHERE IDate>=@FDate AND IDate<=@TDate)"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        intD = Math.Abs(intD)
        Dim objHaV = Math.Abs(intV - intD)
        dgv.Rows.Add(dgv.RowCount + 1, "هزينه ها/درآمدها", Nothing, objHaV)

        ' Drives frmMarketing with the same range and runs its OK handler directly. The commission
        ' is then read back from its txtSum text, so it depends on that handler filling txtSum
        ' before returning.
        frmMarketing.mskFDate.SelectedDate = mskFDate.SelectedDate
        frmMarketing.mskTDate.SelectedDate = mskTDate.SelectedDate
        frmMarketing.btnOK_Click(Nothing, EventArgs.Empty)
        ' Thousands separators are stripped before Val. Text Val cannot parse yields 0.
        Dim objPer = Val(frmMarketing.txtSum.Text.Replace(",", ""))
        dgv.Rows.Add(dgv.RowCount + 1, "پورسانت", Nothing, objPer)

        ' For example, 300 + 50 = 350.
        Dim objMaA = objHaV + objPer
        dgv.Rows.Add(dgv.RowCount + 1, "جمع هزينه ها و درآمدها", Nothing, Nothing, objMaA)

        Using cmmd As New SqlCommand
            ' This sum covers every discount whose Sanad falls in the range, whatever its DID.
            cmmd.CommandText = "SELECT SUM(Amount) FROM Discount INNER JOIN Sanad ON Discount.SanadID=Sanad.ID WHERE IDate>=@FDate AND IDate<=@TDate"
            cmmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            cmmd.Connection = cnnAccounting
            intD = cmmd.ExecuteScalar
        End Using
        If IsNothing(intD) OrElse IsDBNull(intD) Then intD = 0
        ' Only the displayed discount is made absolute. The raw intD is what the final subtraction
        ' uses.
        dgv.Rows.Add(dgv.RowCount + 1, "تخفيف ها", Nothing, Nothing, Math.Abs(intD))

        ' Net profit is gross profit minus expenses, commission and
        ' discounts. For example, 900 - (300 + 50 + 100) = 450.
        dgv.Rows.Add(dgv.RowCount + 1, "سود ويژه دوره", Nothing, Nothing, objSVK - (objMaA + intD))

        ' Writes a log entry with code 23 for viewing this report, and includes the range caption.
        InsertToLog("مشاهده ی گزارش " & Me.Text & " " & dgv.Tag, 23)
        ' Closing the filter box re-enables the toolbar and bottom panel through
        ' gbxFilter_VisibleChanged.
        btnCancel.PerformClick()
        dgv.ClearSelection()
        MouseUnWait()
    End Sub
    ''' <summary>
    ''' Returns the stock value for all goods in table GID as of IDate. bolFrom True excludes IDate
    ''' itself; False includes it. For each good, the net quantity is summed first, and only a
    ''' positive balance is valued. Without per-property keys, the remaining quantity is valued
    ''' against the latest incoming rows. With keys, incoming lots are matched against outgoing rows
    ''' per property group.
    ''' </summary>
    Private Function MojoodiKala(ByVal IDate As String, Optional ByVal bolFrom As Boolean = False) As Double
        Dim intTedad
        Dim dblMojoodi As Double = 0
        For Each dtr As DataRow In ds.Tables("GID").Rows
            Using cmmd As New SqlCommand
                ' The date operator is appended below, so the same prefix serves both the opening
                ' and the closing cut-off.
                cmmd.CommandText = "select sum(Tedad) from vewIVHistory where ISNULL(SID,0)>0 AND Main=1 AND GID=@GID and "
                If bolFrom Then
                    cmmd.CommandText &= "IDate<@IDate"
                Else
                    cmmd.CommandText &= "IDate<=@IDate"
                End If
                cmmd.Parameters.AddWithValue("@GID", dtr.Item("ID"))
                cmmd.Parameters.AddWithValue("@IDate", IDate)
                cmmd.Connection = cnnAccounting
                intTedad = cmmd.ExecuteScalar
            End Using
            If IsNothing(intTedad) OrElse IsDBNull(intTedad) Then intTedad = 0
            ' Goods with zero or negative balances add nothing to the result.
            If intTedad > 0 Then
                ' Custom is reloaded for each good that has stock, and only its first row's Key1
                ' to Key6 flags are read.
                If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Function
                If ds.Tables("Custom").Rows(0)("Key1") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key2") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key3") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key4") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key5") = 0 AndAlso ds.Tables("Custom").Rows(0)("Key6") = 0 Then
                    ' Rows with positive Tedad are read newest first, with IVHID breaking ties on
                    ' the same date.
                    Dim strCom = "select Tedad,Fi,IDate from vewIVHistory where Main=1 and Tedad>0 and GID=" & dtr.Item("ID") & " order by "
                    strCom &= "IDate DESC,IVHID DESC"
                    If Not LoadData(strCom, "Rial", ds, cnnAccounting, True) Then Exit Function
                    For Each dtrR In ds.Tables("Rial").Rows
                        ' Rows after the cut-off are skipped, so valuation starts from the latest
                        ' row still inside the period.
                        If If(bolFrom, dtrR.Item("IDate") >= IDate, dtrR.Item("IDate") > IDate) Then Continue For
                        ' This walks the rows newest first until the balance is covered. For
                        ' example, a balance of 12 with rows 5 at 10 and then 10 at 8 gives 50,
                        ' leaves 7, and then adds 7 × 8 = 56, for a total of 106.
                        If dtrR.Item("Tedad") >= intTedad Then
                            dblMojoodi += Math.Round(intTedad * dtrR.Item("Fi"))
                            Exit For
                        Else
                            dblMojoodi += Math.Round(dtrR.Item("Tedad") * dtrR.Item("Fi"))
                            intTedad -= dtrR.Item("Tedad")
                        End If
                    Next
                Else
                    ' intStartID and k1 to k6 remember the previous lot's good and property
                    ' values, so the loop can tell when a new group starts.
                    Dim intStartID As Long = 0
                    Dim k1 As String = "", k2 As String = "", k3 As String = "", k4 As String = "", k5 As String = "", k6 As String = ""

                    ' Incoming lots for this good are ordered by each flagged Prop column and then
                    ' by IDate, so each group's lots arrive together and oldest first.
                    Dim strCom = "select * from vewBenefit where GID=" & dtr.Item("ID") & " and(DID = - 1 OR DID = - 11)AND SID>0 order by "
                    For intCount = 1 To 6
                        If ds.Tables("Custom").Rows(0)("Key" & intCount) Then
                            strCom &= "Prop" & intCount & ","
                        End If
                    Next
                    strCom &= "IDate"
                    If Not LoadData(strCom, "Bought", ds, cnnAccounting, True) Then Exit Function
                    For Each dtrB In ds.Tables("Bought").Rows
                        If (intStartID <> dtrB("GID") OrElse (ds.Tables("Custom").Rows(0)("Key1") OrElse ds.Tables("Custom").Rows(0)("Key2") OrElse ds.Tables("Custom").Rows(0)("Key3") OrElse ds.Tables("Custom").Rows(0)("Key4") OrElse ds.Tables("Custom").Rows(0)("Key5"))) OrElse ds.Tables("Custom").Rows(0)("Key6") Then
                            ' Builds the query for outgoing rows in the current lot's group,
                            ' filtered and ordered by the flagged Prop columns and then by IDate.
                            ' Quotes in property values are doubled before concatenation.
                            Dim cmBenefit = "select * from vewBenefit where (DID = - 2 OR DID = - 22) AND GID=" & dtrB("GID").ToString
                            For intCount = 1 To 6
                                If ds.Tables("Custom").Rows(0)("Key" & intCount) Then
                                    cmBenefit &= " and Prop" & intCount & "='" & dtrB("Prop" & intCount).ToString.Replace("'", "''") & "'"
                                End If
                            Next
                            cmBenefit &= " order by GID,"
                            For intCount = 1 To 6
                                If ds.Tables("Custom").Rows(0)("Key" & intCount) Then
                                    cmBenefit &= "Prop" & intCount & ","
                                End If
                            Next
                            cmBenefit &= "IDate"
                            ' Sold is reloaded only when the good or a flagged property differs
                            ' from the previous lot. Within a group, the reduced Tedad values
                            ' therefore carry over, and earlier lots absorb sales first.
                            If intStartID <> dtrB("GID") OrElse If(ds.Tables("Custom").Rows(0)("Key1"), k1 <> dtrB("Prop1").ToString, False) OrElse If(ds.Tables("Custom").Rows(0)("Key2"), k2 <> dtrB("Prop2").ToString, False) OrElse If(ds.Tables("Custom").Rows(0)("Key3"), k3 <> dtrB("Prop3").ToString, False) OrElse If(ds.Tables("Custom").Rows(0)("Key4"), k4 <> dtrB("Prop4").ToString, False) OrElse If(ds.Tables("Custom").Rows(0)("Key5"), k5 <> dtrB("Prop5").ToString, False) OrElse If(ds.Tables("Custom").Rows(0)("Key6"), k6 <> dtrB("Prop6").ToString, False) Then
                                If Not LoadData(cmBenefit, "Sold", ds, cnnAccounting, True) Then Exit Function
                            End If
                        End If
                        ' This consumes outgoing quantities against the current lot. For example,
                        ' a lot of 10 against sold rows of 4 and 8 leaves the first at 0 and the
                        ' lot at 6; the second becomes 2 and the lot 0, and the loop exits.
                        For Each dtr2 In ds.Tables("Sold").Rows
                            If dtr2("Tedad") > 0 Then
                                If dtr2("Tedad") - dtrB("Tedad") > 0 Then
                                    dtr2("Tedad") -= dtrB("Tedad")
                                    dtrB("Tedad") = 0
                                    Exit For
                                Else
                                    dtrB("Tedad") -= dtr2("Tedad")
                                    dtr2("Tedad") = 0
                                End If
                            End If
                        Next
                        ' Only what is left of a lot dated on or before IDate (strictly before
                        ' when bolFrom is True) is valued, at that lot's own Fi.
                        If If(bolFrom, dtrB("IDate") < IDate, dtrB("IDate") <= IDate) AndAlso dtrB("Tedad") > 0 Then dblMojoodi += dtrB("Fi") * dtrB("Tedad")
                        ' The current lot's key is recorded for the group-change test on the next
                        ' lot.
                        intStartID = dtrB("GID")
                        k1 = dtrB("Prop1").ToString
                        k2 = dtrB("Prop2").ToString
                        k3 = dtrB("Prop3").ToString
                        k4 = dtrB("Prop4").ToString
                        k5 = dtrB("Prop5").ToString
                        k6 = dtrB("Prop6").ToString
                    Next
                End If
            End If
        Next
        Return dblMojoodi
    End Function
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The fbn table is set up through PrintTable with four string columns before the visible
        ' grid rows are copied into it.
        PrintTable(ds, "fbn", {"Comment|String", "Bed|String", "Bes|String", "MandehP|String"})

        For Each dgvR As DataGridViewRow In dgv.Rows
            If dgvR.Visible Then
                ' Each amount is run through Val before formatting, so an empty cell prints as 0.
                ' The pattern adds thousands separators and up to four decimals.
                ds.Tables("fbn").Rows.Add(CStr(dgvR.Cells("Comment").Value), Format(Val(dgvR.Cells("Bed").Value), "###,0.####"), Format(Val(dgvR.Cells("Bes").Value), "###,0.####"), Format(Val(dgvR.Cells("Amount").Value), "###,0.####"))
            End If
        Next

        ' The report folder is derived from the database file's location: take the directory of
        ' AttachDBFilename, drop its last five characters, and append Reports.
        Dim myConnString = GetConnString("FarsCS")
        Dim MyConn As New SqlClient.SqlConnectionStringBuilder(myConnString)
        Dim PathName = IO.Path.GetDirectoryName(MyConn.AttachDBFilename)
        PathName = PathName.Substring(0, PathName.Length - 5)

        ' The print date comes from the main form, and dgv.Tag is passed as the Filter value.
        frmCReporting.Reporting(PathName & "\Reports", "fbn", ds.Tables("fbn"), "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag)

        ' Writes a log entry with code 23 for printing the report, including the range caption.
        InsertToLog("چاپ گزارش " & Me.Text & " " & dgv.Tag, 23)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
