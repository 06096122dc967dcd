' Builds a profit-and-loss history grid for Parts over a date range and prints it. MeIni prepares
' the form from the row selected in frmBenefit. btnOK_Click walks every Part and matches
' vewBenefit sale rows (DID -2/-22) against purchase rows (DID -1/-11) of the same GID, and of the
' same Prop values where Custom enables them, using up Tedad in query order; it then adds rows for
' DID -11, for rows without SID, for expenses and for discounts. dgv_RowsAdded keeps txtSum as a
' running total. btnPrint_Click copies grid rows into the bnh table for frmCReporting. Option
' Compare Text makes the Prop and string date comparisons below case-insensitive.
Option Compare Text
Public Class frmBenHistory
#Region " Ini "
    ''' <summary>
    ''' Stops silently if permission 20003 fails. It reads frmBenefit.dgv.SelectedRows(0), so that
    ''' grid must have a selected row before this is called. Both dates start at frmMain.lblNow.
    ''' </summary>
    Friend Sub MeIni(Optional ByVal First As Boolean = True)
        If Not RCheck(CurrentUser_Value, 20003, True) Then Exit Sub

        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' Fills the PtName table of the shared ds, which also holds every table btnOK_Click loads.
        If Not LoadData("select PtName,ID from Part order by PtName", "PtName", ds, cnnAccounting, True) Then Exit Sub
        cboPtName.DataSource = ds.Tables("PtName")
        cboPtName.DisplayMember = "PtName"
        cboPtName.ValueMember = "ID"
        ' Preselects the Part whose ID is selected in frmBenefit; the form title takes that row's
        ' PtName.
        cboPtName.SelectedValue = frmBenefit.dgv.SelectedRows(0).Cells("ID").Value
        Me.Text = frmBenefit.dgv.SelectedRows(0).Cells("PtName").Value
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        '----------
        Dim sty As FontStyle = FontStyle.Regular
        ' A registry FontStyle of 1 makes the grid bold; any other value keeps it regular.
        ' FontSize falls back to the form's own size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then sty = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), sty)
        '----------
        Me.Show()
    End Sub

#End Region

#Region " ToolStrip "
    ''' <summary>
    ''' FormSettings and GridSettings get True here and False in MeIni, so the open and close calls
    ''' stay paired.
    ''' </summary>
    Private Sub frmBenHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub
#End Region

