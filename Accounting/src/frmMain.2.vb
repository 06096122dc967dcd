' Serves as the main window: it starts the session, and every menu, ribbon and toolbar command
' opens its working window from here. Load runs frmStart modally, creates the window collections,
' sets today's Persian date in lblNow and starts the message timer, all before Shown reads them.
' Shown logs the sign-in, turns on licensed menu items from characters of IxneVio.strV, and raises
' the due-cheque and credit reminders. Most commands open a form's default instance once and bring
' it forward afterwards, while keyed Collections hold one window per kind of invoice, ledger,
' summary or list. The tick handler polls Messages for the current minute and shows a balloon for
' each match.
Option Compare Text
Imports ZalleNix.Utility
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI.Docking
Imports Telerik.WinControls.UI
Partial Public Class frmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region " Events ( Menu Events) "
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Log code 0 marks a sign-in; mnuCHUser writes the same entry after a user change.
        InsertToLog("ورود به سیستم", 0)
        ' The RCheck calls and cover keys below read the user id from lblUName.Tag, so the user
        ' info has to be in place before them.
        UpdateUserInfo()
        SetFormStyles()
        ' Clearing TopMost lets dialogs and the MDI children's own windows come above the main
        ' window once it is shown.
        TopMost = False

        ' The suffix test is on the whole strV text; what frmStart.B does with False is up to that
        ' form.
        If IxneVio.strV.EndsWith("Demo") Then
            frmStart.B(False)
        End If
        ' PadRight(20, "0") keeps Substring from throwing when strV is short, and any missing
        ' position reads "0". The one-character string converts to Boolean, so "1" gives True and
        ' "0" gives False; any other non-numeric character throws. For example, a 10-character
        ' strV pads with zeros, position 16 is "0", and the two storage-transfer items stay as the
        ' designer left them.
        If IxneVio.strV.PadRight(20, "0").Substring(16, 1) Then
            rmnuFromStorageToStorage.Enabled = True
            rmnuFromStorageToStorageList.Enabled = True
        End If
        ' The character at position 7 shows both rental items. This block only ever turns items on
        ' and never hides them.
        If IxneVio.strV.PadRight(20, "0").Substring(7, 1) Then
            rmnuRentals.Visibility = True
            rmnuRental.Visibility = True
        End If
        ' Position 4 enables each item under rmnuFormal. Enabled is late-bound through Object, so
        ' an item without that property would throw here.
        If IxneVio.strV.PadRight(20, "0").Substring(4, 1) Then
            For Each item As Object In rmnuFormal.Items
                item.Enabled = True
            Next
        End If
        ' Position 8 enables the items of rmnuDocGroup. NewTransfer and mnuFCTC later test
        ' rmnuSndInsert.Enabled as their licence check.
        If IxneVio.strV.PadRight(20, "0").Substring(8, 1) Then
            For Each item As Object In rmnuDocGroup.Items
                item.Enabled = True
            Next
        End If
        lblAlarm.Visible = False
        ' The picker starts at Now and then takes its year, month and day from lblNow's text.
        ' Characters 0–3 become the year, 5–6 the month and 8–9 the day, so lblNow must hold a
        ' yyyy/mm/dd text, which Load sets.
        dtp.Value = Now
        dtp.Value.Year = lblNow.Text.Substring(0, 4)
        dtp.Value.Month = lblNow.Text.Substring(5, 2)
        dtp.Value.Day = lblNow.Text.Substring(8, 2)
        'گزارش کارت های امروز منقضی
        If RCheck(CLng(lblUName.Tag), 500, False) AndAlso GetRegistryValue("Settings", "PCAlarm", False) Then
            ' The payable-cheque reminder runs only when right 500 is granted (False asks RCheck
            ' for no message of its own) and the PCAlarm setting is on.
            Using cmd As New SqlCommand
                ' The count covers rows of vewPCheque1 that have no vewPCheque2 row, have a
                ' negative Amount, and fall due between today's text and the picker date plus
                ' PCDate days (7 by default).
                cmd.CommandText = "SELECT count(SanadID) FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = 
                vewPCheque2.BHID where vewPCheque1.ID not in(select BHID from vewPCheque2)and vewPCheque1.Amount<0 AND RDate >=@FromDate and RDate<=@ToDate"
                cmd.Parameters.AddWithValue("@FromDate", lblNow.Text)
                cmd.Parameters.AddWithValue("@ToDate", dtp.Value.AddDays(CInt(GetRegistryValue("Settings", "PCDate", 7))).ToString)
                cmd.Connection = cnnAccounting
                Dim o = cmd.ExecuteScalar
                ' ExecuteScalar gives Nothing when there are no rows and DBNull for a null value.
                ' Both become 0 so the numeric test below never meets either.
                If IsNothing(o) OrElse IsDBNull(o) Then o = 0
                If o > 0 Then
                    ' The filter box is hidden and MeIni runs before SQL is replaced, so the query
                    ' set below is the one that btnRefresh then runs.
                    frmPCheque.gbxFilter.Visible = False
                    frmPCheque.MeIni()
                    ' The list repeats the count's conditions with the dates written into the
                    ' text. The string ends with "AND" so that the clause added next continues the
                    ' same WHERE.
                    frmPCheque.SQL = String.Format("SELECT vewPCheque1.*,vewPCheque2.* FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = vewPCheque2.BHID where vewPCheque1.ID not in(select BHID from vewPCheque2)and vewPCheque1.Amount<0 AND RDate >='{0}' AND RDate <='{1}' AND", lblNow.Text, dtp.Value.AddDays(CInt(GetRegistryValue("Settings", "PCDate", 7))).ToString)
                    ' ISNULL turns a null OriginalChequeID into 0, because a single NULL inside
                    ' NOT IN would make the condition match no rows.
                    frmPCheque.SQL &= " ID NOT IN(select ISNULL(OriginalChequeID,0) from BHistory)"

                    frmPCheque.btnRefresh.PerformClick()
                End If
            End Using
        End If
        ' The receivable-cheque reminder follows the same pattern, under right 600 and the RCAlarm
        ' setting.
        If RCheck(CLng(lblUName.Tag), 600, False) AndAlso GetRegistryValue("Settings", "RCAlarm", False) Then
            Using cmd As New SqlCommand
                ' The day count is read once so that the count and the list use the same window.
                ' With the default of 7, the window runs from today to seven days ahead.
                Dim RCDate = GetRegistryValue("Settings", "RCDate", 7)
                ' This counts RCheque rows that have no ORCheque entry and fall due within the
                ' window.
                cmd.CommandText = "SELECT count(SanadID) FROM RCheque where ID not IN(select RCID from ORCheque)and RDate >=@FromDate and RDate<=@ToDate"
                cmd.Parameters.AddWithValue("@FromDate", lblNow.Text)
                cmd.Parameters.AddWithValue("@ToDate", dtp.Value.AddDays(CInt(RCDate)).ToString)
                cmd.Connection = cnnAccounting
                Dim o = cmd.ExecuteScalar
                If IsNothing(o) OrElse IsDBNull(o) Then o = 0
                If o > 0 Then
                    ' frmRCheque receives its query as an argument to MeIni instead of through a
                    ' SQL field and a refresh click.
                    Dim str = String.Format("SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where RDate >='{0}' and RDate<='{1}'", lblNow.Text, dtp.Value.AddDays(CInt(RCDate)).ToString)
                    frmRCheque.MeIni(str)
                End If
            End Using
        End If
        ' The credit reminder is gated by the BBAlarm setting alone; its window uses BBDate, 3
        ' days by default.
        If GetRegistryValue("Settings", "BBAlarm", False) Then
            Using cmd As New SqlCommand
                cmd.CommandText = "SELECT * from vewSHistory WHERE
                                                              (CrID is not null) and RDate>=@FromDate and RDate<=@ToDate and Amount>0 and Active=1"
                cmd.Parameters.AddWithValue("@FromDate", lblNow.Text)
                cmd.Parameters.AddWithValue("@ToDate", dtp.Value.AddDays(GetRegistryValue("Settings", "BBDate", 3)).ToString)
                cmd.Connection = cnnAccounting
                Dim o = cmd.ExecuteScalar
                If IsNothing(o) OrElse IsDBNull(o) Then o = 0
                If o > 0 Then
                    frmCredits.gbxFilter.Visible = False
                    frmCredits.MeIni()
                    ' This clause is appended to the SQL that MeIni just set, so MeIni must run
                    ' first. Without it the date and amount limits would have no base query to
                    ' extend.
                    frmCredits.SQL &= " and RDate >='" & lblNow.Text & "' and RDate<='" & dtp.Value.AddDays(GetRegistryValue("Settings", "BBDate", 3)).ToString & "' and Amount>0"
                    frmCredits.btnRefresh.PerformClick()
                End If
            End Using
        End If

        ' Any failure while loading the cover skips the rest of this block and leaves the window's
        ' background unchanged.
        Try
            ' The path and layout are kept per user, under keys that end in the user id. With no
            ' saved path, the start-up logo beside the executable is used.
            pbxMain.ImageLocation = GetRegistryValue("Cover", "Path" & lblUName.Tag, Application.StartupPath & "\start-up logo 2.jpg")
            pbxMain.Load()
            BackgroundImage = pbxMain.Image
            ' Val turns the stored style into a number that is used as an ImageLayout. The default
            ' of 2 is ImageLayout.Center.
            BackgroundImageLayout = Val(GetRegistryValue("Cover", "Style" & lblUName.Tag, 2))
            ' The document container gets the same image and layout as the form, so the area
            ' behind the docked windows matches it.
            DocumentContainer1.BackgroundImage = pbxMain.Image
            DocumentContainer1.BackgroundImageLayout = BackgroundImageLayout
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Each toolbar button and its ribbon twin forward to the menu item's click, so rights checks
    ''' and single-window handling stay in the menu handlers.
    ''' </summary>
    Private Sub btnInFact_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnInFact.Click, rbtnInFact.Click
        mnuInFact.PerformClick()
    End Sub
    Private Sub btnOutFact_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnOutFact.Click, rbtnOutFact.Click
        mnuOutFact.PerformClick()
    End Sub
    Private Sub btnHInsert_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnHInsert.Click, rbtnHInsert.Click
        mnuHInsert.PerformClick()
    End Sub
    Private Sub btnEqInsert_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnEqInsert.Click, rbtnEqInsert.Click
        mnuEqInsert.PerformClick()
    End Sub
    Private Sub btnFInsert_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnFInsert.Click, rbtnFInsert.Click
        mnuFInsert.PerformClick()
    End Sub
    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCash.Click, rbtnCash.Click
        mnuCashs.PerformClick()
    End Sub
    Private Sub btnBank_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBank.Click, rbtnBank.Click
        mnuBanks.PerformClick()
    End Sub
    Private Sub btnGood_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnGood.Click, rbtnGood.Click
        mnuGoods.PerformClick()
    End Sub
    Private Sub btnPerson_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPerson.Click, rbtnPerson.Click
        mnuPersons.PerformClick()
    End Sub
    Private Sub btnPCheque_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPCheque.Click, rbtnPCheque.Click
        mnuPCheque.PerformClick()
    End Sub
    Private Sub btnRCheque_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnRCheque.Click, rbtnRCheque.Click
        mnuRCheque.PerformClick()
    End Sub
    Private Sub btnBenefit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBenefit.Click, rbtnBenefit.Click
        mnuBenefit.PerformClick()
    End Sub
    ''' <summary>
    ''' clcIVH keys are strings, so the numbers -1 and -2 are used as the keys "-1" and "-2". An
    ''' open purchase summary is brought forward without checking right 200001 again.
    ''' </summary>
    Private Sub mnuBought_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBought.Click, mnuBought.Click
        If clcIVH.Contains(-1) Then
            clcIVH.Item("-1").BringToFront()
            Exit Sub
        End If
        If Not RCheck(CLng(lblUName.Tag), 200001, True) Then Exit Sub
        Dim f As New frmIVH
        f.Tag = -1
        ' The window is added only when MeIni succeeds, so a failed start leaves the "-1" key free
        ' for the next try.
        If f.MeIni(frmIVH.GroupBy.Good) Then clcIVH.Add(f, -1)
    End Sub
    ''' <summary>
    ''' The default instance's Created stays False until its window exists, so MeIni runs once per
    ''' opened window and later clicks only bring it forward. The same pattern repeats in the list
    ''' handlers below.
    ''' </summary>
    Private Sub mnuSanad_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuSanad.Click, rmnuSanad.Click
        If Not frmDocs.Created Then frmDocs.MeIni()
        frmDocs.BringToFront()
    End Sub
    Private Sub mnuUserLogs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuUserLogs.Click, mnuUserLogs.Click
        If Not frmLogs.Created Then frmLogs.MeIni()
        frmLogs.BringToFront()
    End Sub
    ''' <summary>
    ''' The quick-sale window shares the key "-2" and OFCounter with the normal sales invoice, so an
    ''' open window of either kind decides what the other command does.
    ''' </summary>
    Private Sub mnuInvoiceQ_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles rmnuInvoiceQ.Click, mnuInvoiceQ.Click
        Dim f As New frmInVoiceFF2
        If IVCollection.Contains(-2) Then
            ' The comparison converts the strV character to a number. Anything other than "1"
            ' keeps a single window, which is brought forward after the message.
            If strV.PadRight(20, "0").Substring(9, 1) <> 1 Then
                MsgBox("فاکتور فروش سریع از قبل باز بوده است", vbInformation, "حسابداری فارس")
                IVCollection.Item("-2").BringToFront()
                Exit Sub
            Else
                ' With position 9 set to "1", extra windows are opened and counted but not added
                ' to IVCollection, so "-2" still points at the first window.
                f.pnlTop.Tag = -2
                f.Tag = "Insert"
                If f.MeIni(0, 0) Then OFCounter += 1
            End If
        Else
            ' The first window is the default instance of frmInVoiceFF2, not the new f, and it is
            ' kept under "-2" with the counter reset to 1.
            frmInVoiceFF2.pnlTop.Tag = -2
            If frmInVoiceFF2.MeIni(0, 0) Then
                IVCollection.Add(frmInVoiceFF2, -2)
                OFCounter = 1
                frmInVoiceFF2.Tag = "Insert"
            End If
        End If

    End Sub
    Private Sub mnuOutFactP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFactP.Click, mnuOutFactP.Click
        ' The pro-forma sale key is "-2P". The message is shown only when the kept window is no
        ' longer inserting; a window that is still inserting is simply brought forward.
        If IVCollection.Contains("-2P") Then
            If strV.PadRight(20, "0").Substring(9, 1) <> 1 Then

                If IVCollection.Item("-2P").Tag <> "Insert" Then
                    MsgBox("پیش فاکتور فروش از قبل باز بوده است", vbInformation, "حسابداری فارس")
                End If
                IVCollection.Item("-2P").BringToFront()

                Exit Sub
            Else
                ' With position 9 set to "1", a further window opens only while the kept one is
                ' still in "Insert" mode. Otherwise the user gets the message and the kept window.
                If IVCollection.Item("-2P").Tag <> "Insert" Then
                    MsgBox("پیش فاکتور فروش از قبل باز بوده است", vbInformation, "حسابداری فارس")
                    IVCollection.Item("-2P").BringToFront()

                Else
                    Dim f As New frmInVoiceFF

                    f.pnlTop.Tag = -2
                    ' pnlBottom.Tag 0 is the value that NewInvoice passes as Final for the
                    ' purchase pro-forma "-1P", while final invoices pass 1.
                    f.pnlBottom.Tag = 0
                    f.Tag = "Insert"
                    If f.MeIni(0, 0) Then OFPCounter += 1
                End If
            End If
        Else
            Dim f As New frmInVoiceFF

            f.pnlTop.Tag = -2
            f.pnlBottom.Tag = 0
            f.Tag = "Insert"
            ' As in NewInvoice, the window is kept only if MeIni succeeds, and OFPCounter restarts
            ' at 1 for the first window.
            If f.MeIni(0, 0) Then

                IVCollection.Add(f, "-2P")
                OFPCounter = 1

            End If
        End If
    End Sub

    Private Sub mnuPayments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPayments.Click, rmnuPayments.Click
        If Not frmPayments.Created Then frmPayments.MeIni()
        frmPayments.BringToFront()
    End Sub
    Private Sub mnuRental_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuRental.Click, mnuRental.Click
        ' This handler has no Created check, so MeIni is called on each click.
        frmRental.MeIni()
    End Sub
    Private Sub mnuRentals_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuRentals.Click, mnuRentals.Click
        If Not frmRentals.Created Then frmRentals.MeIni()
        frmRentals.BringToFront()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExit.Click
        mnuExit.PerformClick()
    End Sub

    Private Sub mnuSHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuSHistory.Click, mnuSHistory.Click
        If Not frmSHistory.Created Then frmSHistory.MeIni(True)
        frmSHistory.BringToFront()
    End Sub
    Private Sub mnuBSheet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBSheet.Click, mnuBSheet.Click
        If Not frmBSheet.Created Then frmBSheet.MeIni()
        frmBSheet.BringToFront()
    End Sub
    Private Sub mnuNewYear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuNewYear.Click, mnuNewYear.Click

        ' frmNewYear, like the other dialogs here, is started through MeIni with no guard of its
        ' own.
        frmNewYear.MeIni()

    End Sub
    Private Sub mnuFTInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFTInsert.Click, mnuFTInsert.Click
        ' Insert forms get Tag "Insert" before MeIni and are started again on each click, with no
        ' Created check.
        frmFTInsert.Tag = "Insert"
        frmFTInsert.MeIni()
    End Sub
    Private Sub mnuFrType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFrType.Click, mnuFrType.Click
        If Not frmFrType.Created Then frmFrType.MeIni()
        frmFrType.BringToFront()
    End Sub
    Private Sub mnuFurniture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFurniture.Click, mnuFurniture.Click
        If Not frmFurniture.Created Then frmFurniture.MeIni()
        frmFurniture.BringToFront()
    End Sub
    Private Sub mnuFrInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFrInsert.Click, mnuFrInsert.Click
        frmFrInsert.Tag = "Insert"
        frmFrInsert.MeIni(False)
    End Sub

    Private Sub mnuYear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuYear.Click, mnuYear.Click
        frmSelYear.MeIni()
    End Sub

    Private Sub mnuLCash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuLCash.Click, mnuLCash.Click
        ' clcLedger is keyed by the enum member's name, for example "Cash", so each ledger type
        ' has one window.
        If clcLedger.Contains(frmLedger.Type.Cash.ToString) Then
            clcLedger.Item(frmLedger.Type.Cash.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        ' The window is added before MeIni runs and MeIni's result is not checked, so the key is
        ' taken whatever MeIni does. The five ledger handlers below follow the same order.
        clcLedger.Add(f, frmLedger.Type.Cash.ToString)
        f.MeIni(frmLedger.Type.Cash)

    End Sub
    Private Sub mnuLBank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuLBank.Click, mnuLBank.Click
        If clcLedger.Contains(frmLedger.Type.Bank.ToString) Then
            clcLedger.Item(frmLedger.Type.Bank.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        clcLedger.Add(f, frmLedger.Type.Bank.ToString)
        f.MeIni(frmLedger.Type.Bank)

    End Sub
    Private Sub mnuGoodR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGoodR.Click, mnuGoodR.Click
        If clcLedger.Contains(frmLedger.Type.GoodR.ToString) Then
            clcLedger.Item(frmLedger.Type.GoodR.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        clcLedger.Add(f, frmLedger.Type.GoodR.ToString)
        f.MeIni(frmLedger.Type.GoodR)
    End Sub

    Private Sub mnuGoodT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGoodT.Click, mnuGoodT.Click
        If clcLedger.Contains(frmLedger.Type.GoodT.ToString) Then
            clcLedger.Item(frmLedger.Type.GoodT.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        clcLedger.Add(f, frmLedger.Type.GoodT.ToString)
        f.MeIni(frmLedger.Type.GoodT)
    End Sub
    Private Sub mnuLRCheque_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuLRCheque.Click, mnuLRCheque.Click
        If clcLedger.Contains(frmLedger.Type.RCheque.ToString) Then
            clcLedger.Item(frmLedger.Type.RCheque.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        clcLedger.Add(f, frmLedger.Type.RCheque.ToString)
        f.MeIni(frmLedger.Type.RCheque)
    End Sub
    Private Sub mnuLPCheque_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuLPCheque.Click, mnuLPCheque.Click
        If clcLedger.Contains(frmLedger.Type.PCheque.ToString) Then
            clcLedger.Item(frmLedger.Type.PCheque.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        clcLedger.Add(f, frmLedger.Type.PCheque.ToString)
        f.MeIni(frmLedger.Type.PCheque)
    End Sub
    Private Sub mnuLHazineh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuLHazineh.Click, mnuLHazineh.Click
        If clcLedger.Contains(frmLedger.Type.Hazineh.ToString) Then
            clcLedger.Item(frmLedger.Type.Hazineh.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        clcLedger.Add(f, frmLedger.Type.Hazineh.ToString)
        f.MeIni(frmLedger.Type.Hazineh)
    End Sub
    Private Sub mnuMgInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuMgInsert.Click, mnuMgInsert.Click
        frmMgInsert.Tag = "Insert"
        frmMgInsert.MeIni()
    End Sub

    Private Sub mnuMessages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuMessages.Click, mnuMessages.Click
        ' True is passed to MeIni here, as mnuSHistory passes it to frmSHistory.
        If Not frmMessages.Created Then frmMessages.MeIni(True)
        frmMessages.BringToFront()
    End Sub

    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles tmr.Tick
        ' The query matches today's text and the current minute in 24-hour "HH:mm" form, such as
        ' 14:05. If LoadDataTimer reports False, the tick ends with nothing shown.
        If Not LoadDataTimer("select * from Messages where MDate='" & lblNow.Text & "' and MTime='" & Format(Now, "HH:mm") & "'", "Timer", dsAccounting, cnnAccounting, True) Then Exit Sub
        ' The array is lengthened by the number of rows found, and Counter moves forward once per
        ' row, so each row's ID lands in one of the new slots. For example, with a length of 3,
        ' Counter at 3 and two rows, the length becomes 5 and slots 3 and 4 are filled.
        Array.Resize(ID, ID.Length + dsAccounting.Tables("Timer").Rows.Count)
        For Each r As DataRow In dsAccounting.Tables("Timer").Rows
            ID(Counter) = r("ID")
            Counter += 1
            ' nfy.Tag is overwritten for each row, so after several matches it holds the last one.
            ' Each balloon asks for a 30-second display.
            nfy.Tag = r("ID")
            nfy.Visible = True
            nfy.BalloonTipText = "شما یک پیام جدید دارید"
            nfy.BalloonTipTitle = "پیام"
            nfy.ShowBalloonTip(30000)
        Next
    End Sub

    ''' <summary>
    ''' A click on the reminder's balloon opens the messages list on its filter, which starts at
    ''' today, and lists today's messages.
    ''' </summary>
    Private Sub nfy_BalloonTipClicked(ByVal sender As Object, ByVal e As EventArgs) Handles nfy.BalloonTipClicked
        mnuMessages.PerformClick()
        frmMessages.btnOK.PerformClick()
    End Sub

#Region " File "
    ''' <summary>
    ''' Backs the open database up into a folder the user picks. The folder is kept where frmReStore
    ''' reads it (BackUp\Path1) and the file is named &lt;name&gt;.HFBF.BAK, the pattern it lists.
    ''' </summary>
    Private Sub mnuBackUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBackUp.Click, mnuBackUp.Click
        ' 9001 sits beside frmReStore's 9002.
        If Not RCheck(CLng(lblUName.Tag), 9001, True) Then Exit Sub
        Using fbd As New FolderBrowserDialog
            fbd.Description = "لطفا مسیر ذخیره اطلاعات را انتخاب نمایید"
            fbd.SelectedPath = GetRegistryValue("BackUp", "Path1", "")
            ' Cancelling the dialog leaves the registry and the database untouched.
            If fbd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The folder is remembered only after OK, so the next backup opens there.
            SetRegistryValue("BackUp", "Path1", fbd.SelectedPath, Microsoft.Win32.RegistryValueKind.String)
            ' The name carries the database, today's date and the time, so backups never overwrite
            ' each other; frmReStore shows it without ".HFBF.BAK".
            Dim FileName As String = cnnAccounting.Database & "-" & lblNow.Text.Replace("/", "") & "-" & Format(Now, "HHmmss")
            ' MouseUnWait is called before each message box, on success and on a SqlException
            ' alike.
            MouseWait()
            Try
                ' BACKUP DATABASE accepts variables for the database name and the disk path. The
                ' path is opened by the SQL Server service, so it must name a folder as the server
                ' machine sees it.
                Using cmd As New SqlCommand("BACKUP DATABASE @DB TO DISK=@Path", cnnAccounting)
                    ' A CommandTimeout of 0 removes the time limit, since a backup can run longer
                    ' than the default 30 seconds.
                    cmd.CommandTimeout = 0
                    cmd.Parameters.AddWithValue("@DB", cnnAccounting.Database)
                    ' For a database named Acc, the file becomes Acc-yyyymmdd-HHmmss.HFBF.BAK in
                    ' the chosen folder, with the slashes removed from lblNow's date.
                    cmd.Parameters.AddWithValue("@Path", fbd.SelectedPath & "\" & FileName & ".HFBF.BAK")
                    cmd.ExecuteNonQuery()
                End Using
                ' Log code 2 marks a backup, and it is written only after the command returns
                ' without an exception.
                InsertToLog("ذخیره اطلاعات", 2)
                MouseUnWait()
                MsgBox("ذخیره اطلاعات با موفقیت انجام شد" & vbCrLf & FileName, MsgBoxStyle.Information, gMsgTitle)
            Catch er As SqlException
                MouseUnWait()
                MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbCrLf &
                       "ذخیره اطلاعات انجام نشد" & vbCrLf &
                       er.Message, MsgBoxStyle.Critical, gMsgTitle)
            End Try
        End Using
    End Sub
    Private Sub mnuReStore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuReStore.Click, mnuReStore.Click
        frmReStore.MeIni()
    End Sub
    Private Sub mnuFirstD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFirstD.Click, mnuFirstD.Click
        frmFirstD.MeIni()
    End Sub
    Private Sub mnuDLock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuDLock.Click, mnuDLock.Click
        frmDLock.MeIni()
    End Sub
    Private Sub mnuCHUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCHUser.Click, mnuCHUser.Click
        ' frmAuthorization signs the new user in and updates the user label itself.
        Using frm As New frmAuthorization
            ' The sign-in is logged only when the dialog ends with OK, so a cancelled change of
            ' user writes nothing.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then InsertToLog("ورود به سیستم", 0)
        End Using
    End Sub
    Private Sub mnuTopics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuTopics.Click, mnuTopics.Click
        If Not frmLevel2.Created Then frmLevel2.MeIni()
        frmLevel2.BringToFront()
    End Sub
#End Region

#Region " Invoices "
    ''' <summary>
    ''' A new frmInVoiceFF of one kind, opened as mnuOutFactP opens its own: the first window of a
    ''' kind is kept in IVCollection under Key and its counter restarts at 1; with strV position 9
    ''' another one opens while the kept one is still in "Insert" mode and is only counted. Store
    ''' receipts and warehouse transfers (Bnf False) share the key and counter of purchases and
    ''' sales, as frmInVoiceFF's FormClosed counts them.
    ''' </summary>
    Private Sub NewInvoice(ByVal Kind As Integer, ByVal Final As Integer, ByVal Bnf As Boolean, ByVal Key As String, ByRef Counter As Integer)
        If IVCollection.Contains(Key) Then
            ' The window kept under Key blocks a new one when position 9 is not "1", or when the
            ' kept window has left "Insert" mode. For example, with position 9 at "0" and the kept
            ' window still inserting, there is no message: the window is simply brought forward.
            If strV.PadRight(20, "0").Substring(9, 1) <> 1 OrElse IVCollection.Item(Key).Tag <> "Insert" Then
                If IVCollection.Item(Key).Tag <> "Insert" Then
                    MsgBox(IVCollection.Item(Key).Text & " از قبل باز بوده است", vbInformation, gMsgTitle)
                End If
                IVCollection.Item(Key).BringToFront()
                Exit Sub
            End If
        End If
        Dim f As New frmInVoiceFF
        ' pnlTop.Tag carries the invoice kind, pnlBottom.Tag the Final flag and chkBnf the Bnf
        ' flag, all set before MeIni reads the form.
        f.pnlTop.Tag = Kind
        f.pnlBottom.Tag = Final
        f.chkBnf.Checked = Bnf
        f.Tag = "Insert"
        ' Counter is ByRef, so the module counter passed in is updated. On a first click of
        ' mnuInFact, the window is stored under "-1" and IFCounter becomes 1. A second click with
        ' position 9 at "1" makes IFCounter 2, and the new window stays out of IVCollection.
        If f.MeIni(0, 0) Then
            If IVCollection.Contains(Key) Then
                Counter += 1
            Else
                IVCollection.Add(f, Key)
                Counter = 1
            End If
        End If
    End Sub
    Private Sub mnuInFact_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInFact.Click, mnuInFact.Click
        NewInvoice(-1, 1, True, "-1", IFCounter)
    End Sub
    Private Sub mnuOutFact_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFact.Click, mnuOutFact.Click
        NewInvoice(-2, 1, True, "-2", OFCounter)
    End Sub
    Private Sub mnuInFactP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInFactP.Click, mnuInFactP.Click
        NewInvoice(-1, 0, True, "-1P", IFPCounter)
    End Sub
    Private Sub mnuInFactM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInFactM.Click, mnuInFactM.Click
        ' The kinds -22 and -11 have their own keys and counters, separate from -1 and -2.
        NewInvoice(-22, 1, True, "-22", IFMCounter)
    End Sub
    Private Sub mnuOutFactM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFactM.Click, mnuOutFactM.Click
        NewInvoice(-11, 1, True, "-11", OFMCounter)
    End Sub
    Private Sub mnuStoreReceipt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuStoreReceipt.Click, mnuStoreReceipt.Click
        NewInvoice(-1, 1, False, "-1", IFCounter)
    End Sub
    Private Sub mnuFromStorageToStorage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFromStorageToStorage.Click, mnuFromStorageToStorage.Click
        NewInvoice(-2, 1, False, "-2", OFCounter)
    End Sub

    ''' <summary>
    ''' Invoice lists go through frmIVHistory, one window per Kind (its Tag) in clcIVHistory, as the
    ''' invoice forms' btnIn/btnOut open it. Kind -1 lists purchases and sales returns, -2 sales and
    ''' purchase returns, -11 purchases and purchase returns, -22 sales and sales returns, -12 store
    ''' receipts and warehouse transfers; Master and Returned tick the two halves. The right is the
    ''' one frmIVHistory checks per row: 200001 on the purchase side, 200002 on the sales side.
    ''' </summary>
    Private Sub OpenIVHistory(ByVal Kind As Integer, ByVal Master As Boolean, ByVal Returned As Boolean)
        If clcIVHistory.Contains(Kind.ToString) Then
            clcIVHistory.Item(Kind.ToString).BringToFront()
            Exit Sub
        End If
        ' Mod binds tighter than +, so the right is 200000 + (|Kind| Mod 10). Worked through: -1
        ' and -11 give 200001, while -2, -22 and -12 give 200002. The right is checked only when
        ' no window of that Kind is open.
        If Not RCheck(CLng(lblUName.Tag), 200000 + Math.Abs(Kind) Mod 10, True) Then Exit Sub
        Dim f As New frmIVHistory
        ' The window is added and tagged before MeIni, and it opens on today's date as both the
        ' start and the end of its range.
        clcIVHistory.Add(f, Kind.ToString)
        f.Tag = Kind
        f.MeIni(lblNow.Text, lblNow.Text, Master, Returned)
    End Sub
    Private Sub mnuInFacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInFacts.Click, mnuInFacts.Click
        OpenIVHistory(-1, True, False)
    End Sub
    Private Sub mnuOutFacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFacts.Click, mnuOutFacts.Click
        OpenIVHistory(-2, True, False)
    End Sub
    Private Sub mnuInFactsM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInFactsM.Click, mnuInFactsM.Click
        ' mnuInFactsM and mnuIn share Kind -11 and so share one window. Whichever opens first
        ' keeps its Master and Returned ticks, and the other handler only brings it forward. The
        ' same holds for -22, and for the three -12 commands.
        OpenIVHistory(-11, False, True)
    End Sub
    Private Sub mnuOutFactsM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFactsM.Click, mnuOutFactsM.Click
        OpenIVHistory(-22, False, True)
    End Sub
    Private Sub mnuStoreReceipts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuStoreReceipts.Click, mnuStoreReceipts.Click
        OpenIVHistory(-12, True, False)
    End Sub
    Private Sub mnuFromStorageToStorageList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFromStorageToStorageList.Click, mnuFromStorageToStorageList.Click
        OpenIVHistory(-12, False, True)
    End Sub
    Private Sub mnuIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuIn.Click, mnuIn.Click
        OpenIVHistory(-11, True, True)
    End Sub
    Private Sub mnuOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOut.Click, mnuOut.Click
        OpenIVHistory(-22, True, True)
    End Sub
    Private Sub mnuInOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInOut.Click, mnuInOut.Click
        OpenIVHistory(-12, True, True)
    End Sub
    ''' <summary>
    ''' Pro-formas are stored with Main=0, which frmIVHistory leaves out; frmInVoices lists them, one
    ''' window per kind in clcInVoices under "-1P" / "-2P", with the same right as the invoice lists.
    ''' </summary>
    Private Sub mnuInFactsP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInFactsP.Click, mnuInFactsP.Click
        If clcInVoices.Contains("-1P") Then
            clcInVoices.Item("-1P").BringToFront()
            Exit Sub
        End If
        If Not RCheck(CLng(lblUName.Tag), 200001, True) Then Exit Sub
        Dim f As New frmInVoices
        f.Tag = "-1P"
        ' The pro-forma list is kept only if MeIni succeeds, so a refused or failed start leaves
        ' the "-1P" key free.
        If f.MeIni(-1, False) Then clcInVoices.Add(f, "-1P")
    End Sub
    Private Sub mnuOutFactsP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFactsP.Click, mnuOutFactsP.Click
        If clcInVoices.Contains("-2P") Then
            clcInVoices.Item("-2P").BringToFront()
            Exit Sub
        End If
        If Not RCheck(CLng(lblUName.Tag), 200002, True) Then Exit Sub
        Dim f As New frmInVoices
        f.Tag = "-2P"
        ' The sales pro-forma list mirrors the purchase one under "-2P" and right 200002.
        If f.MeIni(-2, False) Then clcInVoices.Add(f, "-2P")
    End Sub

    ''' <summary>
    ''' Sales summaries: one frmIVH under key "-2", as mnuBought keeps purchases under "-1".
    ''' </summary>
    Private Sub OpenSold(ByVal gb As frmIVH.GroupBy)
        ' All three groupings share the key "-2". While one sales summary is open, choosing
        ' another grouping brings that window forward and gb is ignored.
        If clcIVH.Contains(-2) Then
            clcIVH.Item("-2").BringToFront()
            Exit Sub
        End If
        If Not RCheck(CLng(lblUName.Tag), 200002, True) Then Exit Sub
        Dim f As New frmIVH
        f.Tag = -2
        ' As with purchases, the window is added only after MeIni succeeds.
        If f.MeIni(gb) Then clcIVH.Add(f, -2)
    End Sub
    Private Sub mnuGroupByGood_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGroupByGood.Click, mnuGroupByGood.Click
        OpenSold(frmIVH.GroupBy.Good)
    End Sub
    Private Sub mnuGroupByDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGroupByDate.Click, mnuGroupByDate.Click
        OpenSold(frmIVH.GroupBy.IDate)
    End Sub
    Private Sub mnuGroupByPerson_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGroupByPerson.Click, mnuGroupByPerson.Click
        OpenSold(frmIVH.GroupBy.Person)
    End Sub

    ''' <summary>
    ''' Only the ribbon item is wired to this handler; there is no classic menu twin.
    ''' </summary>
    Private Sub rmnuCategory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCategory.Click
        If Not frmCategory.Created Then frmCategory.MeIni()
        frmCategory.BringToFront()
    End Sub
    Private Sub rmnuCategoryInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCategoryInsert.Click
        frmCategoryInsert.Tag = "Insert"
        frmCategoryInsert.MeIni()
    End Sub
    Private Sub mnuRcpInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuRcpInsert.Click, mnuRcpInsert.Click
        frmRcpInsert.Tag = "Insert"
        frmRcpInsert.MeIni()
    End Sub
    Private Sub mnuReceipt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuReceipt.Click, mnuReceipt.Click
        If Not frmReceipt.Created Then frmReceipt.MeIni()
        frmReceipt.BringToFront()
    End Sub
#End Region

#Region " Persons "
    Private Sub mnuPersons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPersons.Click, mnuPersons.Click
        ' frmPersons runs its MeIni from New and stops before MdiParent is set when the user lacks
        ' the right; such an instance is dropped instead of shown.
        If Not frmPersons.Created Then
            If frmPersons.MdiParent Is Nothing Then frmPersons.Dispose() : Exit Sub
            frmPersons.Show()
        End If
        frmPersons.BringToFront()
    End Sub
    Private Sub mnuPInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPInsert.Click, mnuPInsert.Click
        ' frmPInsert receives its owner and action as arguments instead of a Tag.
        frmPInsert.MeIni(Me, Enums.TriAction.Insert, 0)
    End Sub
    Private Sub mnuPHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPHistory.Click, mnuPHistory.Click
        If Not frmPHistory.Created Then frmPHistory.MeIni()
        frmPHistory.BringToFront()
    End Sub
    Private Sub mnuPGroups_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPGroups.Click, mnuPGroups.Click
        If Not frmPGroups.Created Then frmPGroups.MeIni()
        frmPGroups.BringToFront()
    End Sub
    Private Sub mnuPGInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPGInsert.Click, mnuPGInsert.Click
        frmPGInsert.Tag = "Insert"
        frmPGInsert.MeIni()
    End Sub
    Private Sub mnuMoney_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuMoney.Click, mnuMoney.Click
        ' Capital entries are documents of kind -6 (frmMInsert); frmPayments lists their rows with
        ' the person of the capital entry, filtered to that kind.
        If Not frmPayments.Created Then frmPayments.MeIni()
        ' The filter is set after MeIni, so it also applies to a list that is already open.
        ' mnuPayments leaves these controls alone, so the list keeps this filter until the user
        ' changes it.
        frmPayments.chkBabat.Checked = True
        frmPayments.cboBabat.SelectedValue = -6
        frmPayments.gbxFilter.Visible = True
        frmPayments.BringToFront()
    End Sub
    Private Sub mnuMInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuMInsert.Click, mnuMInsert.Click
        frmMInsert.Tag = "Insert"
        frmMInsert.MeIni(False)
    End Sub
    Private Sub mnuEqInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuEqInsert.Click, mnuEqInsert.Click
        frmEqInsert.Tag = "Insert"
        ' The 0 passed to MeIni is the same value that the toolbar button reaches through
        ' mnuEqInsert.
        frmEqInsert.MeIni(0)
    End Sub
    Private Sub mnuEqulize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuEqulize.Click, mnuEqulize.Click
        If Not frmEqulize.Created Then frmEqulize.MeIni()
        frmEqulize.BringToFront()
    End Sub
    Private Sub mnuAsnInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuAsnInsert.Click, mnuAsnInsert.Click
        frmAsnInsert.Tag = "Insert"
        frmAsnInsert.MeIni()
    End Sub
    Private Sub mnuAssurance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuAssurance.Click, mnuAssurance.Click
        If Not frmAssurance.Created Then frmAssurance.MeIni()
        frmAssurance.BringToFront()
    End Sub
#End Region

#Region " Goods "
    Private Sub mnuGoods_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGood.Click, mnuGoods.Click
        ' As frmPersons: New runs MeIni, which leaves MdiParent unset without the right.
        If Not frmGood.Created Then
            If frmGood.MdiParent Is Nothing Then frmGood.Dispose() : Exit Sub
            frmGood.Show()
        End If
        frmGood.BringToFront()
    End Sub
    Private Sub mnuGInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGInsert.Click, mnuGInsert.Click
        frmGoodInsert.Tag = "Insert"
        ' The form receives Me and 0 as well as the "Insert" Tag.
        frmGoodInsert.MeIni(Me, 0)
    End Sub
    Private Sub mnuStorage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuStorage.Click, mnuStorage.Click
        If Not frmStorage.Created Then frmStorage.MeIni()
        frmStorage.BringToFront()
    End Sub
    Private Sub mnuSInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuSInsert.Click, mnuSInsert.Click
        frmStInsert.Tag = "Insert"
        frmStInsert.MeIni()
    End Sub
    ''' <summary>
    ''' The hidden second-group items (…2) have no table or form of their own: they open the goods
    ''' groups, as their first-level twins do.
    ''' </summary>
    Private Sub mnuGGroups_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGGroups.Click, mnuGGroups.Click, rmnuGGroups2.Click, mnuGGroups2.Click
        If Not frmGGroups.Created Then frmGGroups.MeIni()
        frmGGroups.BringToFront()
    End Sub
    Private Sub mnuGGInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGGInsert.Click, mnuGGInsert.Click, rmnuGGInsert2.Click, mnuGGInsert2.Click
        frmGGInsert.Tag = "Insert"
        ' The first-level and second-level insert items open the same goods-group insert form.
        frmGGInsert.MeIni()
    End Sub
    Private Sub mnuBCPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBCPrint.Click, mnuBCPrint.Click
        If Not frmBarCodePrinter.Created Then frmBarCodePrinter.MeIni()
        frmBarCodePrinter.BringToFront()
    End Sub
    ''' <summary>
    ''' Stock by goods property is frmPropHistory, the successor of frmPrHistory, whose date box
    ''' still takes two-digit years ("00/00/00") that no document date has.
    ''' </summary>
    Private Sub mnuGHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuGHistory.Click, mnuGHistory.Click
        If Not frmPropHistory.Created Then frmPropHistory.MeIni()
        frmPropHistory.BringToFront()
    End Sub
    Private Sub mnuInActive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuInActive.Click, mnuInActive.Click
        If Not frmInActive.Created Then frmInActive.MeIni()
        frmInActive.BringToFront()
    End Sub
#End Region

#Region " Expense/income "
    Private Sub mnuHInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuHInsert.Click, mnuHInsert.Click
        frmHInsert.Tag = "Insert"
        ' False is passed to MeIni here, as mnuMInsert and mnuFrInsert pass it to their forms.
        frmHInsert.MeIni(False)
    End Sub
    ''' <summary>
    ''' The expense/income report (mnuCharge) is frmHazineh, the list of expenses and incomes with
    ''' its filter and print.
    ''' </summary>
    Private Sub mnuHHistory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuHHistory.Click, mnuHHistory.Click, rmnuCharge.Click, mnuCharge.Click
        If Not frmHazineh.Created Then frmHazineh.MeIni()
        frmHazineh.BringToFront()
    End Sub
    Private Sub mnuHType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuHType.Click, mnuHType.Click
        If Not frmHType.Created Then frmHType.MeIni()
        frmHType.BringToFront()
    End Sub
    Private Sub mnuHTInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuHTInsert.Click, mnuHTInsert.Click
        frmHTInsert.Tag = "Insert"
        frmHTInsert.MeIni()
    End Sub
#End Region

#Region " Cash and bank "
    Private Sub mnuCashs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCashs.Click, mnuCashs.Click
        If Not frmCash.Created Then frmCash.MeIni()
        frmCash.BringToFront()
    End Sub
    Private Sub mnuCInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCInsert.Click, mnuCInsert.Click
        frmCInsert.Tag = "Insert"
        frmCInsert.MeIni()
    End Sub
    Private Sub mnuBanks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBanks.Click, mnuBanks.Click
        If Not frmBank.Created Then frmBank.MeIni()
        frmBank.BringToFront()
    End Sub
    Private Sub mnuBInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBInsert.Click, mnuBInsert.Click
        frmBInsert.Tag = "Insert"
        frmBInsert.MeIni()
    End Sub
    Private Sub mnuFInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFInsert.Click, mnuFInsert.Click
        frmFInsert.Tag = "Insert"
        frmFInsert.MeIni()
    End Sub
    Private Sub mnuFiches_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFiches.Click, mnuFiches.Click
        ' Deposits are the bank slips received in deposit documents (Babat -4, واریز به حساب);
        ' frmPayments lists them with that type and kind chosen.
        If Not frmPayments.Created Then frmPayments.MeIni()
        ' These ticks are set after MeIni, so they override an open list's filter. mnuMoney sets
        ' chkBabat but does not clear chkType, so a type filter set here stays on after that
        ' command.
        frmPayments.chkType.Checked = True
        frmPayments.cboType.SelectedIndex = 2
        frmPayments.chkBabat.Checked = True
        frmPayments.cboBabat.SelectedValue = -4
        frmPayments.gbxFilter.Visible = True
        frmPayments.BringToFront()
    End Sub

    ''' <summary>
    ''' A transfer is a document of frmDocInsert whose rows are its two sides (a cash or bank
    ''' payment and a cash receipt or bank slip received). Such a document is a miscellaneous one
    ''' (-50), so it is offered only where those are: rmnuSndInsert is enabled by licence flag 8.
    ''' </summary>
    Private Sub NewTransfer(ByVal Description As String)
        ' The check reads the menu item's state, which Shown sets from the licence string, so
        ' these commands follow the licence without reading strV again.
        If Not rmnuSndInsert.Enabled Then
            MsgBox("این امکان در این ویرایش وجود ندارد", MsgBoxStyle.Critical, gMsgTitle)
            Exit Sub
        End If
        ' The transfer commands differ only in the description that the new document starts with.
        ' The other arguments match those of mnuSndInsert.
        frmDocInsert.MeIni(Me, 0, lblNow.Text, 0, "", Description, "Insert", -50, 0)
    End Sub
    Private Sub mnuFCTCInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFCTCInsert.Click, mnuFCTCInsert.Click
        NewTransfer("انتقال از صندوق به صندوق")
    End Sub
    Private Sub mnuFBTB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFBTB.Click, mnuFBTB.Click
        NewTransfer("انتقال از بانک به بانک")
    End Sub
    Private Sub mnuFBTC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFBTC.Click, mnuFBTC.Click
        NewTransfer("انتقال از بانک به صندوق")
    End Sub
    Private Sub mnuFCTC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFCTC.Click, mnuFCTC.Click
        ' The transfers are miscellaneous documents, so their list is that of those documents.
        If Not rmnuSndInsert.Enabled Then
            MsgBox("این امکان در این ویرایش وجود ندارد", MsgBoxStyle.Critical, gMsgTitle)
            Exit Sub
        End If
        If Not frmDocsM.Created Then frmDocsM.MeIni()
        frmDocsM.BringToFront()
    End Sub
    Private Sub mnuPCheque_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPCheque.Click, mnuPCheque.Click
        ' Together with the Shown reminders, this opens frmPCheque. A reminder that already
        ' started the form leaves Created True, so this click only brings it forward.
        If Not frmPCheque.Created Then frmPCheque.MeIni()
        frmPCheque.BringToFront()
    End Sub
    Private Sub mnuRCheque_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuRCheque.Click, mnuRCheque.Click
        If Not frmRCheque.Created Then frmRCheque.MeIni()
        frmRCheque.BringToFront()
    End Sub
