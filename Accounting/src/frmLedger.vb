Option Compare Text
Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' General ledger of one kind of account over a date range: each movement of the account with its
''' document, debit (بدهکار), credit (بستانکار) and running balance, after the balance brought
''' forward from before the range. The rows come from the tables the rest of the program keeps for
''' the account, counted as the balance sheet counts them: cash boxes (CHistory), banks (BHistory
''' by due date), goods in stock by value or quantity (IVHistory of main invoices with a
''' warehouse), received cheques (RCheque, cleared by ORCheque), paid cheques (BHistory below 0,
''' cleared by OBHistory) and expenses/incomes (Hazineh). One window per kind is kept in
''' frmMain.clcLedger under the kind's name; it leaves the collection when it closes.
''' </summary>
Public Class frmLedger
    Public Enum Type
        Cash
        Bank
        GoodR
        GoodT
        RCheque
        PCheque
        Hazineh
    End Enum

    Private LType As Type
    Private ds As New DataSet
    ' The movements of the kind, one query per source table: the columns chosen, the signed amount
    ' (a debit above 0), the date, the sub-account column, and the FROM and base WHERE clauses.
    Private Parts As New List(Of String())
    ' Whether the kind has sub-accounts (cash boxes, banks, goods, expense types) to filter on.
    Private HasAccount As Boolean

    Friend Sub MeIni(ByVal AType As frmLedger.Type)
        LType = AType
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        Dim Persons As String = " LEFT OUTER JOIN Persons ON {0}.PID=Persons.ID"
        Dim Common As String = "{0}.SanadID,Sanad.DID,Persons.PName PPName,{0}.PName,{1} Info,{2} RDate,{3} Tedad,{4}.Description"
        Dim AccSQL As String = String.Empty
        Select Case AType
            Case Type.Cash
                Text = "دفتر کل - صندوق"
                chkAccount.Text = "صندوق"
                AccSQL = "select CName AccName,ID from Cash order by CName"
                Parts.Add({String.Format(Common, "CHistory", "CHistory.SerialNo", "''", "0", "CHistory"), "CHistory.Amount", "Sanad.IDate", "CHistory.CID",
                           "FROM CHistory INNER JOIN Sanad ON CHistory.SanadID=Sanad.ID" & String.Format(Persons, "CHistory") & " WHERE 1=1"})
            Case Type.Bank
                Text = "دفتر کل - بانک"
                chkAccount.Text = "بانک"
                AccSQL = "select BName AccName,ID from Bank order by BName"
                Parts.Add({String.Format(Common, "BHistory", "BHistory.SerialNo", "BHistory.RDate", "0", "BHistory"), "BHistory.Amount", "BHistory.RDate", "BHistory.BID",
                           "FROM BHistory INNER JOIN Sanad ON BHistory.SanadID=Sanad.ID" & String.Format(Persons, "BHistory") & " WHERE 1=1"})
            Case Type.GoodR, Type.GoodT
                If AType = Type.GoodR Then Text = "دفتر کل - کالا (ریالی)" Else Text = "دفتر کل - کالا (تعدادی)"
                chkAccount.Text = "کالا"
                AccSQL = "select GName AccName,ID from Good order by GName"
                Parts.Add({"InVoice.SanadID,Sanad.DID,Persons.PName PPName,InVoice.PName,Good.GName Info,'' RDate,IVHistory.Tedad Tedad,IVHistory.Description",
                           If(AType = Type.GoodR, "IVHistory.Tedad*IVHistory.Fi", "IVHistory.Tedad"), "Sanad.IDate", "IVHistory.GID",
                           "FROM IVHistory INNER JOIN InVoice ON IVHistory.IVID=InVoice.ID INNER JOIN Sanad ON InVoice.SanadID=Sanad.ID INNER JOIN Good ON IVHistory.GID=Good.ID" &
                           String.Format(Persons, "InVoice") & " WHERE InVoice.Main=1 AND IVHistory.SID>0"})
            Case Type.RCheque
                Text = "دفتر کل - اسناد دریافتنی"
                chkAccount.Visible = False : cboAccount.Visible = False
                Parts.Add({String.Format(Common, "RCheque", "RCheque.SerialNo", "RCheque.RDate", "0", "RCheque"), "RCheque.Amount", "Sanad.IDate", "",
                           "FROM RCheque INNER JOIN Sanad ON RCheque.SanadID=Sanad.ID" & String.Format(Persons, "RCheque") & " WHERE 1=1"})
                ' A cheque paid onward, passed or returned leaves the account at the whole amount.
                Parts.Add({String.Format(Common, "ORCheque", "RCheque.SerialNo", "RCheque.RDate", "0", "ORCheque"), "0-RCheque.Amount", "Sanad.IDate", "",
                           "FROM ORCheque INNER JOIN RCheque ON ORCheque.RCID=RCheque.ID INNER JOIN Sanad ON ORCheque.SanadID=Sanad.ID" & String.Format(Persons, "ORCheque") & " WHERE 1=1"})
            Case Type.PCheque
                Text = "دفتر کل - اسناد پرداختنی"
                chkAccount.Text = "بانک"
                AccSQL = "select BName AccName,ID from Bank order by BName"
                ' A paid cheque is a credit when written and a debit when passed (OBHistory).
                Parts.Add({String.Format(Common, "BHistory", "BHistory.SerialNo", "BHistory.RDate", "0", "BHistory"), "BHistory.Amount", "Sanad.IDate", "BHistory.BID",
                           "FROM BHistory INNER JOIN Sanad ON BHistory.SanadID=Sanad.ID" & String.Format(Persons, "BHistory") & " WHERE BHistory.Amount<0 AND BHistory.State<>1"})
                Parts.Add({"OBHistory.SanadID,Sanad.DID,Persons.PName PPName,BHistory.PName,BHistory.SerialNo Info,BHistory.RDate RDate,0 Tedad,OBHistory.Description",
                           "0-BHistory.Amount", "Sanad.IDate", "BHistory.BID",
                           "FROM OBHistory INNER JOIN BHistory ON OBHistory.BHID=BHistory.ID INNER JOIN Sanad ON OBHistory.SanadID=Sanad.ID" & String.Format(Persons, "BHistory") &
                           " WHERE BHistory.Amount<0 AND BHistory.State<>1 AND OBHistory.Amount IS NOT NULL"})
            Case Type.Hazineh
                Text = "دفتر کل - هزینه/درآمد"
                chkAccount.Text = "نوع"
                AccSQL = "select HName AccName,ID from HType order by HName"
                Parts.Add({String.Format(Common, "Hazineh", "HType.HName", "''", "0", "Hazineh"), "Hazineh.Amount", "Sanad.IDate", "Hazineh.HTID",
                           "FROM Hazineh INNER JOIN Sanad ON Hazineh.SanadID=Sanad.ID LEFT OUTER JOIN HType ON Hazineh.HTID=HType.ID" & String.Format(Persons, "Hazineh") & " WHERE 1=1"})
        End Select

        HasAccount = (AccSQL <> String.Empty)
        If HasAccount Then
            If Not LoadData(AccSQL, "Account", ds, cnnAccounting, True) Then
                ' frmMain keeps the window under its kind before MeIni runs; a window never shown
                ' gives its place back.
                If frmMain.clcLedger IsNot Nothing AndAlso frmMain.clcLedger.Contains(LType.ToString) Then frmMain.clcLedger.Remove(LType.ToString)
                Dispose()
                Exit Sub
            End If
            RefreshDataSource(cboAccount, ds.Tables("Account"), "AccName", "ID", False)
        End If

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        If LType = Type.GoodT Then
            dgv.Columns("Bed").HeaderText = "وارده"
            dgv.Columns("Bes").HeaderText = "صادره"
        End If

        Dim FStyle As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FStyle = FontStyle.Bold
        dgv.Font = New Font(Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Font.Size)), FStyle)

        gbxFilter.Visible = True
        Show()
        mskFDate.Focus()
    End Sub

    Private Sub frmLedger_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
        If frmMain.clcLedger IsNot Nothing AndAlso frmMain.clcLedger.Contains(LType.ToString) Then frmMain.clcLedger.Remove(LType.ToString)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open the rest of the form is disabled and Esc closes the box.
        pnlBottom.Enabled = Not gbxFilter.Visible : tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub chkAccount_CheckedChanged(sender As Object, e As EventArgs) Handles chkAccount.CheckedChanged
        cboAccount.Enabled = chkAccount.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        If HasAccount AndAlso chkAccount.Checked AndAlso cboAccount.SelectedValue Is Nothing Then
            cboAccount.Focus()
            Exit Sub
        End If
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        If HasAccount AndAlso chkAccount.Checked Then dgv.Tag &= " - " & chkAccount.Text & " " & cboAccount.Text
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' A command over the parts of the kind, with the dates and the chosen sub-account as
    ''' parameters. Before = True sums the amounts dated before the range; otherwise the rows of
    ''' the range come back in date order.
    ''' </summary>
    Private Function LedgerCommand(ByVal Before As Boolean) As SqlCommand
        Dim Acc As Boolean = HasAccount AndAlso chkAccount.Checked
        Dim q As New List(Of String)
        For Each p As String() In Parts
            Dim w As String = " " & p(4)
            If Before Then
                w &= " AND " & p(2) & "<@FDate"
            Else
                w &= " AND " & p(2) & ">=@FDate AND " & p(2) & "<=@TDate"
            End If
            If Acc AndAlso p(3) <> String.Empty Then w &= " AND " & p(3) & "=@AccID"
            If Before Then
                q.Add("SELECT SUM(" & p(1) & ") Amount" & w)
            Else
                q.Add("SELECT " & p(2) & " IDate," & p(0) & "," & p(1) & " Amount" & w)
            End If
        Next
        Dim cmd As New SqlCommand(String.Join(" UNION ALL ", q) & IIf(Before, "", " ORDER BY IDate,SanadID"), cnnAccounting)
        cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
        cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
        If Acc Then cmd.Parameters.AddWithValue("@AccID", cboAccount.SelectedValue)
        Return cmd
    End Function

    Private Function BabatText(ByVal DID As Object) As String
        If IsDBNull(DID) Then Return String.Empty
        If dsAccounting.Tables.Contains("Babat") Then
            For Each r As DataRow In dsAccounting.Tables("Babat").Rows
                If Val(r("DID").ToString) = Val(DID.ToString) Then Return r("Babat").ToString
            Next
        End If
        ' Any positive kind is an expense/income document, whose DID is the expense type.
        If Val(DID.ToString) > 0 Then Return "هزینه/درآمد"
        Return String.Empty
    End Function

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        If String.IsNullOrEmpty(dgv.Tag) Then Exit Sub
        Dim Opening As Double = 0
        Dim dt As New DataTable
        Try
            Using cmd As SqlCommand = LedgerCommand(True)
                Using rd As SqlDataReader = cmd.ExecuteReader
                    While rd.Read
                        If Not IsDBNull(rd(0)) Then Opening += CDbl(rd(0))
                    End While
                End Using
            End Using
            Using cmd As SqlCommand = LedgerCommand(False)
                dt.Load(cmd.ExecuteReader)
            End Using
        Catch ex As SqlException
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "حسابداری فارس")
            Exit Sub
        End Try

        MouseWait()
        dgv.Rows.Clear()
        Dim Mandeh As Double = Opening, SumBed As Double = 0, SumBes As Double = 0
        ' The balance brought forward opens the list.
        dgv.Rows.Add(1, "", "", "", "مانده از قبل", Format(Math.Max(Opening, 0), "###,0.####"), Format(Math.Max(-Opening, 0), "###,0.####"),
                     StateText(Mandeh), Format(Math.Abs(Mandeh), "###,0.####"), "")
        dgv.Rows(0).DefaultCellStyle.BackColor = Color.LightBlue
        For Each r As DataRow In dt.Rows
            Dim Amount As Double = Val(r("Amount").ToString)
            Mandeh += Amount
            If Amount > 0 Then SumBed += Amount Else SumBes -= Amount
            dgv.Rows.Add(dgv.RowCount + 1, r("IDate").ToString, r("SanadID").ToString, BabatText(r("DID")), RowComment(r, Amount),
                         IIf(Amount > 0, Format(Amount, "###,0.####"), "0"), IIf(Amount < 0, Format(-Amount, "###,0.####"), "0"),
                         StateText(Mandeh), Format(Math.Abs(Mandeh), "###,0.####"), r("Description").ToString)
        Next
        txtBed.Text = Format(SumBed, "###,0.####")
        txtBes.Text = Format(SumBes, "###,0.####")
        txtSum.Text = Format(Math.Abs(Mandeh), "###,0.####")
        lblSum.Text = "مانده " & StateText(Mandeh) & ":"
        MouseUnWait()
        InsertToLog("مشاهده ی " & Text & " " & dgv.Tag, 23)
        gbxFilter.Visible = False
    End Sub

    Private Function StateText(ByVal Mandeh As Double) As String
        If Mandeh > 0 Then Return "بد"
        If Mandeh < 0 Then Return "بس"
        Return "-"
    End Function

    ''' <summary>
    ''' The row's description: the person, then the number and due date of a cheque or slip, the
    ''' good and its quantity, or the expense type.
    ''' </summary>
    Private Function RowComment(ByVal r As DataRow, ByVal Amount As Double) As String
        Dim Name As String = (r("PPName").ToString & " " & r("PName").ToString).Trim
        Dim Info As String = r("Info").ToString.Trim
        Dim s As String = String.Empty
        Select Case LType
            Case Type.Cash
                s = IIf(Amount < 0, "پرداخت نقدی", "دریافت نقدی")
                If Info <> String.Empty Then s &= " شماره " & Info
            Case Type.Bank
                s = IIf(Amount < 0, "برداشت", "واریز")
                If Info <> String.Empty Then s &= " شماره " & Info
            Case Type.RCheque, Type.PCheque
                s = "چک شماره " & Info & " سررسید " & r("RDate").ToString
            Case Type.GoodR, Type.GoodT
                s = Info & " " & Format(Math.Abs(Val(r("Tedad").ToString)), "###,0.####")
            Case Type.Hazineh
                s = Info
        End Select
        If Name <> String.Empty Then s &= " - " & Name
        Return s.Trim
    End Function

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        PrintTable(ds, "ldg", {"SanadID|String", "IDate|String", "Babat|String", "Comment|String", "Bed|String", "Bes|String", "State|String", "Mandeh|String", "Description|String"})
        For Each r As DataGridViewRow In dgv.Rows
            If r.Visible AndAlso (sender Is mnuAllRows OrElse r.Selected) Then
                ds.Tables("ldg").Rows.Add(r.Cells("SanadID").Value.ToString, r.Cells("IDate").Value.ToString, r.Cells("Babat").Value.ToString, r.Cells("Comment").Value.ToString,
                                          r.Cells("Bed").Value.ToString, r.Cells("Bes").Value.ToString, r.Cells("State").Value.ToString, r.Cells("Mandeh").Value.ToString, r.Cells("Description").Value.ToString)
            End If
        Next
        ' The report folder is the data folder's parent, as the other reports find it.
        Dim csb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim rpath = Path.GetDirectoryName(csb.AttachDBFilename)
        rpath = rpath.Substring(0, rpath.Length - 5)
        frmCReporting.Reporting(rpath & "\Reports", "ldg", ds.Tables("ldg"),
            "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag & "&Sum=" & txtSum.Text & "&Title=" & Text)
        InsertToLog("چاپ گزارش " & Text & " " & dgv.Tag, 23)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress, mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboAccount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboAccount.KeyPress, chkAccount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
