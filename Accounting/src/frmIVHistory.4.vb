' Fills the history grid from the IVHistory query when Refresh is clicked, adding a grid row for
' each history row the user is allowed to see, with an optional profit calculation. In profit mode
' for sales with SID above zero, it matches each sold quantity against bought quantities of the
' same GID, and of the Prop columns flagged in the Custom table, in first-in order. The Sold and
' Bought tables in ds act as working state, and their Tedad values are used up in place. Other
' cases take the amount straight from vewBenefit or show zero. Option Compare Text makes the Prop
' comparisons case-insensitive.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmIVHistory
    Inherits System.Windows.Forms.Form

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' Returns before clearing anything when the main query fails, so the previous results stay
        ' on screen.
        If Not LoadData(SQL, "IVHistory", ds, cnnAccounting, True) Then Return
        txtSum.Clear()
        txtTotal.Clear()
        txtBenefit.Clear()
        dgv.Rows.Clear()
        ' Declared outside the row loop, so a DID other than the four handled below keeps the
        ' previous row's label.
        Dim tmpString = String.Empty

        MouseWait()
        For Each dr As DataRow In ds.Tables("IVHistory").Rows
            Dim WeightTotal = String.Empty, feDiscount = String.Empty
            Dim Tedad = dr("Tedad"), BaseQuantity = dr("BaseQuantity")
            ' For Tag -1 and -2 the quantities are shown as positive values; other tags keep the
            ' stored sign.
            If Tag = -1 OrElse Tag = -2 Then
                Tedad = Math.Abs(Tedad)
                BaseQuantity = Math.Abs(BaseQuantity)
            End If
            WeightTotal = frmInVoiceFF.WTedadCalc(Tedad, dr("Ratio"), dr("RUnit"), dr("WUnit"))
            feDiscount = String.Empty
            ' Example: FiNP 200 and Fi 150 give "50 ريال" when Rial is set, otherwise 50 * (100 /
            ' 200) = "25 %".
            If dr("Rial") Then
                feDiscount = Math.Abs(dr("FiNP") - dr("Fi")).ToString + " ريال"
            Else
                feDiscount = (Math.Abs(dr("FiNP") - dr("Fi")) * (100 / dr("FiNP"))).ToString + " %"
            End If

            ' Transaction-type label chosen from DID and, for -1 and -2, from the Bnf flag.
            Select Case dr("DID")
                Case -1
                    If dr("Bnf") Then
                        tmpString = "خرید"
                    Else
                        tmpString = "رسید انبار"
                    End If
                Case -22
                    tmpString = "برگشت از خرید"
                Case -2
                    If dr("Bnf") Then
                        tmpString = "فروش"
                    Else
                        tmpString = "حواله انبار"
                    End If
                Case -11
                    tmpString = "برگشت از فروش"
            End Select

            If chkBenefit.Checked Then
                Dim tmpIncome As Double = 0
                Dim tmpPerecent As Double = 0
                Dim GID As Long = 0
                Dim _Prop1 = String.Empty, _Prop2 = String.Empty, _Prop3 = String.Empty, _Prop4 = String.Empty, _Prop5 = String.Empty, _Prop6 = String.Empty
                Dim SQLBuf = String.Empty
                ' The whole sold-against-bought match is rerun for every history row; only sold
                ' rows whose IVHID equals this row's add profit or produce grid rows.
                If Tag = -2 AndAlso dr("SID") > 0 Then
                    If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Return
                    Dim SoldSQL As String = "select * from vewBenefit where bnf=1 and (DID = - 2 OR DID = - 22) AND SID>0"
                    ' Sorting by GID, then the keyed Prop columns, then IDate keeps each group's
                    ' sales together in date order, which the reload test below relies on.
                    SoldSQL = SoldSQL + " order by GID,"
                    For I As Integer = 1 To 6
                        If ds.Tables("Custom").Rows(0)("Key" & I) Then SoldSQL = SoldSQL + "Prop" & I & ","
                    Next
                    SoldSQL = SoldSQL + "IDate"
                    If Not LoadData(SoldSQL, "Sold", ds, cnnAccounting, True) Then Return

                    For Each drSold As DataRow In ds.Tables("Sold").Rows
                        ' True for every sold row once any Key flag is set, otherwise only when
                        ' GID changes; it rebuilds the query for bought rows of the same GID and,
                        ' for each keyed Prop, the same value.
                        If GID <> drSold("GID") OrElse ds.Tables("Custom").Rows(0)("Key1") OrElse ds.Tables("Custom").Rows(0)("Key2") OrElse ds.Tables("Custom").Rows(0)("Key3") OrElse ds.Tables("Custom").Rows(0)("Key4") OrElse ds.Tables("Custom").Rows(0)("Key5") OrElse ds.Tables("Custom").Rows(0)("Key6") Then
                            SQLBuf = "select * from vewBenefit where bnf=1 and (DID = - 1 OR DID = - 11) AND GID=" & drSold("GID").ToString
                            For K As Integer = 1 To 6
                                If ds.Tables("Custom").Rows(0)("Key" & K) Then SQLBuf += " and Prop" & K & "='" & drSold("Prop" & K).ToString.Replace("'", "''") & "'"
                            Next
                            SQLBuf += " order by GID,"
                            For K As Integer = 1 To 6
                                If ds.Tables("Custom").Rows(0)("Key" & K) Then SQLBuf += "Prop" & K & ","
                            Next
                            SQLBuf += "IDate"
                            ' AndAlso binds tighter than OrElse, so Bought is reloaded only when
                            ' GID changes or a keyed Prop differs from the previous sold row.
                            ' Otherwise the Bought table keeps its already reduced Tedad values,
                            ' which carries remaining stock forward between sales of one group.
                            If GID <> drSold("GID") OrElse ds.Tables("Custom").Rows(0)("Key1") AndAlso _Prop1 <> drSold("Prop1").ToString OrElse ds.Tables("Custom").Rows(0)("Key2") AndAlso _Prop2 <> drSold("Prop2").ToString OrElse ds.Tables("Custom").Rows(0)("Key3") AndAlso _Prop3 <> drSold("Prop3").ToString OrElse ds.Tables("Custom").Rows(0)("Key4") AndAlso _Prop4 <> drSold("Prop4").ToString OrElse ds.Tables("Custom").Rows(0)("Key5") AndAlso _Prop5 <> drSold("Prop5").ToString OrElse ds.Tables("Custom").Rows(0)("Key6") AndAlso _Prop6 <> drSold("Prop6").ToString Then
                                If Not LoadData(SQLBuf, "Bought", ds, cnnAccounting, True) Then Return
                            End If
                        End If

                        ' First-in matching: each bought row with Tedad left covers the sale until
                        ' it runs out. Example: selling 10 at Fi 120 against bought rows of 4 at
                        ' 100 and then 8 at 110 adds (120-100)*4 = 80, then (120-110)*6 = 60, for
                        ' an income of 140, and leaves 2 on the second bought row.
                        For Each drBought As DataRow In ds.Tables("Bought").Rows
                            If drBought("Tedad") > 0 Then
                                ' The sale needs more than this bought row holds, so the partial
                                ' profit is booked and the bought row drops to zero.
                                If drSold("Tedad") - drBought("Tedad") > 0 Then
                                    If dr("IVHID") = drSold("IVHID") AndAlso (drSold("IDate") >= mskFDate.SelectedDate AndAlso drSold("IDate") <= mskTDate.SelectedDate) Then
                                        tmpIncome += Math.Round((drSold("Fi") - drBought("Fi")) * drBought("Tedad"))
                                        ' The percent is taken from the running tmpIncome, so in
                                        ' the example above it adds Round(100*80/480) = 17 and
                                        ' then Round(100*140/720) = 19, for 36. Math.Round rounds
                                        ' halves to even.
                                        tmpPerecent += Math.Round(100 * tmpIncome / (drSold("Fi") * drBought("Tedad")))
                                    End If
                                    drSold("Tedad") -= drBought("Tedad") : drBought("Tedad") = 0
                                Else
                                    ' This bought row covers the rest of the sale, so the sale is
                                    ' complete and its row goes to the grid.
                                    If dr("IVHID") = drSold("IVHID") AndAlso (drSold("IDate") >= mskFDate.SelectedDate AndAlso drSold("IDate") <= mskTDate.SelectedDate) Then
                                        tmpIncome += Math.Round((drSold("Fi") - drBought("Fi")) * drSold("Tedad"))
                                        tmpPerecent += Math.Round(100 * tmpIncome / (drSold("Fi") * drSold("Tedad")))

                                        ' For Tag -2, "2".PadLeft(2) is " 2" and Substring(1)
                                        ' gives "2", so UserID 7 builds "2000027"; -12 and -22
                                        ' also yield "2". Continue For continues the innermost
                                        ' loop, the one over bought rows.
                                        If RCheck(CurrentUser_Value, "20000" & Math.Abs(Tag).ToString.PadLeft(2).Substring(1) & dr("UserID"), False) = False Then Continue For

                                        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("SpecialCode"), dr("IDate"), dr("GName"), BaseQuantity, dr("Oft"), Tedad, WeightTotal, Math.Round(dr("Fi")), dr("FiNP"), _
                                                     feDiscount, dr("SanadID"), tmpString, dr("IVCode"), dr("PID"), dr("IVPName") & dr("PName"), dr("SID"), dr("SName"), dr("PtID"), dr("PtName"), tmpIncome, tmpPerecent, dr("Prop1").ToString(), dr("Prop2").ToString(), dr("Prop3").ToString(), _
                                                     dr("Prop4").ToString(), dr("Prop5").ToString(), dr("Prop6").ToString(), Math.Round(Tedad * dr("Fi")), dr("IVHDescription"), dr("HTel"), dr("STel"), dr("MTel"), dr("Fax"), dr("HAddress"), dr("SAddress"), dr("IVID"))
                                        ' Reset so the next matched sale starts from zero.
                                        tmpIncome = 0 : tmpPerecent = 0
                                    End If
                                    ' Exit For stops at the covering row so that later bought rows
                                    ' remain for the following sales.
                                    drBought("Tedad") -= drSold("Tedad") : drSold("Tedad") = 0
                                    Exit For
                                End If
                            End If
                        Next
                        ' Remembered for the reload test on the next sold row.
                        GID = drSold("GID")
                        _Prop1 = drSold("Prop1").ToString : _Prop2 = drSold("Prop2").ToString : _Prop3 = drSold("Prop3").ToString : _Prop4 = drSold("Prop4").ToString : _Prop5 = drSold("Prop5").ToString : _Prop6 = drSold("Prop6").ToString
                    Next
                End If
                If Tag = -2 Then
                    ' Runs for every Tag -2 row, including after the matching above, and replaces
                    ' the Sold table. Sales with no SID take the view's Amount as income with 100
                    ' percent.
                    If Not LoadData("select * from vewBenefit where bnf=1 and (DID = - 2 OR DID = - 22) AND (SID=0 OR SID is null) and IDate>='" & mskFDate.SelectedDate & "' and IDate<='" & mskTDate.SelectedDate & "'", "Sold", ds, cnnAccounting, True) Then Return
                    For Each drSold As DataRow In ds.Tables("Sold").Rows
                        If dr("IVHID") = drSold("IVHID") Then
                            If RCheck(CurrentUser_Value, "20000" & Math.Abs(Tag).ToString.PadLeft(2).Substring(1) & dr("UserID"), False) = False Then Continue For
                            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("SpecialCode"), dr("IDate"), dr("GName"), BaseQuantity, dr("Oft"), Tedad, WeightTotal, Math.Round(dr("Fi")), dr("FiNP"),
                                         feDiscount, dr("SanadID"), tmpString, dr("IVCode"), dr("PID"), dr("IVPName") & dr("PName"), dr("SID"), dr("SName"), dr("PtID"), dr("PtName"), Math.Round(drSold("Amount")), Val(100), dr("Prop1").ToString(), dr("Prop2").ToString(), dr("Prop3").ToString(),
                                         dr("Prop4").ToString(), dr("Prop5").ToString(), dr("Prop6").ToString(), Math.Round(Tedad * dr("Fi")), dr("IVHDescription"), dr("HTel"), dr("STel"), dr("MTel"), dr("Fax"), dr("HAddress"), dr("SAddress"), dr("IVID"))
                        End If
                    Next
                ElseIf Tag = -1 AndAlso dr("SID") > 0 Then

                    ' Purchases with SID above zero are listed with zero income and percent.
                    If RCheck(CurrentUser_Value, "20000" & Math.Abs(Tag).ToString.PadLeft(2).Substring(1) & dr("UserID"), False) = False Then Continue For
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("SpecialCode"), dr("IDate"), dr("GName"), BaseQuantity, dr("Oft"), Tedad, WeightTotal, Math.Round(dr("Fi")), dr("FiNP"),
                                 feDiscount, dr("SanadID"), tmpString, dr("IVCode"), dr("PID"), dr("IVPName") & dr("PName"), dr("SID"), dr("SName"), dr("PtID"), dr("PtName"), Val(0), Val(0), dr("Prop1").ToString(), dr("Prop2").ToString(), dr("Prop3").ToString(),
                                 dr("Prop4").ToString(), dr("Prop5").ToString(), dr("Prop6").ToString(), Math.Round(Tedad * dr("Fi")), dr("IVHDescription"), dr("HTel"), dr("STel"), dr("MTel"), dr("Fax"), dr("HAddress"), dr("SAddress"), dr("IVID"))
                ElseIf Tag = -1 Then
                    ' Purchases with no SID in the date range show the negated Amount as income
                    ' and zero percent.
                    If Not LoadData("select * from vewBenefit where bnf=1 and (DID = - 1 OR DID = - 11) AND (SID=0 OR SID is null) and IDate>='" & mskFDate.SelectedDate & "' and IDate<='" & mskTDate.SelectedDate & "'", "Bought", ds, cnnAccounting, True) Then Return
                    For Each drBought As DataRow In ds.Tables("Bought").Rows
                        If dr("IVHID") = drBought("IVHID") Then
                            If RCheck(CurrentUser_Value, "20000" & Math.Abs(Tag).ToString.PadLeft(2).Substring(1) & dr("UserID"), False) = False Then Continue For
                            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("SpecialCode"), dr("IDate"), dr("GName"), BaseQuantity, dr("Oft"), Tedad, WeightTotal, Math.Round(dr("Fi")), dr("FiNP"),
                                         feDiscount, dr("SanadID"), tmpString, dr("IVCode"), dr("PID"), dr("IVPName") & dr("PName"), dr("SID"), dr("SName"), dr("PtID"), dr("PtName"), Math.Round(drBought("Amount") * -1), Val(0), dr("Prop1").ToString(), dr("Prop2").ToString(), dr("Prop3").ToString(),
                                         dr("Prop4").ToString(), dr("Prop5").ToString(), dr("Prop6").ToString(), Math.Round(Tedad * dr("Fi")), dr("IVHDescription"), dr("HTel"), dr("STel"), dr("MTel"), dr("Fax"), dr("HAddress"), dr("SAddress"), dr("IVID"))
                        End If
                    Next
                End If

            Else
                ' Tag -12 rows skip the RCheck permission test and show the quantities with their
                ' stored signs.
                If Tag = -12 Then
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("SpecialCode"), dr("IDate"), dr("GName"), dr("BaseQuantity"), dr("Oft"), dr("Tedad"), WeightTotal, Math.Round(dr("Fi")), dr("FiNP"), _
                                 feDiscount, dr("SanadID"), tmpString, dr("IVCode"), dr("PID"), dr("IVPName") & dr("PName"), dr("SID"), dr("SName"), dr("PtID"), dr("PtName"), Val(0), Val(0), dr("Prop1").ToString(), dr("Prop2").ToString(), dr("Prop3").ToString(), _
                                 dr("Prop4").ToString(), dr("Prop5").ToString(), dr("Prop6").ToString(), Math.Round(dr("Tedad") * dr("Fi")), dr("IVHDescription"), dr("HTel"), dr("STel"), dr("MTel"), dr("Fax"), dr("HAddress"), dr("SAddress"), dr("IVID"))
                Else
                    ' Without profit mode, every other tag shows the row with zero income and
                    ' percent if the user passes the permission test.
                    If RCheck(CurrentUser_Value, "20000" & Math.Abs(Tag).ToString.PadLeft(2).Substring(1) & dr("UserID"), False) = False Then Continue For
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, dr("GCode"), dr("SpecialCode"), dr("IDate"), dr("GName"), BaseQuantity, dr("Oft"), Tedad, WeightTotal, Math.Round(dr("Fi")), dr("FiNP"), _
                                 feDiscount, dr("SanadID"), tmpString, dr("IVCode"), dr("PID"), dr("IVPName") & dr("PName"), dr("SID"), dr("SName"), dr("PtID"), dr("PtName"), Val(0), Val(0), dr("Prop1").ToString(), dr("Prop2").ToString(), dr("Prop3").ToString(), _
                                 dr("Prop4").ToString(), dr("Prop5").ToString(), dr("Prop6").ToString(), Math.Round(Tedad * dr("Fi")), dr("IVHDescription"), dr("HTel"), dr("STel"), dr("MTel"), dr("Fax"), dr("HAddress"), dr("SAddress"), dr("IVID"))

                End If
            End If

        Next
        MouseUnWait()
        Dim Perecent As Double = 0

        For Each MyRow As DataGridViewRow In dgv.Rows
            ' Val of an empty cell text is 0, so such rows count as zero in the average.
            Perecent += Val(MyRow.Cells("Perecent").Value.ToString)
        Next
        ' Plain average over all grid rows; with no rows, 0 / 0 gives NaN.
        txtPerecent.Text = Perecent / dgv.Rows.Count
        ' Keeps the chosen date range as "from … to …" text on the grid's Tag.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        gbxFilter.Visible = False
    End Sub


End Class