#End Region

#Region " Settings "
    Private Sub mnuUsers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuUsers.Click, mnuUsers.Click
        If Not frmUsers.Created Then frmUsers.MeIni()
        frmUsers.BringToFront()
    End Sub
    Private Sub mnuUInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuUInsert.Click, mnuUInsert.Click
        frmUInsert.Tag = "Insert"
        frmUInsert.MeIni()
    End Sub
    Private Sub mnuParts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuParts.Click, mnuParts.Click
        If Not frmParts.Created Then frmParts.MeIni()
        frmParts.BringToFront()
    End Sub
    Private Sub mnuPtInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPtInsert.Click, mnuPtInsert.Click
        frmPtInsert.Tag = "Insert"
        frmPtInsert.MeIni()
    End Sub
    Private Sub mnuSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuSettings.Click, mnuSettings.Click
        ' The settings form is started on each click; the values SetFormStyles reads take effect
        ' the next time the window is shown.
        frmSettings.MeIni()
    End Sub
    Private Sub mnuCover_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCover.Click, mnuCover.Click
        frmCover.MeIni()
    End Sub
    Private Sub mnuCallerIDSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCallerIDSettings.Click, mnuCallerIDSettings.Click
        ' frmCallerIDSettings makes itself an MDI child in New; it has no MeIni. Cancel and Connect
        ' only hide it, so it is shown each time.
        frmCallerIDSettings.Show()
        frmCallerIDSettings.BringToFront()
    End Sub
