' Loads, edits and saves the opening document: the Sanad row whose DID is -100, with its opening
' balances for goods, persons, banks, cash boxes, paid and received cheques, assets and capital.
' MeIni finds that document, fills one grid per tab from the database and then shows the form
' modally. btnOK_Click rewrites every non-cheque row of the document from the grids. FormClosing
' either deletes a just-created document or writes each cheque row according to its state cell.
' All of these work through the shared Cmd, ds and cnnAccounting, and the form's Tag ("Insert" or
' "Update") decides which closing path runs; Option Compare Text makes those Tag and state
' comparisons case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports PersianDate.Standard
Imports ZalleNix.Utility
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports Telerik.WinControls.UI
Partial Public Class frmFirstD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for the whole life of the form. It logs the view, restores the layouts, looks up the
    ''' opening document, builds and fills the grids, and only then shows the dialog. If any
    ''' LoadData call fails, the method returns before ShowDialog, so the form is never shown.
    ''' </summary>
    Friend Sub MeIni()
        InsertToLog("مشاهده ی سند افتتاحیه", 1)
        ' When CYear is False, the cheque panels are disabled. Each panel's name is built from its
        ' page name, so tbpPCheque becomes "pnl" & "PCheque", which is pnlPCheque.
        If CYear = False Then
            For Each page As TabPage In tbc.TabPages
                If page Is tbpPCheque OrElse page Is tbpRCheque Then
                    page.Controls("pnl" & page.Name.Substring(3)).Enabled = False
                End If
            Next
        End If

        FormSettings(Me, False, 0)
        GridSettings(dgvPersons, False)
        GridSettings(dgvBank, False)
        GridSettings(dgvCash, False)
        GridSettings(dgvPCheque, False)
        GridSettings(dgvRCheque, False)
        GridSettings(dgvFurniture, False)
        GridSettings(dgvMoney, False)

        ' If no Sanad row has DID -100, ExecuteScalar yields nothing and Val turns that into 0. A
        ' zero in txtSanadID therefore means the opening document does not exist yet, and
        ' btnOK_Click and FormClosing both test for that.
        Cmd = New SqlCommand("select ID from Sanad where DID=-100", cnnAccounting)
        txtSanadID.Text = Val(Cmd.ExecuteScalar)

        ' The Tag is set to "Update" only when a document was found; otherwise it keeps the value
        ' it already had. FormClosing picks its path from this Tag.
        If Val(txtSanadID.Text) > 0 Then
            Me.Tag = "Update"
        End If

        If Not LoadData("select SName,ID from Storage order by ID", "Storage", ds, cnnAccounting, True) Then
            Exit Sub
        End If
        ' Each storage adds a pair of columns after the six fixed ones: first a price column
        ' tagged "Fi", then a quantity column tagged with the storage ID. With storages A (ID 1)
        ' and B (ID 2), columns 6 to 9 are AFi, A, BFi, B. Price columns therefore sit at even
        ' indices and quantity columns at odd ones, and both btnOK_Click and dgvGood_CellBeginEdit
        ' rely on that layout.
        For Each r As DataRow In ds.Tables("Storage").Rows

            dgvGood.Columns.Add(r("SName") + "Fi", "في خريد")
            dgvGood.Columns(dgvGood.ColumnCount - 1).Tag = "Fi"
            dgvGood.Columns(dgvGood.ColumnCount - 1).DefaultCellStyle.Format = "###,0.####"
            dgvGood.Columns.Add(r("SName"), r("SName"))
            dgvGood.Columns(dgvGood.ColumnCount - 1).Tag = r("ID")
            dgvGood.Columns(dgvGood.ColumnCount - 1).DefaultCellStyle.Format = "###,0.####"

        Next

        ' Unlike the other grids, dgvGood has its settings applied only after the storage columns
        ' have been added, so those columns exist when GridSettings runs.
        GridSettings(dgvGood, False)
        ' Read-only columns get a LemonChiffon background so that cells the user cannot edit stand
        ' out. The same loop is repeated for each grid below.
        For Each col As DataGridViewColumn In dgvGood.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        If Not LoadData("select * from Good where SID>0", "Good", ds, cnnAccounting, True) Then Exit Sub
        ' blnFirst stays True across the insert loop and the total query, and is cleared
        ' afterwards. The same bracket wraps the persons and both cheque grids, but not the bank,
        ' cash, furniture or money grids.
        blnFirst = True
        For Each r As DataRow In ds.Tables("Good").Rows
            ' These six values fill the six fixed columns that come before the storage columns.
            ' Rows go in with Insert at the end rather than Add: Mono raises RowsAdded before Add has set
            ' the values, and the RowsAdded handlers read them.
            dgvGood.Rows.Insert(dgvGood.RowCount, dgvGood.RowCount + 1, r("ID"), r("Code"), r("SpecialCode"), r("GName"), r("PtID"))

        Next
        ' Over an empty view, sum returns DBNull. Its ToString is empty, so Val gives 0 instead of
        ' failing.
        Cmd = New SqlCommand("select sum(Amount) from vewFirstG", cnnAccounting)
        txtGood.Text = Val(Cmd.ExecuteScalar.ToString)
        blnFirst = False


        For Each col As DataGridViewColumn In dgvPersons.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        If Not LoadData("select * from vewPersons", "Persons", ds, cnnAccounting, True) Then Exit Sub
        blnFirst = True
        For Each r As DataRow In ds.Tables("Persons").Rows
            dgvPersons.Rows.Insert(dgvPersons.RowCount, dgvPersons.RowCount + 1, r("ID"), r("PName"))
        Next
        ' Debit and credit totals are split by sign. Positive amounts are summed into txtPBed and
        ' negative ones into txtPBes, where the credit total keeps its minus sign.
        Cmd = New SqlCommand("select sum(Amount) from vewFirstP where Amount>0", cnnAccounting)
        txtPBed.Text = Val(Cmd.ExecuteScalar.ToString)
        Cmd = New SqlCommand("select sum(Amount) from vewFirstP where Amount<0", cnnAccounting)
        txtPBes.Text = Val(Cmd.ExecuteScalar.ToString)

        blnFirst = False

        For Each col As DataGridViewColumn In dgvBank.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        If Not LoadData("select ID,BName from Bank", "Bank", ds, cnnAccounting, True) Then Exit Sub
        For Each r As DataRow In ds.Tables("Bank").Rows
            dgvBank.Rows.Insert(dgvBank.RowCount, dgvBank.RowCount + 1, r("ID"), r("BName"))
        Next

        For Each col As DataGridViewColumn In dgvCash.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        If Not LoadData("select ID,CName from Cash", "Cash", ds, cnnAccounting, True) Then Exit Sub
        For Each r As DataRow In ds.Tables("Cash").Rows
            dgvCash.Rows.Insert(dgvCash.RowCount, dgvCash.RowCount + 1, r("ID"), r("CName"))
        Next

        For Each col As DataGridViewColumn In dgvPCheque.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        ' Only paid cheques stored with a negative amount on a DID -100 document are loaded. The
        ' left join keeps cheques that have no matching vewPCheque2 row.
        If Not LoadData("SELECT vewPCheque1.*,vewPCheque2.* FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = vewPCheque2.BHID where vewPCheque1.Amount<0 AND DID=-100", "PCheque", ds, cnnAccounting, True) Then Exit Sub
        blnFirst = True
        For Each r As DataRow In ds.Tables("PCheque").Rows
            ' The amount is negated, so a stored -1500000 is shown as 1500000. FormClosing negates
            ' it back when it saves. The name cell joins BHPName and PName.
            dgvPCheque.Rows.Insert(dgvPCheque.RowCount, dgvPCheque.RowCount + 1, r("SerialNo"), r("Amount") * (-1), r("IDate"), r("RDate"), r("BHPName") & r("PName"), r("PID"), r("BName"), r("BID"), r("Comment"), r("Description"), r("ID"))
        Next
        ' This total uses the same join and filter as the grid query, but the amount is not
        ' negated the way it is at insert time.
        Cmd = New SqlCommand("SELECT sum(Amount) FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = vewPCheque2.BHID where vewPCheque1.Amount<0 AND DID=-100", cnnAccounting)
        txtPCheque.Text = Val(Cmd.ExecuteScalar.ToString)
        blnFirst = False

        For Each col As DataGridViewColumn In dgvRCheque.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        ' Received cheques have no sign filter, and their amounts are shown exactly as stored.
        If Not LoadData("SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where DID=-100", "RCheque", ds, cnnAccounting, True) Then Exit Sub
        blnFirst = True
        For Each r As DataRow In ds.Tables("RCheque").Rows
            dgvRCheque.Rows.Insert(dgvRCheque.RowCount, dgvRCheque.RowCount + 1, r("SerialNo"), r("Amount"), r("IDate"), r("RDate"), r("BName"), r("RCPName") & r("PName"), r("PID"), r("AccountNo"), r("AccountOwner"), r("Description"), r("ID"))
        Next
        Cmd = New SqlCommand("SELECT sum(Amount) FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where DID=-100", cnnAccounting)
        txtRCheque.Text = Val(Cmd.ExecuteScalar.ToString)
        blnFirst = False


        For Each col As DataGridViewColumn In dgvFurniture.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        If Not LoadData("select ID,FrName,Description from FrType", "FrType", ds, cnnAccounting, True) Then Exit Sub
        For Each r As DataRow In ds.Tables("FrType").Rows
            dgvFurniture.Rows.Insert(dgvFurniture.RowCount, dgvFurniture.RowCount + 1, r("ID"), r("FrName"), r("Description"))
        Next

        For Each col As DataGridViewColumn In dgvMoney.Columns
            If col.ReadOnly Then
                col.DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
        Next
        ' The capital grid is filled from the same vewPersons query as dgvPersons, giving one
        ' capital row per person, but it goes into its own "Money" table in ds.
        If Not LoadData("select * from vewPersons", "Money", ds, cnnAccounting, True) Then Exit Sub
        For Each r As DataRow In ds.Tables("Money").Rows
            dgvMoney.Rows.Insert(dgvMoney.RowCount, dgvMoney.RowCount + 1, r("ID"), r("PName"))
        Next

        ' Every grid placed directly on a tab page is given the form's font at 10 points.
        For Each page As TabPage In tbc.TabPages
            For Each c As Object In page.Controls
                If TypeOf c Is DataGridView Then
                    c.Font = New Font(Font.Name, 10, FontStyle.Regular)
                End If
            Next
        Next

        ' Using disposes the form as soon as ShowDialog returns, so FormClosing and FormClosed run
        ' while the controls still exist.
        Using Me
            Me.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Mirrors MeIni by calling GridSettings for each grid and then FormSettings, this time with
    ''' True instead of False.
    ''' </summary>
    Private Sub frmFirstD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GridSettings(dgvGood, True)
        GridSettings(dgvPersons, True)
        GridSettings(dgvBank, True)
        GridSettings(dgvCash, True)
        GridSettings(dgvPCheque, True)
        GridSettings(dgvRCheque, True)
        GridSettings(dgvFurniture, True)
        GridSettings(dgvMoney, True)

        FormSettings(Me, True, 0)


    End Sub


    ''' <summary>
    ''' When CYear is False, nothing is saved and closing is never cancelled. In the current year a
    ''' document created by stpD while the Tag is still "Insert" is deleted again, and if that
    ''' deletion fails the form stays open. With the Tag at "Update", the cheque grids are written
    ''' row by row.
    ''' </summary>
    Private Sub frmFirstD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CYear = False Then
            Exit Sub
        End If


        If Me.Tag = "Insert" AndAlso Val(txtSanadID.Text) > 0 Then
            If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False) < 1 Then e.Cancel = True
        ElseIf Me.Tag = "Update" Then
            Try

                ' The name passed to stpBHistory is taken from the cell's Tag. That Tag is empty
                ' when a person ID is set and holds the typed name when none is.
                For Each r As DataGridViewRow In dgvPCheque.Rows
                    If Val(r.Cells("PCPID").Value) > 0 Then
                        r.Cells("PCPName").Tag = ""
                    Else
                        r.Cells("PCPName").Tag = r.Cells("PCPName").Value
                    End If

                    ' A new row is saved and receives its ID in PCID, then it is linked to the
                    ' document through SHistory. On success its state becomes "Update", so the
                    ' Update block below also runs on this same pass. A failure only sets e.Cancel
                    ' and the loop goes on with the next rows.
                    If r.Cells("RState").Value = "Insert" Then

                        ' Commas are stripped from the amount and the sign is flipped, so
                        ' "1,500,000" is stored as -1500000.
                        r.Cells("PCID").Value = stpBHistory(Enums.TriAction.Insert, txtSanadID.Text, Val(r.Cells("PCPID").Value), r.Cells("PCPName").Tag, r.Cells("PCSerialNo").Value, Val(r.Cells("PCAmount").Value.ToString().Replace(",", "")) * (-1), r.Cells("PCRDate").Value, TriState.False, 0, 0, r.Cells("PCComment").Value, r.Cells("PCDescription").Value, Val(r.Cells("FKBID").Value), " ", -1, 0, True, -1)
                        If r.Cells("PCID").Value < 1 Then
                            e.Cancel = True
                        ElseIf stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, r.Cells("PCID").Value, 0, 0, 0, 0, 0, 0, True, TriState.False) < 1 Then
                            e.Cancel = True
                        Else
                            r.Cells("RState").Value = "Update"
                        End If

                    End If

                    ' The cheque is deleted by its PCID, and then its SHistory link is removed
                    ' inside a transaction that is begun and committed around that single
                    ' statement.
                    If r.Cells("RState").Value = "Delete" Then
                        If stpBHistory(Enums.TriAction.Delete, 0, -1, " ", " ", 0, " ", Microsoft.VisualBasic.TriState.UseDefault, 0, 0, " ", " ", 0, " ", -1, r.Cells("PCID").Value, False, -1) < 1 Then e.Cancel = True

                        Cmd = New SqlClient.SqlCommand("delete from SHistory where SanadID=@SanadID and BHID=@BHID", cnnAccounting, cnnAccounting.BeginTransaction)
                        Cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                        Cmd.Parameters.AddWithValue("@BHID", r.Cells("PCID").Value.ToString)
                        Cmd.ExecuteNonQuery()
                        Cmd.Transaction.Commit()
                        Cmd.Dispose()

                    End If

                    ' This also catches rows that were inserted a moment earlier, which are
                    ' written a second time with their new PCID.
                    If r.Cells("RState").Value = "Update" Then

                        If stpBHistory(Enums.TriAction.Update, txtSanadID.Text, Val(r.Cells("PCPID").Value), r.Cells("PCPName").Tag, r.Cells("PCSerialNo").Value, Val(r.Cells("PCAmount").Value.ToString().Replace(",", "")) * (-1), r.Cells("PCRDate").Value, TriState.UseDefault, 0, 0, r.Cells("PCComment").Value, r.Cells("PCDescription").Value, Val(r.Cells("FKBID").Value), " ", -1, r.Cells("PCID").Value, True, -1) < 1 Then e.Cancel = True
                    End If

                Next

                ' Received cheques follow the same Insert, Delete and Update steps, using RRState
                ' and RCID. Their amounts are saved with the sign they have in the grid.
                For Each r As DataGridViewRow In dgvRCheque.Rows

                    If Val(r.Cells("RCPID").Value) > 0 Then
                        r.Cells("RCPName").Tag = ""
                    Else
                        r.Cells("RCPName").Tag = r.Cells("RCPName").Value
                    End If
                    ' A successful insert fills RCID and moves the row to "Update", so the Update
                    ' call further down runs for it on the same pass.
                    If r.Cells("RRState").Value = "Insert" Then

                        r.Cells("RCID").Value = stpRCheque(Enums.TriAction.Insert, txtSanadID.Text, Val(r.Cells("RCPID").Value), r.Cells("RCPName").Tag, r.Cells("RCSerialNo").Value, Val(Convert.ToString(r.Cells("RCAmount").Value).Replace(",", "")), r.Cells("RCRDate").Value, r.Cells("RCBName").Value, r.Cells("RCAccountNo").Value, r.Cells("RCAccountOwner").Value, 0, Convert.ToString(r.Cells("RCDescription").Value), -1, -1, 0, True)
                        If r.Cells("RCID").Value < 1 Then
                            e.Cancel = True
                        ElseIf stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, 0, 0, r.Cells("RCID").Value, 0, 0, 0, 0, True, TriState.False) < 1 Then
                            e.Cancel = True
                        Else
                            r.Cells("RRState").Value = "Update"
                        End If

                    End If

                    ' The cheque is removed through stpRCheque, and its SHistory link is removed
                    ' in its own short transaction.
                    If r.Cells("RRState").Value = "Delete" Then
                        If stpRCheque(Enums.TriAction.Delete, 0, -1, " ", " ", 0, " ", " ", " ", " ", -1, " ", -1, -1, r.Cells("RCID").Value, False) < 1 Then e.Cancel = True
                        Cmd = New SqlClient.SqlCommand("delete from SHistory where SanadID=@SanadID and RCID=@RCID", cnnAccounting, cnnAccounting.BeginTransaction)
                        Cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                        Cmd.Parameters.AddWithValue("@RCID", r.Cells("RCID").Value.ToString)
                        Cmd.ExecuteNonQuery()
                        Cmd.Transaction.Commit()
                        Cmd.Dispose()

                    End If

                    If r.Cells("RRState").Value = "Update" Then

                        If stpRCheque(Enums.TriAction.Update, txtSanadID.Text, Val(r.Cells("RCPID").Value), r.Cells("RCPName").Tag, r.Cells("RCSerialNo").Value, Val(Convert.ToString(r.Cells("RCAmount").Value).Replace(",", "")), r.Cells("RCRDate").Value, r.Cells("RCBName").Value, r.Cells("RCAccountNo").Value, r.Cells("RCAccountOwner").Value, -1, Convert.ToString(r.Cells("RCDescription").Value), -1, -1, r.Cells("RCID").Value, True) < 1 Then e.Cancel = True
                    End If

                Next

            Catch ex As SqlException
                ' Only SqlException is caught here. Any transaction open on the shared Cmd is
                ' rolled back, the error is shown with its number as the title, and closing is
                ' cancelled so the user stays on the form.
                If Cmd.Transaction IsNot Nothing Then Cmd.Transaction.Rollback()
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
                Cmd.Dispose()
                e.Cancel = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Saves the opening balances of goods, persons, banks, cash boxes, assets and capital as the
    ''' opening document's rows (Sanad DID -100), in place of those it held, and keeps its cheques
    ''' as they now stand, so FormClosing leaves the document alone.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Outside the current year the form just closes and nothing is written.
        If CYear = False Then
            Close()
            Exit Sub
        End If
        ' A non-zero txtMandeh means the document does not balance. For example "1,000" becomes
        ' 1000, which triggers the prompt, whose default button is No.
        If Val(txtMandeh.Text.Replace(",", "")) <> 0 AndAlso MsgBox("سند تراز نیست" & vbNewLine & vbNewLine & "آيا ادامه مي دهيد؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.No Then Exit Sub
        ' With no document yet, one is created by stpD with DID -100, and its ID goes into
        ' txtSanadID. If that fails, nothing else happens.
        If Val(txtSanadID.Text) < 1 Then
            txtSanadID.Text = stpD(Enums.TriAction.Insert, "1380/01/01", -1, "", "سند افتتاحيه", -100, -1, 0, True)
            If Val(txtSanadID.Text) < 1 Then Exit Sub
        End If
        Dim SanadID As Long = Val(txtSanadID.Text), IDate As String, ID As Long, Desc As String = "سند افتتاحيه"
        ' The document's IDate is read back from the Sanad row so that the Credit and BHistory
        ' rows written below carry the same date.
        Cmd = New SqlCommand("select IDate from Sanad where ID=@ID", cnnAccounting)
        Cmd.Parameters.AddWithValue("@ID", SanadID)
        IDate = Convert.ToString(Cmd.ExecuteScalar)
        ' The cheques (BHistory rows with a serial, RCheque) stay; every other row goes.
        For Each q As String In {"delete from SHistory where SanadID=@SanadID and (CHID>0 or CrID>0 or FrID>0 or MID>0 or IVHID>0 or BHID in (select ID from BHistory where SanadID=@SanadID and isnull(SerialNo,'')=''))",
                                 "delete from CHistory where SanadID=@SanadID", "delete from Credit where SanadID=@SanadID", "delete from Furniture where SanadID=@SanadID",
                                 "delete from Money where SanadID=@SanadID", "delete from BHistory where SanadID=@SanadID and isnull(SerialNo,'')=''",
                                 "delete from IVHistory where IVID in (select ID from InVoice where SanadID=@SanadID)", "delete from InVoice where SanadID=@SanadID"}
            Cmd = New SqlCommand(q, cnnAccounting)
            Cmd.Parameters.AddWithValue("@SanadID", SanadID)
            Cmd.ExecuteNonQuery()
        Next
        ' Goods: one opening invoice, a line per storage quantity at its price.
        Dim IVID As Long = 0
        ' With six fixed columns and two storages, ColumnCount is 10, so i takes the values 6 and
        ' 8. Cell i holds the price, cell i+1 the quantity, and the Tag of column i+1 is the
        ' storage ID. A price whose quantity is 0 is skipped and not saved.
        For Each r As DataGridViewRow In dgvGood.Rows
            For i As Integer = 6 To dgvGood.ColumnCount - 2 Step 2
                Dim Tedad As Double = Val(Convert.ToString(r.Cells(i + 1).Value).Replace(",", ""))
                Dim Fi As Double = Val(Convert.ToString(r.Cells(i).Value).Replace(",", ""))
                If Tedad = 0 Then Continue For
                ' The invoice is created only on the first non-zero quantity, so when no goods
                ' have a quantity, no invoice is made. Any Exit Sub here keeps whatever was
                ' already written, and the dialog stays open because DialogResult is never set.
                If IVID < 1 Then IVID = stpInVoice(Enums.TriAction.Insert, SanadID, 0, "", 0, Desc, "", -100)
                If IVID < 1 Then Exit Sub
                ID = stpIVHistory(Enums.TriAction.Insert, Fi, 0, -1, Tedad, Fi, " ", " ", " ", " ", " ", " ", " ", r.Cells("ID").Value, dgvGood.Columns(i + 1).Tag, Val(Convert.ToString(r.Cells("PtID").Value)), IVID, Fi, False, Fi, 0)
                If ID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, IVHID:=ID) < 1 Then Exit Sub
            Next
        Next
        ' Persons: what a person owes is a positive Credit row, what is owed to them a negative one.
        For Each r As DataGridViewRow In dgvPersons.Rows
            ' The person's amount is column 3 minus column 4. A debit of 500 with a credit of 200
            ' is stored as 300, and the reverse as -300.
            Dim Amount As Double = Val(Convert.ToString(r.Cells(3).Value).Replace(",", "")) - Val(Convert.ToString(r.Cells(4).Value).Replace(",", ""))
            If Amount = 0 Then Continue For
            ID = stpCredit(Enums.TriAction.Insert, SanadID, r.Cells("PID").Value, Amount, IDate, Desc, False, 0, False)
            If ID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, CrID:=ID) < 1 Then Exit Sub
        Next
        ' Banks: a bank row without a serial (vewFirstB).
        For Each r As DataGridViewRow In dgvBank.Rows
            ' Bank amounts keep the sign they were typed with. The call passes an empty serial and
            ' PID 0, and that empty serial is what lets the next save's delete of serial-less
            ' BHistory rows remove them again.
            Dim Amount As Double = Val(Convert.ToString(r.Cells(3).Value).Replace(",", ""))
            If Amount = 0 Then Continue For
            ID = stpBHistory(Enums.TriAction.Insert, SanadID, 0, "", "", Amount, IDate, TriState.False, 0, 0, "", Desc, r.Cells("BID").Value, "", -1, 0, False, -1)
            If ID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, BHID:=ID) < 1 Then Exit Sub
        Next
        For Each r As DataGridViewRow In dgvCash.Rows
            Dim Amount As Double = Val(Convert.ToString(r.Cells(3).Value).Replace(",", ""))
            If Amount = 0 Then Continue For
            ' Cash rows are inserted with direct SQL, and SCOPE_IDENTITY returns the new CHistory
            ' ID so it can be linked through SHistory. Only the result of that link is checked.
            Cmd = New SqlCommand("Insert into CHistory(SanadID,CID,PID,PName,Amount,SerialNo,Description) values(@SanadID,@CID,0,'',@Amount,'',@Description);select SCOPE_IDENTITY()", cnnAccounting)
            Cmd.Parameters.AddWithValue("@SanadID", SanadID)
            Cmd.Parameters.AddWithValue("@CID", r.Cells("CID").Value)
            Cmd.Parameters.AddWithValue("@Amount", Amount)
            Cmd.Parameters.AddWithValue("@Description", Desc)
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, CHID:=Val(Convert.ToString(Cmd.ExecuteScalar))) < 1 Then Exit Sub
        Next
        For Each r As DataGridViewRow In dgvFurniture.Rows
            ' The asset amount is read from column 4, and the asset type comes from FrID.
            Dim Amount As Double = Val(Convert.ToString(r.Cells(4).Value).Replace(",", ""))
            If Amount = 0 Then Continue For
            ID = stpFurniture(cnnAccounting, Enums.TriAction.Insert, SanadID, 0, "", Amount, False, Desc, 0, r.Cells("FrID").Value, 0, 0, False)
            If ID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, FrID:=ID) < 1 Then Exit Sub
        Next
        ' Capital is shown with its sign reversed (see dgvMoney_RowsAdded).
        For Each r As DataGridViewRow In dgvMoney.Rows
            Dim Amount As Double = Val(Convert.ToString(r.Cells(3).Value).Replace(",", ""))
            If Amount = 0 Then Continue For
            ' The capital amount is stored with its sign flipped, so 1,000,000 shown in the grid
            ' is stored as -1000000.
            ID = stpMoney(Enums.TriAction.Insert, SanadID, r.Cells("MPID").Value, Amount * -1, Desc, 0, False)
            If ID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, MID:=ID) < 1 Then Exit Sub
        Next
        ' The cheques are kept as they stand now.
        For Each r As DataGridViewRow In dgvPCheque.Rows
            ' A state of Nothing matches none of the Insert, Delete or Update branches in
            ' FormClosing.
            r.Cells("RState").Value = Nothing
        Next
        For Each r As DataGridViewRow In dgvRCheque.Rows
            r.Cells("RRState").Value = Nothing
        Next
        ' Setting the Tag to "Update" sends FormClosing down the cheque branch instead of deleting
        ' a document that was created in this session while the Tag was still "Insert".
        Me.Tag = "Update"
        InsertToLog("ثبت سند افتتاحیه", 1)
        ' Setting DialogResult closes the modal dialog, which raises FormClosing before ShowDialog
        ' returns in MeIni.
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Before a storage cell is edited, its Tag stores the line value as price times quantity, for
    ''' example "1,200" times 5 gives 6000. An even column is a price paired with the column at +1,
    ''' and an odd column is a quantity paired with the column at -1. Edits in the first six columns
    ''' are ignored.
    ''' </summary>
    Private Sub dgvGood_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvGood.CellBeginEdit
        If e.ColumnIndex < 6 Then
            Exit Sub
        End If
        If e.ColumnIndex Mod 2 = 0 Then

            dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")) * Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value.ToString.Replace(",", ""))
        Else
            dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")) * Val(dgvGood.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value.ToString.Replace(",", ""))

        End If
    End Sub


End Class
