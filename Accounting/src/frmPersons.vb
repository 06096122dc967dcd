' Browses person records in a grid, filters them, and can also serve as a modal picker that
' returns the chosen row with DialogResult.OK. MeIni loads the name and group lookup lists and
' restores saved options. btnOK_Click turns the filter panel into a WHERE clause and stores it in
' SQL, and btnRefresh_Click runs that query and fills the grid row by row, optionally working out
' each person's debit or credit balance at a chosen date. dgv_RowsAdded keeps the txtBed and
' txtBes totals in step as rows are inserted. Print and SMS actions then read their values back
' from the grid cells by column name.
Imports System.Data.SqlClient

Friend Class frmPersons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the last query built by btnOK_Click, and btnRefresh_Click re-runs it, so the filters
    ''' only change when OK is pressed.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' Shared dataset for the tables "Persons", "PName", "PGroups" and "prs"; several handlers look
    ''' these up by name, and it is disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' True when the form is used as a picker: Space or a double-click then closes it with OK, and
    ''' the running totals and saved options are skipped.
    ''' </summary>
    Dim IsModal = False
    ''' <summary>
    ''' Last trimmed text typed into cboPName, kept by KeyUp so DropDownClosed can put it back when
    ''' the list closes with nothing selected.
    ''' </summary>
    Dim PNameTxt = String.Empty
    ''' <summary>
    ''' Default constructor: the form opens as a normal MDI child of frmMain.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        MeIni()
    End Sub

    ''' <summary>
    ''' Picker constructor: IsModal must be set before MeIni, because MeIni uses the flag to choose
    ''' between a centered dialog and an MDI child.
    ''' </summary>
    Public Sub New(showModal As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        IsModal = showModal
        MeIni(showModal)
    End Sub
    Private Sub MeIni(Optional ByVal showModal As Boolean = False)
        ' If RCheck fails, the rest of the setup is skipped, leaving the lookups empty and the
        ' saved options unapplied.
        If Not RCheck(CurrentUser_Value, 10, True) Then Exit Sub
        InsertToLog("مشاهده ی اشخاص", TrackerType.Abdehkar)
        ' strV is padded with "0" to 20 characters so the Substring calls can't run past the end;
        ' each position is converted to a Boolean, so "1" turns a feature on, and a short string
        ' reads as off.
        If strV.PadRight(20, "0").Substring(14, 1) Then btnSms.Enabled = True
        If strV.PadRight(20, "0").Substring(17, 1) Then btnOpticalProps.Visible = True
        If showModal Then
            StartPosition = FormStartPosition.CenterScreen
        Else
            ' Only the non-modal form becomes an MDI child and restores its saved layout; a modal
            ' picker is just centered on the screen.
            MdiParent = frmMain
            FormSettings(Me, False, 0)
        End If
        GridSettings(dgv, False)
        mskIDate.SelectedDate = frmMain.lblNow.Text
        ' The person-filter setting is kept in the combo's Tag; a non-blank value later also turns
        ' on typed filtering of the name list.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        ' If either lookup fails to load, setup stops here, so the saved check-box states below
        ' are not restored.
        If Not FillcboPName(cboPName.Tag) Then Exit Sub
        If Not FillcboPGName() Then Exit Sub
        ' Index 0 of cboDescription is the "contains" choice that btnOK_Click checks for; any
        ' other index gives a "not like" match.
        cboDescription.SelectedIndex = 0
        chkBedBes.Checked = GetRegistryValue(Name, chkBedBes.Name, False)
        chkBed.Checked = GetRegistryValue(Name, chkBed.Name, True)
        chkBes.Checked = GetRegistryValue(Name, chkBes.Name, True)
        ' The TextUpdate handler is attached here, not through a Handles clause, so the name list
        ' is narrowed as you type only when the filter setting is present.
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then
            AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        End If
        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)
    End Sub
    Private Sub frmPersons_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Counterpart of the FormSettings and GridSettings calls in MeIni, made here with the flag
        ' set to True.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub
    Private Sub dgvPersons_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' In picker mode a double-click acts like pressing Space and accepts the current row;
        ' otherwise it opens the person's history, and RowIndex -1 (the header row) is ignored.
        If IsModal Then
            dgv_KeyDown(Nothing, New KeyEventArgs(Keys.Space))
        Else
            If e.RowIndex >= 0 Then btnPHistory_Click(btnPHistory, New EventArgs)
        End If
    End Sub

    Private Sub dgvPersons_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        ' Radif is run again after every header click, since sorting reorders the rows.
        Radif(dgv, False)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ' The entry form is opened in insert mode with code 0, so no existing person is loaded.
        frmPInsert.MeIni(Me, TriAction.Insert, 0)
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' A picker caller has to see Cancel, not OK, when the form is closed this way.
        If IsModal Then DialogResult = DialogResult.Cancel
        Close()
    End Sub
    Private Sub txtCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtFax_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtFName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtHAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtHTel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtMTel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtSAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtSTel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    ''' <summary>
    ''' Enter handling runs first, and then only digits are let through to the code box.
    ''' </summary>
    Private Sub txtCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtHAddress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtHTel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtMTel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtSAddress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtSTel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGroupName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Editing needs a selected row, because the entry form works on the current selection.
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        frmPInsert.MeIni(Me, TriAction.Update, 0)
    End Sub

    Private Sub txtCredit_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtCredit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        ' The credit box also accepts a decimal point, unlike the code box.
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtCredit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnPHistory_Click(sender As Object, e As EventArgs) Handles btnPHistory.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' The history form is only initialized when it does not exist yet; if it is already open
        ' it is just brought to the front, still showing the person it was opened for.
        If Not frmPHistory.Created Then frmPHistory.MeIni(dgv.SelectedRows.Item(0).Cells("Code").Value)
        frmPHistory.BringToFront()
    End Sub

    Private Sub dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv.KeyDown
        ' Space ends the form only in picker mode; the caller then reads the selected row.
        If Not IsModal Then Exit Sub
        If e.KeyCode = Keys.Space Then
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 in the grid opens the same search dialog as the search button.
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    ''' <summary>
    ''' Builds the query from the filter panel; each condition ends with " and" so the tail can be
    ''' trimmed once at the end. It is Public and ends by calling btnRefresh_Click, which runs the
    ''' result.
    ''' </summary>
    Public Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The balance date is only checked when balances are being calculated, since that is the
        ' only place it is used.
        If chkBedBes.Checked AndAlso Not CheckDate(mskIDate) Then Exit Sub
        SQL = "SELECT Persons.ID,Code,Caption,PName,HTel,STel,MTel,Fax,HAddress,SAddress,Credit,MtPercent,Persons.Description,PGID,Active,IsDriver,Persons.FiCode,ISNULL(BirthDate,'')BirthDate,ISNULL(NickName,'')NickName,ISNULL(CompanyName,'')CompanyName,ISNULL(BusinessTitle,'')BusinessTitle,ISNULL(EconomicCode,'')EconomicCode,ISNULL(PostalCode,'')PostalCode,ISNULL(NationalCode,'')NationalCode,ISNULL(AccountNo,'')AccountNo,ISNULL(ShabaNo,'')ShabaNo,ISNULL(ATMCardNo,'')ATMCardNo,ISNULL(DiscountPercent,0)DiscountPercent,PGroups.PGName " &
                  "FROM Persons LEFT OUTER JOIN PGroups ON Persons.PGID = PGroups.ID " &
                  "WHERE"
        ' The active and inactive check boxes are never both clear, because their handlers
        ' re-check the other; unchecking Active gives "Active=0", unchecking InActive gives
        ' "Active=1", and both checked adds no condition.
        If Not chkActive.Checked Then
            SQL &= " Active=0 and"
        ElseIf Not chkInActive.Checked Then
            SQL &= " Active=1 and"
        End If
        If chkIsDriver.Checked Then
            SQL &= " IsDriver=1 and"
        End If
        ' With no list item selected, the typed text is a substring match on the name with quotes
        ' doubled, so typing Ali gives "PName like N'%Ali%'"; a selected item is matched exactly
        ' by Code.
        If Not String.IsNullOrWhiteSpace(cboPName.Text) Then
            If cboPName.SelectedValue Is Nothing Then
                SQL &= " Persons.PName like N'%" & cboPName.Text.Trim.Replace("'", "''") & "%' and"
            Else
                SQL += " Persons.Code = " & cboPName.SelectedValue & " and"
            End If
        End If
        If Not String.IsNullOrWhiteSpace(txtDescription.Text.Trim) Then
            If cboDescription.SelectedIndex = 0 Then
                SQL &= " Persons.Description like N'%" & txtDescription.Text.Trim.Replace("'", "''") & "%' and"
            Else
                SQL &= " Persons.Description Not like N'%" & txtDescription.Text.Trim.Replace("'", "''") & "%' and"
            End If
        End If
        Dim fromValue As Decimal, toValue As Decimal
        ' A range is used only when both bounds are non-blank and parse. The invariant culture
        ' makes the SQL number use "." whatever the locale, so "1,500,000" is sent as 1500000.
        If Not String.IsNullOrWhiteSpace(txtFCredit.Text) AndAlso Not String.IsNullOrWhiteSpace(txtTCredit.Text) AndAlso
           TryParseNumber(txtFCredit.Text, fromValue) AndAlso TryParseNumber(txtTCredit.Text, toValue) Then
            SQL &= " Credit>=" & fromValue.ToString(Globalization.CultureInfo.InvariantCulture) &
                   " and Credit<=" & toValue.ToString(Globalization.CultureInfo.InvariantCulture) & " and"
        End If
        ' fromValue and toValue are reused here; the credit values no longer matter once their SQL
        ' text has been appended.
        If Not String.IsNullOrWhiteSpace(txtFMtPercent.Text) AndAlso Not String.IsNullOrWhiteSpace(txtTMtPercent.Text) AndAlso
           TryParseNumber(txtFMtPercent.Text, fromValue) AndAlso TryParseNumber(txtTMtPercent.Text, toValue) Then
            SQL &= " MtPercent>=" & fromValue.ToString(Globalization.CultureInfo.InvariantCulture) &
                   " and MtPercent<=" & toValue.ToString(Globalization.CultureInfo.InvariantCulture) & " and"
        End If
        ' The placeholder row from FillcboPGName has a null ID, so choosing it adds no group
        ' condition.
        If Not IsDBNull(cboPGName.SelectedValue) Then
            SQL &= " PGID=" & cboPGName.SelectedValue.ToString & " and"
        End If
        If mskBirthDate.Enabled Then
            ' This is the last condition and has no trailing " and"; the Like with a leading %
            ' matches stored birth dates that end with the selected date text.
            SQL = SQL & " BirthDate Like '%" & mskBirthDate.SelectedDate.Trim & "'"
        End If
        ' Strips a trailing " and" (4 characters), and then a bare " WHERE" (6 characters) if no
        ' condition was added at all, so "... WHERE and" can't happen and an empty filter gives a
        ' plain SELECT.
        If LCase(SQL).EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If LCase(SQL).EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        SQL &= " ORDER BY Persons.ID"
        ' Only the normal browser saves the balance options; a picker leaves the user's saved
        ' choices alone.
        If Not IsModal Then
            SetRegistryValue(Name, chkBedBes.Name, chkBedBes.Checked, Microsoft.Win32.RegistryValueKind.String)
            SetRegistryValue(Name, chkBed.Name, chkBed.Checked, Microsoft.Win32.RegistryValueKind.String)
            SetRegistryValue(Name, chkBes.Name, chkBes.Checked, Microsoft.Win32.RegistryValueKind.String)
        End If
        ' dgv.Tag holds a caption describing the balance mode, and printing and logging pass it
        ' on. The later checks override it when only one side is shown; chkBed and chkBes can
        ' never both be clear.
        If chkBedBes.Checked Then
            dgv.Tag = "محاسبه بدهکاری و بستانکاری در تاریخ " & mskIDate.SelectedDate
        Else
            dgv.Tag = "بدهکاری و بستانکاری اشخاص محاسبه نشده است"
        End If
        If chkBedBes.Checked AndAlso Not chkBed.Checked Then
            dgv.Tag = "محاسبه بستانکاری در تاریخ " & mskIDate.SelectedDate
        End If
        If chkBedBes.Checked AndAlso Not chkBes.Checked Then
            dgv.Tag = "محاسبه بدهکاری در تاریخ " & mskIDate.SelectedDate
        End If
        ' The query is run through btnRefresh_Click so that Refresh and OK share a single loading
        ' path.
        btnRefresh_Click(sender, New EventArgs)
    End Sub


    Private Function TryParseNumber(text As String, ByRef value As Decimal) As Boolean
        ' Thousands separators are removed before parsing, so "12,345.5" gives 12345.5; Number
        ' style also accepts a sign and surrounding spaces.
        Return Decimal.TryParse(text.Replace(",", "").Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, value)
    End Function

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' If loading fails, the grid and totals are left as they were, because they are only
        ' cleared after a successful load.
        If Not LoadData(SQL, "Persons", ds, cnnAccounting, True) Then Exit Sub
        MouseWait()
        dgv.Rows.Clear()
        ' Totals are reset before the rows are inserted, because dgv_RowsAdded adds each new row
        ' onto the current text.
        txtBed.Clear()
        txtBes.Clear()
        For Each r As DataRow In ds.Tables("Persons").Rows
            Dim BedPrice As Object = 0.0, BesPrice As Object = 0.0
            ' With balances on, each person's signed sum of Credit.Amount up to the chosen date is
            ' fetched with one query per row.
            If chkBedBes.Checked Then
                Dim smm As Object = Nothing
                Using c As New SqlCommand
                    c.CommandText = String.Format("select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<='{0}' and Credit.PID={1}", mskIDate.SelectedDate, r.Item("ID"))
                    c.Connection = cnnAccounting
                    smm = c.ExecuteScalar
                End Using
                ' A person with no credit rows gets a null sum, which is treated as zero.
                If IsNothing(smm) OrElse IsDBNull(smm) Then smm = 0.0
                smm = Math.Round(smm)
                ' The rounded sum decides the side and whether the row is kept. For example
                ' -2500.4 rounds to -2500 and, if chkBes is checked, is shown as 2500 under Bes; 0
                ' is kept only when chkZero is checked. Any row that fails these tests is skipped
                ' with Continue For.
                If (chkZero.Checked AndAlso smm = 0) OrElse (chkBed.Checked AndAlso smm > 0) OrElse (chkBes.Checked AndAlso smm < 0) Then
                    If smm < 0 Then
                        BesPrice = Math.Abs(smm)
                    Else
                        BedPrice = smm
                    End If
                Else
                    Continue For
                End If
            End If
            Dim IDate = ""
            ' Gets the latest IDate of this person's Sanad rows with DID=-2 and shows it in the
            ' last grid column. It uses the shared Cmd object rather than a local command.
            Cmd.CommandText = String.Format("select max(IDate) from Sanad where DID=-2 and PID='{0}' ", r("ID"))
            Cmd.Connection = cnnAccounting
            ' When no row matches, MAX returns DBNull, whose ToString is an empty string, so the
            ' cell stays blank.
            IDate = Cmd.ExecuteScalar.ToString
            If IsNothing(IDate) OrElse IsDBNull(IDate) Then IDate = ""
            ' The values must follow the grid's column order. The first value is a running row
            ' number, FiCode is shown 1-based after a fixed caption, and every insert raises
            ' dgv_RowsAdded, which updates the totals.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, r("Code"), r("Caption"), r("PName"), r("NickName"), BedPrice, BesPrice, r("CompanyName"), r("BusinessTitle"), r("EconomicCode"), r("PostalCode"), r("NationalCode"), r("AccountNo"), r("ShabaNo"), r("ATMCardNo"), r("HTel"), r("STel"), r("MTel"), r("Fax"), r("HAddress"), r("SAddress"), r("Credit"), r("Description"), r("PGName").ToString, "فی فروش" & (r("FiCode") + 1), r("MtPercent"), r("DiscountPercent"), r("Active"), r("BirthDate"), r("ID"), r("IsDriver"), IDate)
        Next
        ' A picker selects and scrolls to the first row and focuses the grid, so Space accepts it
        ' straight away.
        If IsModal Then
            dgv.MultiSelect = False
            If dgv.RowCount > 0 Then
                dgv.FirstDisplayedScrollingRowIndex = dgv.Rows(0).Index
                dgv.Rows(0).Selected = True
            End If
            dgv.Focus()
        End If
        ' Hides the filter panel, which also re-enables the toolbar and the bottom panel through
        ' VisibleChanged.
        btnCancel_Click(Nothing, Nothing)
        MouseUnWait()
    End Sub

    Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs)
        cboPName.Enabled = (sender.Checked)
        ' Not on a Boolean gives the index: checked means Not True = False = 0 (first item), and
        ' unchecked means Not False = True = -1 (no selection).
        cboPName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub chkDescription_CheckedChanged(sender As Object, e As EventArgs)
        cboDescription.Enabled = sender.Checked
        txtDescription.Enabled = sender.Checked
        cboDescription.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub chkCredit_CheckedChanged(sender As Object, e As EventArgs)
        txtFCredit.Enabled = sender.Checked
        txtTCredit.Enabled = sender.Checked
    End Sub

    Private Sub chkPGName_CheckedChanged(sender As Object, e As EventArgs)
        cboPGName.Enabled = sender.Checked
        ' Setting an index on an empty list would throw, so the list is checked first; the index
        ' comes from the same Boolean trick, 0 or -1.
        If cboPGName.Items.Count > 0 Then cboPGName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub txtFCredit_GotFocus(sender As Object, e As EventArgs) Handles txtFCredit.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtFCredit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFCredit.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFMtPercent_GotFocus(sender As Object, e As EventArgs) Handles txtFMtPercent.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtFMtPercent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFMtPercent.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFCredit_TextChanged(sender As Object, e As EventArgs) Handles txtFCredit.TextChanged,
                                                                                txtFMtPercent.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtTCredit_GotFocus(sender As Object, e As EventArgs) Handles txtTCredit.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtTCredit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTCredit.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTMtPercent_GotFocus(sender As Object, e As EventArgs) Handles txtTMtPercent.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtTMtPercent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTMtPercent.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTCredit_TextChanged(sender As Object, e As EventArgs) Handles txtTCredit.TextChanged,
                                                                                 txtTMtPercent.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter panel is open, the rest of the form is disabled and Escape closes only
        ' the panel; once it is hidden, Escape closes the form again.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Center(sender, sender.Parent)
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' The "prs" table is set up from Name|Type pairs, and the rows below are added to
        ' ds.Tables("prs"), so the two lists must match in order.
        PrintTable(ds, "prs", {"Code|Int64", "Caption|String", "PName|String", "Bed|String", "Bes|String", "HTel|String", "STel|String", "MTel|String", "Fax|String", "HAddress|String", "SAddress|String", "Credit|String", "Description|String", "PGName|String", "InvoiceD|String"})
        ' "All rows" means every visible row, and the other menu item takes visible rows that are
        ' also selected. Commas are removed before Val because Val stops at the first comma, so
        ' Val("1,234") is 1. Format then regroups the value, so 1234567.5 prints as "1,234,567.5".
        If sender Is mnuAllRows Then
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible Then ds.Tables("prs").Rows.Add(r.Cells("Code").Value.ToString.Replace(",", ""), r.Cells("Caption").Value.ToString, r.Cells("PName").Value, Format(Val(r.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(r.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("HTel").Value, r.Cells("STel").Value, r.Cells("MTel").Value, r.Cells("Fax").Value, r.Cells("HAddress").Value, r.Cells("SAddress").Value, Format(Val(r.Cells("Credit").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value, r.Cells("PGName").Value, r.Cells("InvoiceD").Value)
            Next
        Else
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible AndAlso r.Selected Then ds.Tables("prs").Rows.Add(r.Cells("Code").Value.ToString.Replace(",", ""), r.Cells("Caption").Value.ToString, r.Cells("PName").Value, Format(Val(r.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(r.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("HTel").Value, r.Cells("STel").Value, r.Cells("MTel").Value, r.Cells("Fax").Value, r.Cells("HAddress").Value, r.Cells("SAddress").Value, Format(Val(r.Cells("Credit").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("Description").Value, r.Cells("PGName").Value, r.Cells("InvoiceD").Value)
            Next
        End If
        Dim cnnSB As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim dbDir = IO.Path.GetDirectoryName(cnnSB.AttachDBFilename)
        ' Drops the last five characters of the database folder and appends \Reports; for example
        ' C:\App\Data becomes C:\App, and reports are read from C:\App\Reports.
        dbDir = dbDir.Substring(0, dbDir.Length - 5)
        ' The report gets the current totals, the balance-mode caption from dgv.Tag and the date
        ' shown on the main form as query-string style parameters.
        frmCReporting.Reporting(dbDir & "\Reports", "prs", ds.Tables("prs"), "Bed=" & txtBed.Text & "&Bes=" & txtBes.Text & "&Filter=" & CStr(dgv.Tag) & "&IDate=" & frmMain.lblNow.Text, New DataTable() {})
        InsertToLog("چاپ  " & Text & " " & dgv.Tag, TrackerType.Abdehkar)
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtBed.TextChanged,
                                                                             txtBes.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Pickers keep no totals. Otherwise each inserted row's Bed and Bes are added to the text
        ' boxes, with commas removed first because the boxes hold grouped digits.
        If IsModal Then Exit Sub
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
        SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub chkBed_CheckedChanged(sender As Object, e As EventArgs) Handles chkBed.CheckedChanged
        ' Unchecking one side re-checks the other, so at least one of Bed and Bes is always on.
        If Not sender.Checked Then chkBes.Checked = Not sender.Checked
    End Sub

    Private Sub chkBes_CheckedChanged(sender As Object, e As EventArgs) Handles chkBes.CheckedChanged
        If Not sender.Checked Then chkBed.Checked = Not sender.Checked
    End Sub

    Private Sub chkBedBes_CheckedChanged(sender As Object, e As EventArgs) Handles chkBedBes.CheckedChanged
        ' The side, zero and date options only apply while balances are being calculated.
        chkBed.Enabled = sender.Checked
        chkBes.Enabled = sender.Checked
        chkZero.Enabled = sender.Checked
        mskIDate.Enabled = sender.Checked
    End Sub

    Private Sub ckkMtPercent_CheckedChanged(sender As Object, e As EventArgs)
        txtFMtPercent.Enabled = sender.Checked
        txtTMtPercent.Enabled = sender.Checked
    End Sub

    Private Sub btnEqInset_Click(sender As Object, e As EventArgs) Handles btnEqInset.Click
        ' The equipment form is opened for the selected person's code, or for 0 when no row is
        ' selected.
        frmEqInsert.Tag = "Insert"
        If dgv.SelectedRows.Count < 1 Then
            frmEqInsert.MeIni(0)
        Else
            frmEqInsert.MeIni(dgv.SelectedRows.Item(0).Cells("Code").Value)
        End If
    End Sub

    Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged
        ' Keeps at least one of Active and InActive checked, which the filter logic in btnOK_Click
        ' relies on.
        If Not sender.Checked Then chkInActive.Checked = True
    End Sub

    Private Sub chkInActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkInActive.CheckedChanged
        If Not sender.Checked Then chkActive.Checked = True
    End Sub

    Private Sub cboDescription_GotFocus(sender As Object, e As EventArgs) Handles cboDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPGName_GotFocus(sender As Object, e As EventArgs) Handles cboPGName.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboPGName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPGName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkActive_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkActive.KeyPress, chkIsDriver.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBed_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBed.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBedBes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBedBes.KeyPress
        ' When balances are off, Enter jumps straight to the name filter and skips the disabled
        ' balance controls; Asc 13 is the Enter key.
        If sender.Checked Then
            FocusNextControl(sender.Parent, sender, e)
        Else
            If Asc(e.KeyChar) = 13 Then cboPName.Focus()
        End If
    End Sub

    Private Sub chkBes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBes.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkCredit_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkDescription_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkInActive_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkInActive.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkMtPercent_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_GotFocus1(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescription.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskIDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Collects non-blank mobile numbers into a single-column table. "All" walks every grid row,
    ''' including hidden ones, unlike printing, and the other item walks the selected rows. If no
    ''' number is found, nothing opens.
    ''' </summary>
    Private Sub mnuSmsAll_Click(sender As Object, e As EventArgs) Handles mnuSmsAll.Click, mnuSmsSelected.Click
        Dim dt As New DataTable
        dt.Columns.Add("No", GetType(String))
        If sender Is mnuSmsAll Then
            For Each r As DataGridViewRow In dgv.Rows
                If Not String.IsNullOrWhiteSpace(Convert.ToString(r.Cells("MTel").Value)) Then
                    dt.Rows.Add(r.Cells("MTel").Value)
                End If

            Next
        Else
            For Each r As DataGridViewRow In dgv.SelectedRows
                If Not String.IsNullOrWhiteSpace(Convert.ToString(r.Cells("MTel").Value)) Then
                    dt.Rows.Add(r.Cells("MTel").Value)
                End If
            Next
        End If
        If dt.Rows.Count < 1 Then Exit Sub
        Using Sms As New frmSydevioSms(dt, 1)
            Sms.ShowDialog()
        End Using
    End Sub

    Private Sub chkBirthDate_CheckedChanged(sender As Object, e As EventArgs)
        mskBirthDate.Enabled = sender.Checked
        If sender.Checked = False Then
            ' The date is kept in Tag while the box is disabled, so it can be put back when the
            ' box is checked again.
            mskBirthDate.Tag = mskBirthDate.SelectedDate
            mskBirthDate.DateTime = Nothing
        Else
            If mskBirthDate.Tag IsNot Nothing Then
                mskBirthDate.SelectedDate = mskBirthDate.Tag.ToString
            End If
        End If
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        frmImport.MeIni(Me)
    End Sub

    Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        ' Numeric text is left alone, because KeyDown resolves it as a code; other text that
        ' matches no item is put back after the dropdown clears it.
        If IsNumeric(PNameTxt) Then Exit Sub
        If cboPName.SelectedItem Is Nothing Then
            cboPName.SelectedIndex = -1
            cboPName.Text = PNameTxt
        End If
    End Sub

    Private Sub cboPName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
        PNameTxt = cboPName.Text.Trim
    End Sub

    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' Typing opens the list so matches show as the user types.
        If IsTypingKey(e.KeyCode) Then
            sender.DroppedDown = True
        End If
    End Sub

    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If Not e.KeyCode = Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        If Not String.IsNullOrWhiteSpace(sender.Text) Then
            cboPName.Text = cboPName.Text.Trim
            ' Numeric text with no selection is treated as a person code. The full list is
            ' restored first because a filtered view may not hold that code; for example "125"
            ' selects the person whose Code is 125. If there is none, the text is kept and
            ' btnOK_Click then uses it as a name match.
            If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text) Then
                Dim c = cboPName.Text
                If Not cboPName.DataSource Is ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
                cboPName.SelectedValue = CLng(Val(c))
                If cboPName.SelectedValue Is Nothing Then cboPName.Text = c
            End If
        End If
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        ' The list is filtered only after a ValueMember has been set, that is, once the data
        ' source is bound.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim s = cboPName.Text
        If Not String.IsNullOrWhiteSpace(s) Then
            ' Narrows the list to names containing the typed text, with LIKE special characters
            ' escaped. If nothing matches, the full list is restored, so the dropdown is never
            ' empty.
            Dim dv As New DataView(ds.Tables("PName")) With {.RowFilter = String.Format("PName LIKE '%{0}%'", EscapeLike(s))}
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, "PName", "Code", True)
            Else
                If Not cboPName.DataSource Is ds.Tables("PName") Then RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If
        ' Rebinding the data source changes the text, so the typed text is put back and the caret
        ' moved to the end for continued typing.
        cboPName.Text = s
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPName(Optional ByVal FilterColName As String = Nothing) As Boolean
        ' Loads every person's name, code and description into the "PName" table, sorted by name.
        ' It feeds the name combo and the description auto-complete, and a False result stops
        ' MeIni.
        If Not LoadData("select PName,Code,Description from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        AutoComplete(txtDescription, ds.Tables("PName"), "Description")
        Return True
    End Function

    Private Function FillcboPGName() As Boolean
        ' The UNION adds a placeholder row with a null ID; because btnOK_Click skips DBNull,
        ' picking it means no group filter.
        If Not LoadData("select '-- هیچکدام --' PGName, null ID UNION select PGName,ID from PGroups order by PGName", "PGroups", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPGName, ds.Tables("PGroups"), "PGName", "ID", False)
        Return True
    End Function

    Private Sub mskBirthDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskBirthDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub frmPersons_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Insert and F2 work as shortcuts for the add and edit buttons.
        If e.KeyCode = Keys.Insert Then btnInsert.PerformClick()
        If e.KeyCode = Keys.F2 Then btnUpdate.PerformClick()
    End Sub

    Private Sub btnOpticalProps_Click(sender As Object, e As EventArgs) Handles btnOpticalProps.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' The optical form is created with the selected person's name and code and brought to the
        ' front.
        Dim PName = dgv.SelectedRows.Item(0).Cells("PName").Value
        Dim Code = dgv.SelectedRows.Item(0).Cells("Code").Value
        With frmOpticalProps.Create(PName, Code)
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub chkZero_KeyDown(sender As Object, e As KeyEventArgs) Handles chkZero.KeyDown
        ' Enter on the last balance option moves on to the name filter.
        If e.KeyCode = Keys.Enter Then
            cboPName.Focus()
        End If
    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub chkBirthDate_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkBirthDate.CheckedChanged
        ' Only enables or disables the birth-date picker; btnOK_Click adds the birth-date
        ' condition only while it is enabled.
        mskBirthDate.Enabled = sender.Checked
    End Sub

    Private Sub chkBirthDate_KeyDown(sender As Object, e As KeyEventArgs) Handles chkBirthDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