#End Region

#Region " Documents and reports "
    Private Sub mnuSndInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuSndInsert.Click, mnuSndInsert.Click
        ' This opens the same -50 document form as NewTransfer, with an empty description.
        frmDocInsert.MeIni(Me, 0, lblNow.Text, 0, "", "", "Insert", -50, 0)
    End Sub
    Private Sub mnuDocs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuDocs.Click, mnuDocs.Click
        If Not frmDocsM.Created Then frmDocsM.MeIni()
        frmDocsM.BringToFront()
    End Sub
    Private Sub mnuBill_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBill.Click, mnuBill.Click
        If Not frmBill.Created Then frmBill.MeIni()
        frmBill.BringToFront()
    End Sub
    Private Sub mnuPDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPDetails.Click, mnuPDetails.Click
        If Not frmPDetails.Created Then frmPDetails.MeIni()
        frmPDetails.BringToFront()
    End Sub
    Private Sub mnuFormalBenefit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFormalBeneit.Click, mnuFormalBenefit.Click
        If Not frmFormalBenefit.Created Then frmFormalBenefit.MeIni()
        frmFormalBenefit.BringToFront()
    End Sub
    Private Sub mnuPerBed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuPerBed.Click, mnuPerBed.Click
        If Not frmPerBed.Created Then frmPerBed.MeIni()
        frmPerBed.BringToFront()
    End Sub
    Private Sub mnuDiscounts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuDiscounts.Click, mnuDiscounts.Click
        If Not frmDiscounts.Created Then frmDiscounts.MeIni()
        frmDiscounts.BringToFront()
    End Sub
    Private Sub mnuCredits_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuCredits.Click, mnuCredits.Click
        If Not frmCredits.Created Then frmCredits.MeIni()
        frmCredits.BringToFront()
    End Sub
    Private Sub mnuBenefit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBenefit.Click, mnuBenefit.Click
        If Not frmBenefit.Created Then frmBenefit.MeIni()
        frmBenefit.BringToFront()
    End Sub
    Private Sub mnuMarketing_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuMarketing.Click, mnuMarketing.Click
        If Not frmMarketing.Created Then frmMarketing.MeIni()
        frmMarketing.BringToFront()
    End Sub
    ''' <summary>
    ''' Deletes every unlocked document through stpD, newest first, so a document that settles an
    ''' older one (a passed or spent cheque) goes before it. Documents that stpD refuses stay.
    ''' </summary>
    Private Sub mnuRemoveAllDocs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuRemoveAllDocs.Click, mnuRemoveAllDocs.Click
        ' The command stops at once unless CYear is True.
        If Not CYear Then Exit Sub
        ' Deleting documents is offered by the documents list, which needs this right.
        If Not RCheck(CLng(lblUName.Tag), 200004, True) Then Exit Sub
        ' DefaultButton2 makes No the preselected answer, so pressing Enter cancels.
        If MsgBox("با انجام اين عمل کليه اسناد حذف خواهد شد" & vbCrLf & vbCrLf & "آيا اين كار انجام شود؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, gMsgTitle) = MsgBoxResult.No Then Exit Sub
        Dim IDs As New List(Of Long)
        ' A null Lock counts as unlocked. The IDs are read in descending order, so stpD meets the
        ' newer documents first.
        Using cmd As New SqlCommand("select ID from Sanad where isnull(Lock,0)=0 order by ID desc", cnnAccounting)
            ' All IDs are read, and the reader is closed, before any deletion starts, because a
            ' SqlConnection allows only one open reader unless multiple active result sets are
            ' enabled.
            Using rd = cmd.ExecuteReader
                While rd.Read
                    IDs.Add(rd("ID"))
                End While
            End Using
        End Using
        MouseWait()
        Dim n As Integer = 0
        For Each i As Long In IDs
            ' Only a positive stpD result is counted. For example, with 10 unlocked documents of
            ' which stpD refuses 2, the message reports 8 documents deleted.
            If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, i, False) > 0 Then n += 1
        Next
        MouseUnWait()
        MsgBox(n & " سند حذف شد", MsgBoxStyle.Information, gMsgTitle)
    End Sub
