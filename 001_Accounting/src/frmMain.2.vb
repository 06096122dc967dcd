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
        InsertToLog("ورود به سیستم", 0)
        UpdateUserInfo()
        SetFormStyles()
        TopMost = False

        ' A "Demo" suffix on strV calls frmStart.B(False) before any module flags are read.
        If IxneVio.strV.EndsWith("Demo") Then
            frmStart.B(False)
        End If
        ' Each licence flag is one character of strV. Padding to 20 with "0" stops Substring from
        ' throwing on a short string and makes a missing position read as off. The character is
        ' then converted to Boolean, so only digits are accepted: "0" is off and any other digit
        ' is on.
        If IxneVio.strV.PadRight(20, "0").Substring(16, 1) Then
            rmnuFromStorageToStorage.Enabled = True
            rmnuFromStorageToStorageList.Enabled = True
        End If
        If IxneVio.strV.PadRight(20, "0").Substring(7, 1) Then
            rmnuRentals.Visibility = True
            rmnuRental.Visibility = True
        End If
        If IxneVio.strV.PadRight(20, "0").Substring(4, 1) Then
            For Each item As Object In rmnuFormal.Items
                item.Enabled = True
            Next
        End If
        If IxneVio.strV.PadRight(20, "0").Substring(8, 1) Then
            For Each item As Object In rmnuDocGroup.Items
                item.Enabled = True
            Next
        End If
        lblAlarm.Visible = False
        dtp.Value = Now
        ' lblNow.Text must hold at least ten characters, with the year at 0–3, the month at 5–6
        ' and the day at 8–9. Shorter text throws here, before any alert runs.
        dtp.Value.Year = lblNow.Text.Substring(0, 4)
        dtp.Value.Month = lblNow.Text.Substring(5, 2)
        dtp.Value.Day = lblNow.Text.Substring(8, 2)
        'گزارش کارت های امروز منقضی
        If RCheck(CLng(lblUName.Tag), 500, False) AndAlso GetRegistryValue("Settings", "PCAlarm", False) Then
            Using cmd As New SqlCommand
                cmd.CommandText = "SELECT count(SanadID) FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = 
                vewPCheque2.BHID where vewPCheque1.ID not in(select BHID from vewPCheque2)and vewPCheque1.Amount<0 AND RDate >=@FromDate and RDate<=@ToDate"
                cmd.Parameters.AddWithValue("@FromDate", lblNow.Text)
                ' The window covers today through PCDate days ahead, with both ends included. With
                ' the default of 7, that is eight calendar days.
                cmd.Parameters.AddWithValue("@ToDate", dtp.Value.AddDays(CInt(GetRegistryValue("Settings", "PCDate", 7))).ToString)
                cmd.Connection = cnnAccounting
                Dim o = cmd.ExecuteScalar
                ' ExecuteScalar gives Nothing when there is no row and DBNull for a NULL. Both
                ' become 0 so the late-bound "> 0" below does not fail.
                If IsNothing(o) OrElse IsDBNull(o) Then o = 0
                If o > 0 Then
                    frmPCheque.gbxFilter.Visible = False
                    frmPCheque.MeIni()
                    ' The date window here repeats the one in the count query, so both must change
                    ' together or the list will not match the count that opened it.
                    frmPCheque.SQL = String.Format("SELECT vewPCheque1.*,vewPCheque2.* FROM vewPCheque1 LEFT OUTER JOIN vewPCheque2 ON vewPCheque1.ID = vewPCheque2.BHID where vewPCheque1.ID not in(select BHID from vewPCheque2)and vewPCheque1.Amount<0 AND RDate >='{0}' AND RDate <='{1}' AND", lblNow.Text, dtp.Value.AddDays(CInt(GetRegistryValue("Settings", "PCDate", 7))).ToString)
                    frmPCheque.SQL &= " ID NOT IN(select ISNULL(OriginalChequeID,0) from BHistory)"

                    ' The filter is hidden and SQL is built after MeIni and before this refresh,
                    ' so the refresh loads the due-cheque list.
                    frmPCheque.btnRefresh.PerformClick()
                End If
            End Using
        End If
        If RCheck(CLng(lblUName.Tag), 600, False) AndAlso GetRegistryValue("Settings", "RCAlarm", False) Then
            Using cmd As New SqlCommand
                ' RCDate is read once so the count and the list use the same window.
                Dim RCDate = GetRegistryValue("Settings", "RCDate", 7)
                cmd.CommandText = "SELECT count(SanadID) FROM RCheque where ID not IN(select RCID from ORCheque)and RDate >=@FromDate and RDate<=@ToDate"
                cmd.Parameters.AddWithValue("@FromDate", lblNow.Text)
                cmd.Parameters.AddWithValue("@ToDate", dtp.Value.AddDays(CInt(RCDate)).ToString)
                cmd.Connection = cnnAccounting
                Dim o = cmd.ExecuteScalar
                If IsNothing(o) OrElse IsDBNull(o) Then o = 0
                If o > 0 Then
                    Dim str = String.Format("SELECT vewRCheque1.*,vewRCheque2.* FROM vewRCheque1 LEFT OUTER JOIN vewRCheque2 ON vewRCheque1.ID = vewRCheque2.RCID where RDate >='{0}' and RDate<='{1}'", lblNow.Text, dtp.Value.AddDays(CInt(RCDate)).ToString)
                    frmRCheque.MeIni(str)
                End If
            End Using
        End If
        ' Unlike the two cheque alerts, this one has no RCheck permission gate. It depends only on
        ' the registry setting.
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
                    ' This is appended to whatever SQL MeIni left, so it must run after MeIni and
                    ' before the refresh. The default window is 3 days.
                    frmCredits.SQL &= " and RDate >='" & lblNow.Text & "' and RDate<='" & dtp.Value.AddDays(GetRegistryValue("Settings", "BBDate", 3)).ToString & "' and Amount>0"
                    frmCredits.btnRefresh.PerformClick()
                End If
            End Using
        End If

        ' Any failure to load the cover image is swallowed, and the form keeps its default
        ' background.
        Try
            ' The cover path is stored per user, keyed by the user id in lblUName.Tag.
            pbxMain.ImageLocation = GetRegistryValue("Cover", "Path" & lblUName.Tag, Application.StartupPath & "\start-up logo 2.jpg")
            pbxMain.Load()
            BackgroundImage = pbxMain.Image
            ' The value is used as an ImageLayout. The default 2 is Center.
            BackgroundImageLayout = Val(GetRegistryValue("Cover", "Style" & lblUName.Tag, 2))
            DocumentContainer1.BackgroundImage = pbxMain.Image
            DocumentContainer1.BackgroundImageLayout = BackgroundImageLayout
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The toolbar buttons forward to the menu items, so each action has a single handler.
    ''' </summary>
    Private Sub btnInFact_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnInFact.Click
        mnuInFact.PerformClick()
    End Sub
    Private Sub btnOutFact_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnOutFact.Click
        mnuOutFact.PerformClick()
    End Sub
    Private Sub btnHInsert_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnHInsert.Click
        mnuHInsert.PerformClick()
    End Sub
    Private Sub btnEqInsert_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnEqInsert.Click
        mnuEqInsert.PerformClick()
    End Sub
    Private Sub btnFInsert_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnFInsert.Click
        mnuFInsert.PerformClick()
    End Sub
    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCash.Click
        mnuCashs.PerformClick()
    End Sub
    Private Sub btnBank_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBank.Click
        mnuBanks.PerformClick()
    End Sub
    Private Sub btnGood_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnGood.Click
        mnuGoods.PerformClick()
    End Sub
    Private Sub btnPerson_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPerson.Click
        mnuPersons.PerformClick()
    End Sub
    Private Sub btnPCheque_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnPCheque.Click
        mnuPCheque.PerformClick()
    End Sub
    Private Sub btnRCheque_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnRCheque.Click
        mnuRCheque.PerformClick()
    End Sub
    Private Sub btnBenefit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBenefit.Click
        mnuBenefit.PerformClick()
    End Sub
    Private Sub mnuBought_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuBought.Click, mnuBought.Click
        ' Only one frmIVH is kept, under key "-1". RCheck 200001 is tested only when a new one is
        ' about to open.
        If clcIVH.Contains(-1) Then
            clcIVH.Item("-1").BringToFront()
            Exit Sub
        End If
        If Not RCheck(CLng(lblUName.Tag), 200001, True) Then Exit Sub
        Dim f As New frmIVH
        f.Tag = -1
        ' The form is registered only when MeIni returns True.
        If f.MeIni(frmIVH.GroupBy.Good) Then clcIVH.Add(f, -1)
    End Sub
    Private Sub mnuSanad_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuSanad.Click, rmnuSanad.Click
        ' The single-window forms below open once through MeIni. Later clicks only bring them to
        ' the front.
        If Not frmDocs.Created Then frmDocs.MeIni()
        frmDocs.BringToFront()
    End Sub
    Private Sub mnuUserLogs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuUserLogs.Click, mnuUserLogs.Click
        If Not frmLogs.Created Then frmLogs.MeIni()
        frmLogs.BringToFront()
    End Sub
    Private Sub mnuInvoiceQ_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles rmnuInvoiceQ.Click, mnuInvoiceQ.Click
        Dim f As New frmInVoiceFF2
        If IVCollection.Contains(-2) Then
            ' When strV position 9 is "1", more quick-sale invoices may open. Only the first is
            ' stored under "-2", and the rest are counted in OFCounter.
            If strV.PadRight(20, "0").Substring(9, 1) <> 1 Then
                MsgBox("فاکتور فروش سریع از قبل باز بوده است", vbInformation, "حسابداری فارس")
                IVCollection.Item("-2").BringToFront()
                Exit Sub
            Else
                f.pnlTop.Tag = -2
                f.Tag = "Insert"
                If f.MeIni(0, 0) Then OFCounter += 1
            End If
        Else
            frmInVoiceFF2.pnlTop.Tag = -2
            If frmInVoiceFF2.MeIni(0, 0) Then
                IVCollection.Add(frmInVoiceFF2, -2)
                ' The counter restarts at 1 when the stored instance is created.
                OFCounter = 1
                frmInVoiceFF2.Tag = "Insert"
            End If
        End If

    End Sub
    Private Sub mnuOutFactP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuOutFactP.Click, mnuOutFactP.Click
        If IVCollection.Contains("-2P") Then
            If strV.PadRight(20, "0").Substring(9, 1) <> 1 Then

                ' If the open pre-invoice is still in "Insert" mode, it is brought to the front
                ' without a message.
                If IVCollection.Item("-2P").Tag <> "Insert" Then
                    MsgBox("پیش فاکتور فروش از قبل باز بوده است", vbInformation, "حسابداری فارس")
                End If
                IVCollection.Item("-2P").BringToFront()

                Exit Sub
            Else
                ' With the multi-window flag on, a new pre-invoice opens only while the stored one
                ' is in "Insert" mode. Extra instances are counted in OFPCounter and never stored.
                If IVCollection.Item("-2P").Tag <> "Insert" Then
                    MsgBox("پیش فاکتور فروش از قبل باز بوده است", vbInformation, "حسابداری فارس")
                    IVCollection.Item("-2P").BringToFront()

                Else
                    Dim f As New frmInVoiceFF

                    f.pnlTop.Tag = -2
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
            If f.MeIni(0, 0) Then

                ' Only this first instance is kept under "-2P".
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
        ' MeIni runs on every click, with no Created check.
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

        frmNewYear.MeIni()

    End Sub
    Private Sub mnuFTInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rmnuFTInsert.Click, mnuFTInsert.Click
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
        ' There is one ledger window per type, keyed by the enum name.
        If clcLedger.Contains(frmLedger.Type.Cash.ToString) Then
            clcLedger.Item(frmLedger.Type.Cash.ToString).BringToFront()
            Exit Sub
        End If

        Dim f As New frmLedger
        ' The form is added to the collection before MeIni runs, so the key is held whatever MeIni
        ' does.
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
        If Not frmMessages.Created Then frmMessages.MeIni(True)
        frmMessages.BringToFront()
    End Sub

    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles tmr.Tick
        ' This matches messages for today and the current minute in 24-hour "HH:mm" form. Ticks
        ' that fall within the same minute see the same rows again.
        If Not LoadDataTimer("select * from Messages where MDate='" & lblNow.Text & "' and MTime='" & Format(Now, "HH:mm") & "'", "Timer", dsAccounting, cnnAccounting, True) Then Exit Sub
        ' ID grows by the number of rows found, and Counter is the next free slot. ID must already
        ' be an array here, or ID.Length throws.
        Array.Resize(ID, ID.Length + dsAccounting.Tables("Timer").Rows.Count)
        For Each r As DataRow In dsAccounting.Tables("Timer").Rows
            ID(Counter) = r("ID")
            Counter += 1
            ' When several messages fire together, nfy.Tag keeps only the last ID, and each
            ' balloon replaces the one before it.
            nfy.Tag = r("ID")
            nfy.Visible = True
            nfy.BalloonTipText = "شما یک پیام جدید دارید"
            nfy.BalloonTipTitle = "پیام"
            ' The 30000 ms timeout is 30 seconds. Windows may clamp it.
            nfy.ShowBalloonTip(30000)
        Next
    End Sub

    ''' <summary>
    ''' frmStart connects, checks the licence and signs the user in before the main window
    ''' shows; the collections, today's date and the message timer are then ready for the rest.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frmStart.ShowDialog()
        clcInVoices = New Collection
        clcLedger = New Collection
        clcIVH = New Collection
        clcIVHistory = New Collection
        ID = New Long() {}
        lblNow.Text = PersianDate.NowDate
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Shows the signed-in user; lblUName.Tag carries the user's id for RCheck and the cover.
    ''' </summary>
    Friend Sub UpdateUserInfo()
        lblUName.Text = "کاربر فعال: " & CurrentUser_Text
        lblUName.Tag = CurrentUser_Value
    End Sub

    ''' <summary>
    ''' Applies the font size and style of the settings to the ribbon's tabs and their items.
    ''' </summary>
    Private Sub SetFormStyles()
        Dim fs As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        Dim f As New Font(Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Font.Size)), fs)
        For Each t In RadRibbonBarTop.CommandTabs
            SetSubMenuStyle(t, f)
        Next
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub
End Class