#Region " Commands "
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region " Filter "
    ''' <summary>
    ''' While the filter box shows, the bottom panel and toolstrip are disabled and Esc maps to
    ''' btnCancel; once it hides, Esc maps to btnClose again.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Center(sender, sender.Parent)
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' Keeps the filter box centred whenever the form is resized.
    ''' </summary>
    Private Sub frmBenHistory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Center(gbxFilter, Me)
    End Sub

    ''' <summary>
    ''' These values are captured in btnOK_Click. lngPtID matters only when chkPtName is checked.
    ''' </summary>
    Dim strFDate As String, strTDate As String, lngPtID As Long
    Private cmd As SqlClient.SqlCommand
    Dim ds As New DataSet
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Each GID whose truncated Tedad total is below zero returns one row. ExecuteScalar takes
        ' the first row's count, which is at least 1 when any row exists, so the warning shows if
        ' any GID is negative. This runs before the dates are validated.
        cmd = New SqlClient.SqlCommand("SELECT COUNT(GID) FROM IVHistory inner join InVoice on IVHistory.IVID=InVoice.ID where Main=1 and SID>0 GROUP BY GID HAVING(Round(SUM(Tedad), 0, 1) < 0)", cnnAccounting)
        If cmd.ExecuteScalar > 0 Then MsgBox("موجودي بعضي از كالاها منفي مي باشد" & vbCrLf & "ممكن است سود و زيان درست محاسبه نشود", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        ' MGID and Mstr1..Mstr6 hold the previous sale row's GID and Prop values, which decide
        ' whether the Bought table is reloaded. MSum gathers profit until a grid row is written.
        Dim MSum As Double = 0, MGID As Long = 0
        Dim Mstr1 As String = "", Mstr2 As String = "", Mstr3 As String = "", Mstr4 As String = "", Mstr5 As String = "", Mstr6 As String = ""

        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        strFDate = mskFDate.SelectedDate
        strTDate = mskTDate.SelectedDate
        lngPtID = Val(cboPtName.SelectedValue)

        ' txtSum is reset before the rows are cleared, because each inserted row adds its Benefit
        ' to it.
        txtSum.Text = 0
        dgv.Rows.Clear()
        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
        If Not LoadData("Select ID,PtName,Description from Part order by ID", "Part", ds, cnnAccounting, True) Then Exit Sub
        MouseWait()
        ' The Sold query has no PtID filter, so the whole matching reruns for each Part. Only
        ' sales whose PtID passes the filter add to MSum; the other sales still use up purchase
        ' Tedad.
        For Each rowPt As DataRow In ds.Tables("Part").Rows
            MSum = 0 : MGID = 0
            Mstr1 = "" : Mstr2 = "" : Mstr3 = "" : Mstr4 = "" : Mstr5 = "" : Mstr6 = ""
            ' Ordering by GID, then by the enabled Prop columns, then by IDate makes equal items
            ' arrive together and oldest first, which the matching below relies on.
            Dim sql As String = "select * from vewBenefit where (DID = - 2 OR DID = - 22) AND SID>0 AND Bnf=1"
            sql += " order by GID,"
            For i As Integer = 1 To 6
                ' Row 0 of Custom supplies the Key1..Key6 flags, so Custom must have at least one
                ' row.
                If ds.Tables("Custom").Rows(0).Item("Key" & i) Then sql += "Prop" & i & ","
            Next i
            sql += "IDate"
            If Not LoadData(sql, "Sold", ds, cnnAccounting, True) Then Exit Sub
            For Each rowS As DataRow In ds.Tables("Sold").Rows
                ' Reduces to: the GID changed, or any Key flag is set. With every key off and two
                ' sales of GID 5 in a row, the block is skipped and the second sale keeps using
                ' the partly spent Bought rows.
                If MGID <> rowS("GID") OrElse Not (Not ds.Tables("Custom").Rows(0).Item("Key1") AndAlso Not ds.Tables("Custom").Rows(0).Item("Key2") AndAlso Not ds.Tables("Custom").Rows(0).Item("Key3") AndAlso Not ds.Tables("Custom").Rows(0).Item("Key4") AndAlso Not ds.Tables("Custom").Rows(0).Item("Key5")) OrElse ds.Tables("Custom").Rows(0).Item("Key6") Then
                    ' Purchases of the same GID and, for each enabled key, the same Prop value;
                    ' single quotes are doubled.
                    sql = "select * from vewBenefit where (DID = - 1 OR DID = - 11) AND SID>0 AND Bnf=1 AND GID=" & rowS("GID").ToString
                    For i As Integer = 1 To 6
                        If ds.Tables("Custom").Rows(0).Item("Key" & i) Then sql += " and Prop" & i & "='" & rowS.Item("Prop" & i).ToString.Replace("'", "''") & "'"
                    Next i
                    sql += " order by GID,"
                    For i As Integer = 1 To 6
                        If ds.Tables("Custom").Rows(0).Item("Key" & i) Then sql += "Prop" & i & ","
                    Next i
                    sql += "IDate"
                    ' AndAlso binds tighter than OrElse, so each Key test pairs with its own Prop
                    ' comparison. Reloading only on a change keeps the Tedad already used up when
                    ' consecutive sales share the same item.
                    Dim ReloadBought As Boolean = MGID <> rowS("GID") OrElse ds.Tables("Custom").Rows(0).Item("Key1") AndAlso Mstr1 <> rowS("Prop1").ToString() OrElse
                            ds.Tables("Custom").Rows(0).Item("Key2") AndAlso Mstr2 <> rowS("Prop2").ToString() OrElse ds.Tables("Custom").Rows(0).Item("Key3") AndAlso
                            Mstr3 <> rowS("Prop3").ToString() OrElse ds.Tables("Custom").Rows(0).Item("Key4") AndAlso Mstr4 <> rowS("Prop4").ToString() OrElse
                            ds.Tables("Custom").Rows(0).Item("Key5") AndAlso Mstr5 <> rowS("Prop5").ToString() OrElse ds.Tables("Custom").Rows(0).Item("Key6") AndAlso Mstr6 <> rowS("Prop6").ToString()
                    If ReloadBought Then
                        If Not LoadData(sql, "Bought", ds, cnnAccounting, True) Then Exit Sub
                    End If
                End If
                ' Rows whose Tedad is already zero are skipped, so each sale continues from the
                ' first purchase not yet spent.
                For Each rowB As DataRow In ds.Tables("Bought").Rows()
                    If rowB("Tedad") > 0 Then
                        ' For DID -11 rows, the Fi comes from the newest DID -1 vewIVHistory row
                        ' of that GID (by IDate, then IVHID). It becomes 0 when there is no such
                        ' row or its value is null.
                        Dim RealFi = rowB("Fi")                    'خريد اصلاحي
                        If rowB("DID") = -11 Then
                            Using cmd As New SqlClient.SqlCommand
                                cmd.CommandText = String.Format("select Fi from vewIVHistory where GID={0} and DID=-1 order by IDate desc,IVHID desc", rowB("GID"))
                                cmd.Connection = cnnAccounting
                                RealFi = cmd.ExecuteScalar
                            End Using
                            If IsNothing(RealFi) OrElse IsDBNull(RealFi) Then RealFi = 0
                        End If
                        '---------------------------------------
                        If rowS("Tedad") - rowB("Tedad") > 0 Then
                            ' With the box unchecked, the sale's PtID must equal the current Part.
                            ' With it checked, both must equal the chosen Part. The date test is
                            ' inclusive.
                            If ((Not chkPtName.Checked AndAlso rowS("PtID") = rowPt("ID")) OrElse
                                (chkPtName.Checked AndAlso rowS("PtID") = lngPtID AndAlso rowPt("ID") = lngPtID)) AndAlso
                                (rowS("IDate") >= strFDate AndAlso rowS("IDate") <= strTDate) Then _
                                MSum += Math.Round((rowS("Fi") - RealFi) * rowB("Tedad"))
                            rowS("Tedad") -= rowB("Tedad")
                            rowB("Tedad") = 0
                        Else
                            If ((Not chkPtName.Checked AndAlso rowS("PtID") = rowPt("ID")) OrElse
                            (chkPtName.Checked AndAlso rowS("PtID") = lngPtID AndAlso rowPt("ID") = lngPtID)) AndAlso
                            (rowS("IDate") >= strFDate AndAlso rowS("IDate") <= strTDate) Then
                                MSum += Math.Round((rowS("Fi") - RealFi) * rowS("Tedad"))
                                ' The label prefix is picked by DID: one text for -2, the other
                                ' for -22.
                                Dim State As Object = "برگشت از خريد "
                                If rowS("DID") = -2 Then State = "فروش "
                                ' The values are positional: row number, label, PtName, IDate,
                                ' SanadID, Benefit, PName+PPName, Description, GID. Every Insert
                                ' in this method keeps this order.
                                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, State & rowS("GName"), rowPt("PtName"), rowS("IDate"), rowS("SanadID"), MSum, rowS("PName") & rowS("PPName"), rowS("Description"), rowS("GID"))
                                MSum = 0
                            End If
                            rowB("Tedad") -= rowS("Tedad")
                            rowS("Tedad") = 0
                            ' The sale is fully used up, so no later purchase row is read for it.
                            Exit For
                        End If
                    End If
                Next
                ' Stores this sale's keys for the reload test on the next sale row.
                MGID = rowS("GID") : Mstr1 = rowS("Prop1").ToString : Mstr2 = rowS("Prop2").ToString : Mstr3 = rowS("Prop3").ToString : Mstr4 = rowS("Prop4").ToString : Mstr5 = rowS("Prop5").ToString : Mstr6 = rowS("Prop6").ToString
            Next
            '---------------------خريد اصلاحي
            sql = "select * from vewBenefit where (DID = - 11) AND SID>0 AND Bnf=1 AND IDate>='" & mskFDate.SelectedDate & "' AND IDate<='" & mskTDate.SelectedDate & "' AND " & "PtID=" & rowPt("ID")
            If Not LoadData(sql, "Returned", ds, cnnAccounting, True) Then Exit Sub
            For Each rowR As DataRow In ds.Tables("Returned").Rows
                ' When one Part is chosen, every other Part skips this whole loop; the same test
                ' guards the loops below.
                If chkPtName.Checked AndAlso rowPt("ID") <> lngPtID Then Exit For
                Dim RealFi = rowR("Fi")
                Using cmd As New SqlClient.SqlCommand
                    cmd.CommandText = String.Format("select Fi from vewIVHistory where GID={0} and DID=-1 order by IDate desc,IVHID desc", rowR("GID"))
                    cmd.Connection = cnnAccounting
                    RealFi = cmd.ExecuteScalar
                End Using
                If IsNothing(RealFi) OrElse IsDBNull(RealFi) Then RealFi = 0
                '---------------------------
                Dim State As Object = "برگشت از فروش "
                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, State & rowR("GName"), rowPt("PtName"), rowR("IDate"), rowR("SanadID"), Math.Round((RealFi - rowR("Fi")) * rowR("Tedad")), rowR("PName") & rowR("PPName"), rowR("Description"), rowR("GID"))
            Next
            '------  فروش کل بدون فاکتور فروش
            If Not LoadData("select * from vewBenefit where (DID = - 2 OR DID = - 22) AND (SID=0 OR SID is null) AND Bnf=1 and PtID=" & rowPt("ID").ToString & " and IDate>='" & strFDate & "' and IDate<='" & strTDate & "'", "Sold", ds, cnnAccounting, True) Then Exit Sub
            For Each rowS As DataRow In ds.Tables("Sold").Rows
                If chkPtName.Checked AndAlso rowPt("ID") <> lngPtID Then Exit For
                If rowS("DID") = -2 Then
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "فروش " & rowS("GName"), rowPt("PtName"), rowS("IDate"), rowS("SanadID"), Math.Round(rowS("Amount")), rowS("PName") & rowS("PPName"), rowS("Description"), 0)
                Else
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "برگشت از خريد " & rowS("GName"), rowPt("PtName"), rowS("IDate"), rowS("SanadID"), Math.Round(rowS("Amount")), rowS("PName") & rowS("PPName"), rowS("Description"), 0)
                End If
            Next
            '------  خريد کل بدون فاکتور خريد
            If Not LoadData("select * from vewBenefit where (DID = - 1 OR DID = - 11) AND (SID=0 OR SID is null) AND Bnf=1 and PtID=" & rowPt("ID").ToString & " and IDate>='" & strFDate & "' and IDate<='" & strTDate & "'", "Bought", ds, cnnAccounting, True) Then Exit Sub
            For Each rowB As DataRow In ds.Tables("Bought").Rows()
                If chkPtName.Checked AndAlso rowPt("ID") <> lngPtID Then Exit For
                If rowB("DID") = -1 Then
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "خرید " & rowB("GName"), rowPt("PtName"), rowB("IDate"), rowB("SanadID"), Math.Round(rowB("Amount") * -1), rowB("PName") & rowB("PPName"), rowB("Description"), 0)
                Else
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "برگشت از فروش " & rowB("GName"), rowPt("PtName"), rowB("IDate"), rowB("SanadID"), Math.Round(rowB("Amount") * -1), rowB("PName") & rowB("PPName"), rowB("Description"), 0)
                End If
            Next
            '---------------------------------------------------------------------
            If Not LoadData("select * from vewBenHazineh where PtID=" & rowPt("ID").ToString & " and IDate>='" & strFDate & "' and IDate<='" & strTDate & "'", "Hazineh", ds, cnnAccounting, True) Then Exit Sub
            For Each rowH As DataRow In ds.Tables("Hazineh").Rows
                If chkPtName.Checked AndAlso rowPt("ID") <> lngPtID Then Exit For
                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "هزینه " & rowH("HName"), rowPt("PtName"), rowH("IDate"), rowH("SanadID"), Math.Round(rowH("Amount") * -1), rowH("PName") & rowH("PPName"), rowH("Description"), 0)
            Next
            '---------------------------------------------------------------------
            If Not LoadData("select * from vewBenDiscount where PtID=" & rowPt("ID").ToString & " and IDate>='" & strFDate & "' and IDate<='" & strTDate & "'", "Discount", ds, cnnAccounting, True) Then Exit Sub
            For Each rowD As DataRow In ds.Tables("Discount").Rows
                If chkPtName.Checked AndAlso rowPt("ID") <> lngPtID Then Exit For
                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "تخفیف", rowPt("PtName"), rowD("IDate"), rowD("SanadID"), Math.Round(rowD("Amount") * -1), rowD("PName") & rowD("PPName"), rowD("Description"), 0)
            Next
        Next
        ' The title shows the chosen Part, or a fixed all-Parts label.
        If chkPtName.Checked Then Me.Text = cboPtName.Text Else Me.Text = "همه بخشها"
        ' dgv.Tag keeps the date range text, which the log and the report's Filter parameter
        ' reuse.
        dgv.Tag = "از " & strFDate & " تا " & strTDate

        ' Sorting by IDate moves rows, but the row numbers written at insert time stay as they
        ' were.
        dgv.Sort(dgv.Columns("IDate"), System.ComponentModel.ListSortDirection.Ascending)
        InsertToLog("مشاهده ی سود و زیان " & Me.Text & " " + dgv.Tag, 23)
        gbxFilter.Visible = False
        MouseUnWait()
    End Sub

    ''' <summary>
    ''' Converted to an integer, Not Checked is 0 when checked and -1 when unchecked. So checking
    ''' selects the first Part and unchecking clears the selection.
    ''' </summary>
    Private Sub chkPtName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPtName.CheckedChanged
        cboPtName.Enabled = sender.Checked
        If cboPtName.Items.Count > 0 Then cboPtName.SelectedIndex = Not sender.Checked
    End Sub
#End Region

#Region " Data-Grid-Methods "

    ''' <summary>
    ''' Thousands separators are stripped before Val. Negative rows get red text and orange selected
    ''' text, and each row's Benefit is added to txtSum, so txtSum ends as the sum of every inserted
    ''' row.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        If Val(dgv.Rows(e.RowIndex).Cells("Benefit").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If
        SelRow(sender, e.RowIndex)
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Benefit").Value.ToString.Replace(",", ""))
    End Sub

    ''' <summary>
    ''' Reformats txtSum on every change, which is why readers strip commas before calling Val.
    ''' </summary>
    Private Sub txtSum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub
#End Region

#Region " Text-Box-Not-Key-Press "
    ''' <summary>
    ''' Passes the focused date box to Sel.
    ''' </summary>
    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
#End Region

#Region " Text-Box-Key-Press "
    ''' <summary>
    ''' Hands the key press to FocusNextControl within the box's parent container.
    ''' </summary>
    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

#End Region

#Region " Refresh & Search "
    ''' <summary>
    ''' Reruns the full calculation with the filter values currently in the controls.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        btnOK_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' Opens frmSearch over this grid.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
#End Region

#Region " Report "
    ''' <summary>
    ''' The report folder comes from the FarsCS connection's AttachDBFilename. Its directory loses
    ''' its last five characters, so D:\Acc\Data becomes D:\Acc, and the report path is
    ''' D:\Acc\Reports.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectedRows.Click, mnuAllRows.Click
        Dim conns As SqlClient.SqlConnectionStringBuilder = New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim DBDir As String = IO.Path.GetDirectoryName(conns.AttachDBFilename)
        DBDir = DBDir.Substring(0, DBDir.Length - 5)
        ' PrintTable sets up the bnh table in ds from the name|type column specs before rows are
        ' copied in.
        PrintTable(ds, "bnh", "Amaliat|String", "PtName|String", "IDate|String", "SanadID|Int64", "Benefit|String", "PName|String", "Description|String")
        If sender Is mnuAllRows Then
            For Each rowx As DataGridViewRow In dgv.Rows
                ' Only visible rows are copied, so rows hidden by a search stay out. Benefit is
                ' reformatted with grouping.
                If rowx.Visible Then ds.Tables("bnh").Rows.Add(rowx.Cells("Amaliat").Value, rowx.Cells("PtName").Value, rowx.Cells("IDate").Value, rowx.Cells("SanadID").Value.ToString.Replace(",", ""),
                                                                Format(Val(rowx.Cells("Benefit").Value.ToString.Replace(",", "")), "###,0.####"), rowx.Cells("PName").Value, rowx.Cells("Description").Value)
            Next
            ' The Sum parameter is txtSum, the total of every inserted row.
            frmCReporting.Reporting(DBDir & "\Reports", "bnh", ds.Tables("bnh"), "Filter=" + dgv.Tag + "&IDate=" + frmMain.lblNow.Text + "&Sum=" + txtSum.Text)
        Else
            ' txtSum.Tag serves as a scratch total of the selected rows, used as this report's
            ' Sum.
            txtSum.Tag = 0
            For Each rowx As DataGridViewRow In dgv.Rows
                If rowx.Visible AndAlso rowx.Selected Then
                    ds.Tables("bnh").Rows.Add(rowx.Cells("Amaliat").Value, rowx.Cells("PtName").Value, rowx.Cells("IDate").Value, rowx.Cells("SanadID").Value.ToString.Replace(",", ""),
                                                                    Format(Val(rowx.Cells("Benefit").Value.ToString.Replace(",", "")), "###,0.####"), rowx.Cells("PName").Value, rowx.Cells("Description").Value)
                    txtSum.Tag += Val(rowx.Cells("Benefit").Value.ToString.Replace(",", ""))
                End If
            Next
            frmCReporting.Reporting(DBDir & "\Reports", "bnh", ds.Tables("bnh"), "Filter=" + dgv.Tag + "&IDate=" + frmMain.lblNow.Text + "&Sum=" + Format(txtSum.Tag, "###,0.####"))
        End If
        ' Logs the print with the same code 23 and range text as the view log.
        InsertToLog("چاپ سود و زیان " & Me.Text & " " + dgv.Tag, 23)
    End Sub
#End Region

End Class
