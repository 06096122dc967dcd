' Shows a person's account history for a date range as a grid with a running balance, in one of
' two modes chosen by the code passed to MeIni. MeIni loads the person list into cboPName and sets
' the grid and the controls for the chosen mode. Entering btnOK checks the person and the dates,
' stores the opening-sum command in cmd and the history query in SQL, then runs btnRefresh_Click,
' which needs both to be set first. btnRefresh_Click inserts an opening row, one row per history
' record, a separator and a totals row. Each insert fires dgvPHistory_RowsAdded, which carries the
' running Mandeh and fills the txtBed, txtBes and txtSum boxes.
Option Compare Text
Imports System.IO
Imports System.Data.SqlClient
Public Class frmPHistory
    ''' <summary>
    ''' Zero (the value Nothing gives a UInteger) selects the mode whose Prop headers come from the
    ''' Custom table and whose invoice rows show only the invoice code; a non-zero code preselects
    ''' that person and gives the other mode.
    ''' </summary>
    Private PersonCode As UInteger
    ''' <summary>
    ''' History query built in btnOK_Enter and run by btnRefresh_Click through LoadData.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Opening-sum command built in btnOK_Enter; btnRefresh_Click runs it again on each refresh, so
    ''' a refresh without a prior OK has no command to run.
    ''' </summary>
    Private cmd As SqlCommand
    ''' <summary>
    ''' Holds the tables Custom, PName, PHistory, Credit and pht under those names; it is disposed
    ''' when the form closes.
    ''' </summary>
    Private ds As New DataSet

    ''' <summary>
    ''' Entry point that sets the form up and shows it; Code defaults to Nothing, which for a
    ''' UInteger is 0.
    ''' </summary>
    Friend Sub MeIni(Optional ByVal Code As UInteger = Nothing)
        Me.MdiParent = frmMain

        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        PersonCode = Code
        If PersonCode = Nothing Then
            ' The Custom table's first row gives a Key tag and a header text for each of the grid
            ' columns Prop1 to Prop6; if it can't be loaded, the form is never shown.
            If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
            For i = 1 To 6
                dgv.Columns("Prop" & i).Tag = ds.Tables("Custom").Rows(0).Item("Key" & i)
                dgv.Columns("Prop" & i).HeaderText = ds.Tables("Custom").Rows(0).Item("Prop" & i)
            Next
        End If

        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)

        ' A failed person load ends set-up before the form is shown.
        If Not FillcboPName(cboPName.Tag) Then Exit Sub

        ' Both dates start at the date shown in frmMain.lblNow.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        If PersonCode = Nothing Then
            chkDetails.Checked = True
            chkDetails.Visible = False
        Else
            chkDetails.Checked = CBool(GetRegistryValue(Name, chkDetails.Name, False))
        End If

        ' Widens the drop-down so it reaches the right edge of lblPName.
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left

        ' The TextUpdate handler is attached only here, so typed filtering works only when the
        ' registry filter setting is non-empty.
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then
            AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        End If

        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)

        Show()
        mskFDate.Focus()

        ' ثبت در جدول وقایع
        InsertToLog("مشاهده ی لیست حساب " & " " & cboPName.Text.Trim, 8)
    End Sub

    ''' <summary>
    ''' Calls FormSettings and GridSettings with True, where MeIni called them with False, and frees
    ''' the dataset.
    ''' </summary>
    Private Sub frmPHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)

        ds.Dispose()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' Opens the list as soon as a typing key is pressed, so the matches from
        ' cboPName_TextUpdate can be seen.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Enter accepts a person code typed as a number. For example, text "105" with nothing selected
    ''' selects the person whose Code is 105, if one exists.
    ''' </summary>
    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            cboPName.Text = cboPName.Text.Trim

            If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text) Then
                Dim FText As Object = cboPName.Text

                ' Typed filtering may have bound the combo to a filtered view, so the full table
                ' is bound again before the code is looked up.
                If cboPName.DataSource IsNot ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)

                ' SelectedValue is matched against the Int64 Code values, so the text is converted
                ' with CLng.
                cboPName.SelectedValue = CLng(Val(FText))

                ' When no person has that code, the selection is empty and the typed text is put
                ' back so it isn't lost.
                If cboPName.SelectedValue Is Nothing Then cboPName.Text = FText
            End If

            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    ''' <summary>
    ''' On leaving, any text that doesn't match a list entry is cleared, so an unmatched name can't
    ''' look selected; btnOK_Enter then sends focus back here.
    ''' </summary>
    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim

        If IsNothing(sender.SelectedValue) Then sender.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Opens the invoice behind the double-clicked row. Rows whose IVID is below 1, such as
    ''' payments or the opening row, are ignored.
    ''' </summary>
    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If dgv.SelectedRows(0).Cells("IVID").Value < 1 Then Exit Sub

        ' The padded character at index 9 of strV is compared with 1. When it differs and
        ' IVCollection has an entry keyed by this row's DID, an open invoice form is searched for
        ' instead of opening a new one. A form matches when its pnlBottom.Tag is 1 and its
        ' pnlTop.Tag equals the DID.
        If strV.PadRight(20, "0").Substring(9, 1) <> 1 AndAlso IVCollection.Contains(dgv.SelectedRows(0).Cells("DID").Value) Then
            For i As Integer = 1 To IVCollection.Count
                If IVCollection(i).pnlBottom.Tag = 1 AndAlso IVCollection(i).pnlTop.Tag = dgv.SelectedRows(0).Cells("DID").Value Then
                    MsgBox("فاکتور " & IVCollection(i).Text & " از قبل باز بوده است", MsgBoxStyle.Information, "حسابداری فارس")
                    IVCollection(i).BringToFront()
                    Exit Sub
                End If
            Next
        Else
            With New frmInVoiceFF
                ' The DID is passed with any "P" removed, and the form is opened in Update mode
                ' for the row's IVID.
                .pnlTop.Tag = dgv.SelectedRows(0).Cells("DID").Value.ToString.Replace("P", "")
                .pnlBottom.Tag = 1
                .Tag = "Update"
                .MeIni(dgv.SelectedRows(0).Cells("IVID").Value, 0)
            End With
        End If
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs once for each inserted row, in order, so each row's Mandeh is built from the row above
    ''' it. A row after the first whose SanadID reads as 0 by Val, such as a dashed or empty cell,
    ''' returns right after SelRow. It then changes neither the balance nor the boxes.
    ''' </summary>
    Private Sub dgvPHistory_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)

        If e.RowIndex > 0 AndAlso Val(dgv.Rows(e.RowIndex).Cells("SanadID").Value.ToString) = 0 Then
            Exit Sub
        ElseIf e.RowIndex > 0 Then
            ' Running balance: previous Mandeh plus Bed minus Bes. For example, 1,000 + 500 − 200
            ' gives 1,300. Commas are stripped because cell text may be formatted.
            dgv.Rows(e.RowIndex).Cells("Mandeh").Value = Val(dgv.Rows(e.RowIndex - 1).Cells("Mandeh").Value.ToString.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", "")) - Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
        Else
            ' The opening row starts from the value already in its own Mandeh cell.
            dgv.Rows(e.RowIndex).Cells("Mandeh").Value = Val(dgv.Rows(e.RowIndex).Cells("Mandeh").Value.ToString.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", "")) - Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
        End If

        dgv.Rows(e.RowIndex).Cells("MandehP").Value = Math.Abs(Val(dgv.Rows(e.RowIndex).Cells("Mandeh").Value.ToString.Replace(",", "")))

        txtSum.Text = dgv.Rows(e.RowIndex).Cells("MandehP").Value.ToString.Replace(",", "")
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))

        ' A positive balance picks one State text and label. Zero or a negative balance picks the
        ' other.
        If Val(dgv.Rows(e.RowIndex).Cells("Mandeh").Value.ToString.Replace(",", "")) > 0 Then
            dgv.Rows(e.RowIndex).Cells("State").Value = "بد"
            lblSum.Text = "کل بدهی شما:"
        Else
            dgv.Rows(e.RowIndex).Cells("State").Value = "بس"
            lblSum.Text = "کل طلب شما:"
        End If
    End Sub

    ''' <summary>
    ''' Grid numbering is redone after the user sorts.
    ''' </summary>
    Private Sub dgvPHistory_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Radif(sender, False)
    End Sub

    ''' <summary>
    ''' The report is loaded when focus enters btnOK (btnOK_Click is empty), so Enter from the last
    ''' field is enough to run it.
    ''' </summary>
    Private Sub btnOK_Enter(sender As Object, e As EventArgs) Handles btnOK.Enter
        If cboPName.SelectedValue Is Nothing Then
            cboPName.Focus()
            Exit Sub
        End If

        Me.Text = cboPName.Text
        ' Find needs the primary key on Code set in FillcboPName; the person's ID is kept in
        ' Me.Tag for the queries and for printing.
        Me.Tag = ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID")

        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        ' Opening balance: the sum of this person's Credit amounts on documents dated before the
        ' start date.
        cmd = New SqlCommand("select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<@FDate and Credit.PID=@PID", cnnAccounting)
        cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
        cmd.Parameters.AddWithValue("@PID", Me.Tag)

        ' Takes rows in the date range, both ends included, from documents that have a Credit row
        ' for this person. Rows with DID -9 are left out, and so are credit rows for this same
        ' person. The dates are placed in the text with single quotes doubled. Rows come in order
        ' of date, document and amount.
        SQL = String.Format("select * from vewSHistory where (DID <> -9)AND (IsNull(CrID,0)<1 OR (IsNull(CrID,0)>0 AND PID<>{0}))AND (IDate>='{1}' AND IDate<='{2}')AND SanadID IN (select SanadID from Credit where PID={0})", Me.Tag, mskFDate.SelectedDate.ToString.Replace("'", "''"), mskTDate.SelectedDate.ToString.Replace("'", "''"))
        SQL &= " ORDER BY IDate, SanadID, Amount"

        ' The button that removes due dates is offered only in the summary view.
        btnRDate.Visible = Not chkDetails.Checked

        ' In the code-0 mode, the padded character at index 6 of strV sets how many Prop columns
        ' are shown. For example, "3" shows Prop1 to Prop3.
        If PersonCode = Nothing Then
            If strV <> "" AndAlso Not strV.EndsWith("Demo") Then
                If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then dgv.Columns("Prop1").Visible = True
                If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then dgv.Columns("Prop2").Visible = True
                If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then dgv.Columns("Prop3").Visible = True
                If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then dgv.Columns("Prop4").Visible = True
                If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then dgv.Columns("Prop5").Visible = True
                If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then dgv.Columns("Prop6").Visible = True
            End If
            dgv.Columns("GName").Visible = True

            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then dgv.Columns("Prop1").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then dgv.Columns("Prop2").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then dgv.Columns("Prop3").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then dgv.Columns("Prop4").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then dgv.Columns("Prop5").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then dgv.Columns("Prop6").Visible = True

            dgv.Columns("Tedad").Visible = True
            dgv.Columns("Fi").Visible = True
        Else
            dgv.Columns("GName").Visible = False
            dgv.Columns("Prop1").Visible = False
            dgv.Columns("Prop2").Visible = False
            dgv.Columns("Prop3").Visible = False
            dgv.Columns("Prop4").Visible = False
            dgv.Columns("Prop5").Visible = False
            dgv.Columns("Prop6").Visible = False
            dgv.Columns("Tedad").Visible = False
            dgv.Columns("Fi").Visible = False

            ' The details choice is saved only in the single-person mode, the one that shows the
            ' check box.
            SetRegistryValue(Name, chkDetails.Name, chkDetails.Checked, Microsoft.Win32.RegistryValueKind.String)
        End If

        ' The grid's Tag keeps the date-range text that printing passes to the report as its
        ' filter.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid: an opening row, the history rows, then a separator and a totals row. Sum
    ''' and SumP hold the two amount values for the row being built, one of them always 0.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim State, StrDate As Object, PSum, Sum, SumP As Double, Flag As Boolean = True

        State = String.Empty : StrDate = String.Empty : SumP = 0 : Sum = 0 : PSum = 0

        ' When the person has no earlier Credit rows the sum is DBNull, its text is empty and Val
        ' gives 0.
        SumP = Math.Round(Val(cmd.ExecuteScalar.ToString))

        If SumP < 0 Then State = "طلب شما از قبل " Else State = "بدهی شما از قبل "

        PSum = SumP

        ' A positive opening sum goes into Sum and SumP is cleared. Zero or a negative sum leaves
        ' Sum at 0, and the row gets the size of SumP. For example, 1,500 gives Sum 1,500 and SumP
        ' 0, and −700 gives Sum 0 and 700.
        If SumP > 0 Then
            Sum = Math.Abs(SumP)
            SumP = 0
        End If

        txtBed.Clear()
        txtBes.Clear()

        dgv.Rows.Clear()

        ' The opening row is always row 0 and is colored light blue, which the alternating colors
        ' below start from.
        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, PSum, "", "", State, "", "", "", "", "", "", "", "", "", "", Sum, Math.Abs(SumP), "", 0, "")

        dgv.Rows(0).DefaultCellStyle.BackColor = Color.LightBlue

        ' A failed history load leaves only the opening row.
        If Not LoadData(SQL, "PHistory", ds, cnnAccounting, True) Then Exit Sub

        MouseWait()

        For Each drS As DataRow In ds.Tables("PHistory").Rows
            State = String.Empty : StrDate = String.Empty
            ' Negative amounts go into Sum, and zero or positive amounts into SumP, both rounded.
            ' For example, −2,400.6 gives Sum 2,401.
            If drS("Amount") < 0 Then
                Sum = Math.Round(Math.Abs(drS("Amount")))
                SumP = 0
            Else
                SumP = Math.Round(drS("Amount"))
                Sum = 0
            End If

            ' The loop stops at the first Babat row whose DID matches. A positive DID stops it at
            ' the first row that doesn't match, with the fixed label. For zero or a negative DID
            ' with no match, StrDate stays empty.
            For Each drB As DataRow In dsAccounting.Tables("Babat").Rows
                If drS("DID") = drB("DID") Then
                    StrDate = drB("Babat")
                    Exit For
                ElseIf drS("DID") > 0 Then
                    StrDate = "هزینه/درآمد"
                    Exit For
                End If
            Next

            ' The reference checks run in this order and each one replaces State, so the last one
            ' that applies wins. DID -100 is checked last and overrides all the others.
            If Not IsDBNull(drS("CHID")) AndAlso drS("CHID") > 0 Then
                If drS("Amount") < 0 Then
                    State = "پرداخت نقدی "
                Else
                    State = "دریافت نقدی "
                End If
            End If

            If Not IsDBNull(drS("BHID")) AndAlso drS("BHID") > 0 Then
                If drS("Amount") < 0 Then
                    If drS("State") = 0 Then
                        State = "پرداخت چک شماره " & drS("SerialNo") & " بانک " & drS("BName") & " سررسید " & drS("RDate")
                    Else
                        State = "پرداخت سند بانکی شماره " & drS("SerialNo") & " بانک " & drS("BName")
                    End If
                ElseIf drS("PayOriginalChequeID") > 0 Then
                    State = "مرجوع چک پرداختی شماره " & drS("SerialNo") & " بانک " & drS("BName")
                Else
                    State = "فیش واریز به حساب شماره " & drS("SerialNo") & " بانک " & drS("BName")
                End If
            End If

            If Not IsDBNull(drS("RRCID")) AndAlso drS("RRCID") > 0 Then
                If IsDBNull(drS("RecOriginalChequeID")) OrElse drS("RecOriginalChequeID") < 1 Then
                    State = "دریافت چک شماره " & drS("RCSerialNo") & " بانک " & drS("RCBName") & " سررسید " & drS("RCRDate")
                Else
                    State = "مرجوع چک خرجی شماره " & drS("RCSerialNo") & " بانک " & drS("RCBName") & " سررسید " & drS("RCRDate")
                End If
            End If

            ' Reads the cheque's serial number, bank and due date with a reader, which is closed
            ' before the next record.
            If Not IsDBNull(drS("ORCID")) AndAlso drS("ORCID") > 0 Then
                Dim TCmd = New SqlCommand("select SerialNo,BName,RDate from RCheque where ID=@ID", cnnAccounting)
                TCmd.Parameters.AddWithValue("@ID", drS("RCID"))
                Dim dr = TCmd.ExecuteReader

                dr.Read()
                State = "خرج چک شماره " & dr("SerialNo") & " بانک " & dr("BName") & " سررسید " & dr("RDate")

                dr.Close()
                TCmd.Dispose()
            End If

            If Not IsDBNull(drS("CrID")) AndAlso drS("CrID") > 0 Then
                Using PCmd As New SqlCommand
                    PCmd.CommandText = "select PName from Persons where ID=@ID"
                    PCmd.Parameters.AddWithValue("@ID", drS("PID"))
                    PCmd.Connection = cnnAccounting
                    ' The other person's name is written into the history row itself, so the State
                    ' text below can use it.
                    drS("PName") = PCmd.ExecuteScalar().ToString
                End Using

                If drS("Amount") > 0 Then
                    State = "پرداخت اعتباری به " & drS("PName")
                Else
                    State = "دریافت اعتباری از " & drS("PName")
                End If
            End If

            If Not IsDBNull(drS("DcID")) AndAlso drS("DcID") > 0 Then State = "تخفیف  "

            ' With code 0 an invoice row shows only its label and invoice code. Otherwise it lists
            ' quantity, unit, goods name and the non-empty Prop values joined by "_", then the
            ' invoice code and the unit price.
            If Not IsDBNull(drS("IVID")) AndAlso drS("IVID") > 0 Then
                Dim TCmd

                If PersonCode = Nothing Then
                    State = StrDate & " فاکتور " & drS("Code")
                Else
                    State = StrDate & " " & Format(Math.Abs(drS("Tedad")), "###,0.####") & " " & drS("RUnit") & " " & drS("GName") & " "

                    If drS("Prop1").ToString <> "" Then State += drS("Prop1").ToString & "_"
                    If drS("Prop2").ToString <> "" Then State += drS("Prop2").ToString & "_"
                    If drS("Prop3").ToString <> "" Then State += drS("Prop3").ToString & "_"
                    If drS("Prop4").ToString <> "" Then State += drS("Prop4").ToString & "_"
                    If drS("Prop5").ToString <> "" Then State += drS("Prop5").ToString & "_"
                    If drS("Prop6").ToString <> "" Then State += drS("Prop6").ToString
                    ' Removes a trailing "_" and then a trailing space left by empty Prop values.
                    If State.EndsWith("_") Then State = State.Substring(0, State.Length - 1)
                    If State.EndsWith(" ") Then State = State.Substring(0, State.Length - 1)

                    ' Unit price is the rounded size of Amount divided by Tedad. For example,
                    ' −120,000 over 3 shows 40,000.
                    State += " فاکتور " & drS("Code") & " قیمت واحد " & Format(Math.Round(Math.Abs(drS("Amount") / drS("Tedad"))), "###,0.####")
                End If

                ' In summary mode one line stands for the whole invoice. It adds the due dates of
                ' the document's active Credit rows in brackets. The amount is replaced by the sum
                ' of all invoice rows for the same SanadID, and Sum and SumP are worked out again
                ' from that total.
                If Not chkDetails.Checked Then
                    State = StrDate & " فاکتور " & drS("Code")

                    If Not LoadData("select RDate from Credit where Active=1 and SanadID=" & drS("SanadID").ToString, "Credit", ds, cnnAccounting, True) Then Exit Sub

                    If ds.Tables("Credit").Rows.Count > 0 Then
                        State += " [سررسيد "
                        For Each dr As DataRow In ds.Tables("Credit").Rows
                            State += dr("RDate") + " "
                        Next
                        State += "]"
                    End If

                    TCmd = New SqlCommand("select sum(Amount) from vewSHistory where IVID is not null and SanadID=@SanadID", cnnAccounting)
                    TCmd.Parameters.AddWithValue("@SanadID", drS("SanadID"))
                    drS("Amount") = TCmd.ExecuteScalar()
                    TCmd.Dispose()

                    If drS("Amount") < 0 Then
                        Sum = Math.Round(Math.Abs(drS("Amount")))
                        SumP = 0
                    Else
                        SumP = Math.Round(drS("Amount"))
                        Sum = 0
                    End If
                End If
            End If

            If Not IsDBNull(drS("HID")) AndAlso drS("HID") > 0 Then State = "هزینه/درآمد - " & drS("HName")
            If Not IsDBNull(drS("MID")) AndAlso drS("MID") > 0 Then
                If drS("Amount") > 0 Then
                    State = "كاهش سرمایه"
                Else
                    State = "افزايش سرمایه"
                End If
            End If
            If Not IsDBNull(drS("FrID")) AndAlso drS("FrID") > 0 Then State = "اموال - " & drS("FrName")
            If drS("DID") = -100 Then State = "سند افتتاحیه "

            ' Flag controls whether this record gets a grid row. It turns on again when the record
            ' has no IVID or its SanadID differs from the last grid row's. Only grids with more
            ' than the opening row are compared.
            If (dgv.RowCount > 1 AndAlso dgv.Rows(dgv.RowCount - 1).Cells("SanadID").Value <> drS("SanadID")) OrElse IsDBNull(drS("IVID")) Then Flag = True

            If Flag Then
                If drS("Tedad") Is DBNull.Value Then
                    ' Opening-document rows (DID -100) with a zero amount are not shown.
                    If Not (drS("DID") = -100 AndAlso Val(drS("Amount").ToString) = 0) Then
                        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Math.Round(drS("Amount")), drS("SanadID").ToString, drS("IDate"), State, drS("GName").ToString, drS("Prop1").ToString, drS("Prop2").ToString, drS("Prop3").ToString, drS("Prop4").ToString, drS("Prop5").ToString, drS("Prop6").ToString, "", "", StrDate, Sum, SumP, "", 0, 0, drS("Description").ToString, drS("DID"), Val(drS("IVID").ToString))
                    End If
                Else
                    Dim txt As Object = String.Empty

                    If chkDetails.Checked Then
                        txt = drS("IVHDescription").ToString
                    Else
                        txt = drS("Description").ToString
                    End If

                    If Not (drS("DID") = -100 AndAlso Val(drS("Amount").ToString) = 0) Then
                        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Math.Round(drS("Amount")), drS("SanadID").ToString, drS("IDate"), State, drS("GName").ToString, drS("Prop1").ToString, drS("Prop2").ToString, drS("Prop3").ToString, drS("Prop4").ToString, drS("Prop5").ToString, drS("Prop6").ToString, Math.Abs(Val(drS("Tedad").ToString)) & " " & drS("RUnit").ToString, Format(Math.Round(Math.Abs(drS("Amount") / Val(drS("Tedad").ToString))), "###,0.####"), StrDate, Sum, SumP, "", 0, 0, txt, drS("DID"), Val(drS("IVID").ToString))
                    End If
                End If
            End If

            ' In summary mode, the first invoice row of a document turns Flag off. Later invoice
            ' rows of that document are then skipped. For example, if document 12 has three
            ' invoice lines, one grid row is shown, carrying their total.
            If chkDetails.Checked = False AndAlso Not IsDBNull(drS("IVID")) Then Flag = False

            ' Colors alternate between light blue and none each time the SanadID changes. Rows of
            ' the same document keep one color, so the first document after the light blue opening
            ' row gets none.
            If dgv.RowCount > 1 Then
                If dgv.Rows(dgv.RowCount - 1).Cells("SanadID").Value <> dgv.Rows(dgv.RowCount - 2).Cells("SanadID").Value Then
                    If dgv.Rows(dgv.RowCount - 2).DefaultCellStyle.BackColor = Color.LightBlue Then
                        dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = Color.Empty
                    Else
                        dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = Color.LightBlue
                    End If
                Else
                    dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = dgv.Rows(dgv.RowCount - 2).DefaultCellStyle.BackColor
                End If
            End If
        Next

        ' The separator and totals rows have a SanadID that reads as 0, so dgvPHistory_RowsAdded
        ' doesn't count them in the running figures.
        dgv.Rows.Insert(dgv.RowCount, "----", "----", "----", "----", "----------", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----", "----")
        ' The totals row copies State and MandehP from the last history row, just above the
        ' separator. Its Bed and Bes values still include the opening row, because that is taken
        ' out only on the next lines.
        dgv.Rows.Insert(dgv.RowCount, "", 0.0, "", "", "گردش دوره", "", "", "", "", "", "", "", "", "", "", Val(txtBed.Text.Replace(",", "")), Val(txtBes.Text.Replace(",", "")), dgv.Rows(dgv.RowCount - 2).Cells("State").Value, dgv.Rows(dgv.RowCount - 2).Cells("MandehP").Value, "")

        MouseUnWait()

        ' Removes the opening row's amounts so the boxes show the period's figures only.
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) - Val(dgv.Rows(0).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) - Val(dgv.Rows(0).Cells("Bes").Value.ToString.Replace(",", ""))

        ' Hides the filter box once the grid has been rebuilt.
        btnCancel.PerformClick()
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Prints the visible rows, or only the visible selected ones, depending on which menu item was
    ''' clicked.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuSelectedRows.Click, mnuAllRows.Click
        ' This local cmd hides the field of the same name, so the opening-sum command isn't
        ' changed; it reads the caption that goes before the person's name in the report.
        Dim cmd As New SqlCommand("select Caption from Persons where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", Me.Tag)

        ' Each entry gives a column of the print table as name|type, in the same order as the
        ' values passed by AddRowsToTable.
        PrintTable(ds, "pht", {"SanadID|Int64", "IDate|String", "Comment|String", "GName|String", "Prop1|String", "Prop2|String", "Prop3|String", "Prop4|String", "Prop5|String", "Prop6|String", "Tedad|String", "Fi|String", "Bed|String", "Bes|String", "State|String", "MandehP|String", "Description|String"})

        If sender Is mnuAllRows Then
            For Each rw As DataGridViewRow In dgv.Rows
                If rw.Visible Then AddRowsToTable(ds.Tables("pht"), rw)
            Next
        Else
            For Each rw As DataGridViewRow In dgv.Rows
                If rw.Visible AndAlso rw.Selected Then AddRowsToTable(ds.Tables("pht"), rw)
            Next
        End If

        Dim scsb = New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim AppPath As String = Path.GetDirectoryName(scsb.AttachDBFilename)

        ' The report folder is found from the database file's folder with its last five characters
        ' cut off. For example, "C:\App\Data" becomes "C:\App", and the reports are in
        ' "C:\App\Reports".
        AppPath = AppPath.Substring(0, AppPath.Length - 5)

        ' The two modes use different report definitions, "pdt" and "pht", with the same parameter
        ' string.
        If PersonCode = Nothing Then
            frmCReporting.Reporting(AppPath & "\Reports", "pdt", ds.Tables("pht"), "IDate=" + frmMain.lblNow.Text + "&PName=" + cmd.ExecuteScalar().ToString + " " + Me.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text + "&Title=" + lblSum.Text)
        Else
            frmCReporting.Reporting(AppPath & "\Reports", "pht", ds.Tables("pht"), "IDate=" + frmMain.lblNow.Text + "&PName=" + cmd.ExecuteScalar().ToString + " " + Me.Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text + "&Title=" + lblSum.Text)
        End If

        ' ثبت در جدول وقایع
        InsertToLog("چاپ  " + Me.Text + " " + dgv.Tag, 8)
    End Sub

    ''' <summary>
    ''' Copies one grid row into the print table in column order. The Fi, Bed, Bes and MandehP
    ''' values have their commas stripped and are formatted again with "###,0.####".
    ''' </summary>
    Private Sub AddRowsToTable(ByRef dt As DataTable, ByRef dgvr As DataGridViewRow)
        dt.Rows.Add(Val(dgvr.Cells("SanadID").Value.ToString.Replace(",", "")), dgvr.Cells("IDate").Value, dgvr.Cells("Comment").Value, dgvr.Cells("GName").Value.ToString, dgvr.Cells("Prop1").Value.ToString, dgvr.Cells("Prop2").Value.ToString, dgvr.Cells("Prop3").Value.ToString, dgvr.Cells("Prop4").Value.ToString, dgvr.Cells("Prop5").Value.ToString, dgvr.Cells("Prop6").Value.ToString, dgvr.Cells("Tedad").Value.ToString, Format(Val(dgvr.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(dgvr.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(dgvr.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), dgvr.Cells("State").Value, Format(Val(dgvr.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"), dgvr.Cells("Description").Value)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    ''' <summary>
    ''' While the filter box is shown, the bottom panel and the toolbar are disabled, and Escape
    ''' cancels the box instead of closing the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub chkDetails_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkDetails.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnEqInset_Click(sender As Object, e As EventArgs) Handles btnEqInset.Click
        frmEqInsert.Tag = "Insert"

        ' Opens frmEqInsert in Insert mode with code 0 when no grid row is selected, and with the
        ' current person's code otherwise.
        If dgv.SelectedRows.Count < 1 Then
            frmEqInsert.MeIni(0)
        Else
            frmEqInsert.MeIni(cboPName.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Makes all Credit rows of the selected document inactive, inside a transaction that is rolled
    ''' back on a database error. Rows without an invoice are ignored.
    ''' </summary>
    Private Sub btnRDate_Click(sender As Object, e As EventArgs) Handles btnRDate.Click
        If dgv.SelectedRows(0).Cells("IVID").Value < 1 Then Exit Sub

        Dim Tcmd As SqlCommand = Nothing

        Try
            Tcmd = New SqlCommand("Update Credit set Active=0 where SanadID=@SanadID", cnnAccounting, cnnAccounting.BeginTransaction)
            Tcmd.Parameters.AddWithValue("@SanadID", dgv.SelectedRows(0).Cells("SanadID").Value.ToString)
            Tcmd.ExecuteNonQuery()

            Tcmd.Transaction.Commit()

            MsgBox("سررسيد حذف گرديد", MsgBoxStyle.Information, "حسابداری فارس")
        Catch ex As SqlException
            If Tcmd IsNot Nothing AndAlso Tcmd.Transaction IsNot Nothing Then Tcmd.Transaction.Rollback()
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات ثبت نشد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
        Finally
            If Tcmd IsNot Nothing Then
                If Tcmd.Transaction IsNot Nothing Then Tcmd.Transaction.Dispose()
                Tcmd.Dispose()
            End If
        End Try
    End Sub

#Region "cboPerson AutoComplete"
    ''' <summary>
    ''' Filters the person list down to names that contain the typed text. When nothing matches, the
    ''' full list is kept or put back, and empty text also puts it back.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        ' ValueMember is empty until a data source has been bound, so the handler does nothing
        ' before that.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub

        Dim FText As String = cboPName.Text

        If Not String.IsNullOrWhiteSpace(FText) Then
            Dim DV As New DataView(ds.Tables("PName"))
            DV.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(FText))

            If DV.Count > 0 Then
                RefreshDataSource(cboPName, DV, "PName", "Code", True)
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If

        ' Rebinding the list changes the text, so the typed text and a caret at its end are put
        ' back.
        cboPName.Text = FText
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub
#End Region

    ''' <summary>
    ''' Loads the persons ordered by name, keyed on Code for Rows.Find, and binds them to cboPName
    ''' with PName shown and Code as the value. It returns False if the load fails.
    ''' </summary>
    Private Function FillcboPName(ByVal p1 As Object) As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False

        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}

        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)

        ' The list's values are Int64 codes; Mono finds a value only of the same type.
        If PersonCode <> Nothing Then cboPName.SelectedValue = CLng(PersonCode)

        FillcboPName = True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
    End Sub

    Private Sub txtBed_TextChanged(sender As Object, e As EventArgs) Handles txtBed.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub txtBes_TextChanged(sender As Object, e As EventArgs) Handles txtBes.TextChanged
        FormatCur(sender, False, False)
    End Sub
End Class