#End Region

    ''' <summary>
    ''' frmStart connects, checks the licence and signs the user in before the main window
    ''' shows; the collections, today's date and the message timer are then ready for the rest.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ShowDialog blocks until frmStart closes, so the connection and the signed-in user exist
        ' before anything below runs.
        frmStart.ShowDialog()
        ' The window collections are created here, before Shown and the menu handlers call
        ' Contains and Add on them.
        clcInVoices = New Collection
        clcLedger = New Collection
        clcIVH = New Collection
        clcIVHistory = New Collection
        ' The array starts empty so that the first tick can resize it.
        ID = New Long() {}
        ' Shown and the menu handlers read today's date from this label as a yyyy/mm/dd text.
        lblNow.Text = PersianDate.NowDate
        ' The document kinds that the lists and histories name by DID, found by their key.
        LoadData("select DID,Babat from Babat", "Babat", dsAccounting, cnnAccounting)
        ' With DID as the primary key, rows of the Babat table can be looked up with Rows.Find.
        dsAccounting.Tables("Babat").PrimaryKey = {dsAccounting.Tables("Babat").Columns("DID")}
        ' The timer starts last, once the array and the connection it uses are ready.
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Shows the signed-in user; lblUName.Tag carries the user's id for RCheck and the cover.
    ''' </summary>
    Friend Sub UpdateUserInfo()
        lblUName.Text = "کاربر فعال: " & CurrentUser_Text
        ' The Tag keeps the raw user id, while the Text adds the "active user" caption.
        lblUName.Tag = CurrentUser_Value
    End Sub

    ''' <summary>
    ''' Applies the font size and style of the settings to the ribbon's tabs and their items.
    ''' </summary>
    Private Sub SetFormStyles()
        Dim fs As FontStyle = FontStyle.Regular
        ' A stored FontStyle of 1 selects bold, and any other value leaves the font regular.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        ' The font name stays the form's own, and the stored size falls back to the form's current
        ' size.
        Dim f As New Font(Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Font.Size)), fs)
        For Each t In RadRibbonBarTop.CommandTabs
            ' SetSubMenuStyle receives each ribbon tab with the one shared Font.
            SetSubMenuStyle(t, f)
        Next
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        ' btnExit reaches this handler through mnuExit.PerformClick.
        Close()
    End Sub
End Class
