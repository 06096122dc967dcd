' Handles entry of one invoice line and its insertion into the dgv grid. KeyDown on Enter turns
' the text typed into cboGName into a good by its code, its special code or a barcode. Leave then
' fills the line editor from that good's row in ds.Tables("GName") and from queries on
' cnnAccounting: units, price choices, discount, storage, suggested properties and the last price
' paid. The fields then feed cboFi_LostFocus, which works out txtAmount. State passes between
' handlers through the ds tables, GNameTxt and lblTedad.Tag, which carries a quantity read from a
' barcode from KeyDown to Leave.
Imports System.Data.SqlClient
Imports System.ServiceModel.Channels
Imports FarsiLibrary
Imports FarsiLibrary.Common
Imports FarsiLibrary.Utils
Imports MessagingToolkit.Barcode
Imports ZalleNix.Utility
Imports Newtonsoft.Json
Imports pec.Printer
Imports SSP11

Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts one finished line at RowIndex and shows RowIndex + 1 as its row number. The values
    ''' passed to Rows.Insert must stay in the same order as the grid's columns, since each is
    ''' placed by position.
    ''' </summary>
    Friend Sub dgvRowAdd(ByVal RowIndex As Integer, ByVal GCode As ULong, ByVal SpecialCode As String, ByVal GName As String, ByVal GID As ULong, ByVal GGName As String, ByVal Ratio As Single, ByVal BaseQuantity As Single, ByVal Oft As Single, ByVal RUnit As String, ByVal WUnit As String, ByVal BaseFi As Double, ByVal DiscountedFi As Double, ByVal Fi As Double, ByVal Discount As Double, ByVal DiscountText As String, ByVal Tax As Double, ByVal FeeLevel As String, ByVal SName As String, ByVal SID As ULong, ByVal PtName As String, ByVal PtID As ULong, ByVal Prop1 As String, ByVal Prop2 As String, ByVal Prop3 As String, ByVal Prop4 As String, ByVal Prop5 As String, ByVal Prop6 As String, ByVal MtPercent As Double, ByVal Description As String, ByVal Amount As Double, ByVal IVHID As ULong, ByVal FiMain As Double, ByVal Currency As Double, ByVal Currency_id As Integer, Optional ByVal RState As String = "")
        ' A zero ratio is replaced by 1, so that WTedadCalc and WFiCalc never receive a zero
        ' ratio.
        If Ratio = 0 Then Ratio = 1
        ' The net quantity is the gross amount less Oft, with the sign of BaseQuantity kept. For
        ' example, BaseQuantity -10 and Oft 2 give (10 - 2) * (-1) = -8, so a negative line stays
        ' negative after the deduction.
        Dim mBQ As Single = (Math.Abs(BaseQuantity) - Oft) * (BaseQuantity / Math.Abs(BaseQuantity))
        Dim mTedadM As String = WTedadCalc(Math.Abs(mBQ), Ratio, RUnit, WUnit)
        Dim BaseQuantitytemp As String = WTedadCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit)
        Dim Oft1 As String = WTedadCalc(Math.Abs(Oft), Ratio, RUnit, WUnit)
        ' The three price strings are built from the gross |BaseQuantity|, while DiscountAmount
        ' and mTedadM use the net |mBQ|.
        Dim BaseFitemp As String = WFiCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit, BaseFi)
        Dim DiscountedFitemp As String = WFiCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit, DiscountedFi)
        ' DiscountAmount is DiscountedFi times the net quantity, rounded to a whole number. For
        ' example, 1250.4 * 3 = 3751.2 becomes 3751.
        Dim DiscountAmount As Object = Math.Round(DiscountedFi * CDec(Math.Abs(mBQ)))
        Dim Fitemp As String = WFiCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit, Fi)
        dgv.Rows.Insert(RowIndex,
                        (RowIndex + 1), GCode, SpecialCode, GName, GID, GGName, Ratio, BaseQuantity, BaseQuantitytemp, Oft, Oft1, mBQ, Math.Abs(mBQ), mTedadM, RUnit, WUnit,
                        BaseFi, DiscountedFi, Fi, BaseFitemp, Discount, DiscountText, DiscountedFitemp, DiscountAmount, Tax, Fitemp, FeeLevel, SName, SID, PtName, PtID,
                        Prop1, Prop2, Prop3, Prop4, Prop5, Prop6, MtPercent, Description, Amount, IVHID, RState, FiMain, Currency, Currency_id)
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGName.KeyUp
        ' Keeps the trimmed typed text so that DropDownClosed can put it back if closing the list
        ' leaves nothing selected.
        GNameTxt = cboGName.Text.Trim
    End Sub

    Private Sub cboGName_DropDownClosed(sender As Object, ByVal e As System.EventArgs) Handles cboGName.DropDownClosed
        ' Numeric text is left alone here, because Enter in KeyDown resolves it as a code.
        If IsNumeric(GNameTxt) Then Exit Sub
        ' With no item picked, the typed text is restored and the expiry date is cleared. With an
        ' item picked, the expiry date defaults to today.
        If cboGName.SelectedItem Is Nothing Then
            cboGName.SelectedIndex = -1
            cboGName.Text = GNameTxt
            mskExpireDate.SelectedDate = ""
        Else
            mskExpireDate.DateTime = Date.Today
        End If
    End Sub

    Private Sub cboGName_Enter(sender As Object, ByVal e As System.EventArgs) Handles cboGName.Enter
        ' If cboGName.Tag holds text, entering the combo clears both the selection and the text.
        ' Otherwise IxneVio.Sel is applied to the combo.
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then
            cboGName.SelectedIndex = -1
            cboGName.Text = String.Empty
        Else
            IxneVio.Sel(sender)
        End If
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        ' Key codes are read as characters. Enter, Tab, Escape and Backspace are control
        ' characters; arrow, paging and function keys are not, so they are excluded by key code.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    Private Sub cboGName_KeyDown(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGName.KeyDown
        ' Left arrow opens frmGood with the current text and runs its search through btnOK_Click
        ' before the dialog is shown. Any result other than Cancel takes Code from the first
        ' selected row of that dialog's grid, so that grid must have a selected row.
        If e.KeyCode = Keys.Left Then
            Using t As New frmGood(True)
                t.cboGName.Text = cboGName.Text
                t.btnOK_Click(Nothing, Nothing)
                If t.ShowDialog() <> DialogResult.Cancel Then
                    cboGName.SelectedValue = t.dgv.SelectedRows(0).Cells("Code").Value
                End If
            End Using
            cboGName.SelectAll()
        End If
        ' Everything below runs only for Enter.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        ' Resolution is tried in order: numeric Code, then SpecialCode, then the BarCode table.
        ' Each step runs only while SelectedValue is still Nothing.
        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            ' Clearing the tag keeps a quantity read from an earlier barcode from reaching
            ' txtTedad in Leave.
            lblTedad.Tag = Nothing
            cboGName.Text = cboGName.Text.Trim
            Dim j As String = cboGName.Text
            If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                ' If the combo is bound to some other source, it is rebound to the full GName
                ' table first, so that the SelectedValue assignment is matched against that
                ' table's Code values.
                If cboGName.DataSource IsNot ds.Tables("GName") Then
                    RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                End If
                ' IsNumeric accepts text such as "12.5" or a number too long for Long. TryParse
                ' rejects both, so CLng never rounds or overflows here.
                If Long.TryParse(j, Nothing) Then cboGName.SelectedValue = CLng(j)
            End If
            If IsNothing(cboGName.SelectedValue) Then
                ' Apostrophes are doubled so the typed text stays inside the DataTable.Select
                ' string literal. For example, O'B becomes 'O''B'.
                Dim m As String = String.Format("SpecialCode = '{0}'", j.Replace("'", "''"))
                Dim getGoodBySpecialCode = ds.Tables("GName").Select(m)
                If getGoodBySpecialCode.Length > 0 Then
                    If cboGName.DataSource IsNot ds.Tables("GName") Then
                        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    End If
                    cboGName.SelectedValue = getGoodBySpecialCode(0)("Code")
                End If
            End If
            ' The barcode lookup runs only when the fourteenth character of strV, padded to 20
            ' with zeros, converts to True.
            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                Using cmdGName As New SqlCommand
                    ' For codes starting 20, 21 or 22, characters 3 to 7 are the item barcode and
                    ' characters 8 to 12 the quantity. For example, "2012345012500" looks up
                    ' "12345" with quantity 1250 / 1000 = 1.25; with prefix 22 the quantity stays
                    ' 1250. Text shorter than 7 characters is looked up as typed.
                    If j.Length >= 7 AndAlso (j.StartsWith("20") OrElse j.StartsWith("21")) Then
                        ' PadRight keeps Substring(7, 5) in range for codes of 7 to 11 characters.
                        ' For example, "2012345" pads to "201234500000", giving quantity 0, and
                        ' Leave treats 0 as no quantity.
                        lblTedad.Tag = Val(j.PadRight(12, "0").Substring(7, 5)) / 1000
                        j = j.Substring(2, 5)
                    ElseIf j.Length >= 7 AndAlso j.StartsWith("22") Then
                        lblTedad.Tag = Val(j.PadRight(12, "0").Substring(7, 5))
                        j = j.Substring(2, 5)
                    End If
                    ' ExecuteScalar needs cnnAccounting to be open. It returns the GID of the
                    ' first matching row, or Nothing when no barcode matches.
                    cmdGName.CommandText = "select GID from BarCode where BarCode=@BarCode"
                    cmdGName.Parameters.AddWithValue("@BarCode", j)
                    cmdGName.Connection = cnnAccounting
                    Dim myGID As Object = cmdGName.ExecuteScalar
                    If Not IsDBNull(myGID) AndAlso Not IsNothing(myGID) Then
                        ' The barcode gives a GID, which is matched against the ID column of
                        ' GName. The combo itself is keyed by Code, so the matching row's Code is
                        ' what gets selected.
                        Dim sFindStr As String = String.Format("ID = {0}", myGID)
                        Dim rowResult = ds.Tables("GName").Select(sFindStr)
                        If cboGName.DataSource IsNot ds.Tables("GName") Then
                            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        End If
                        If rowResult.Length > 0 Then cboGName.SelectedValue = rowResult(0)("Code")
                    End If
                End Using
            End If
        End If
        ' On failure the message is shown and the text is cleared. On success focus moves on,
        ' which raises Leave.
        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight,
                   "حسابداری فارس")
            cboGName.Text = String.Empty
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills the line editor from the chosen good's row. Rows.Find is called with SelectedValue, so
    ''' GName's primary key must be the Code column. When ValueMember is empty the handler does
    ''' nothing; when the text matched no good, it is cleared.
    ''' </summary>
    Private Sub cboGName_Leave(sender As Object, ByVal e As System.EventArgs) Handles cboGName.Leave
        cboGName.Text = cboGName.Text.Trim
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        If IsNothing(cboGName.SelectedValue) Then
            cboGName.Text = String.Empty
            Exit Sub
        End If
        txtGCode.Text = cboGName.SelectedValue
        txtGID.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("ID")
        txtGID.Tag = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("SpecialCode")
        txtGSDescription.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("Description")
        txtGGName.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("GGName").ToString
        ' The Unit and Fi tables are created and bound to their combos once. Later visits only
        ' clear their rows, which keeps the bindings in place.
        If ds.Tables.Contains("Unit") Then
            ds.Tables("Unit").Clear()
        Else
            ds.Tables.Add("Unit")
            ds.Tables("Unit").Columns.Add("Unit", GetType(String))
            ds.Tables("Unit").Columns.Add("Ratio", GetType(Double))
            cboUnit.DataSource = ds.Tables("Unit")
            cboUnit.DisplayMember = "Unit"
            cboUnit.ValueMember = "Ratio"
        End If
        Dim Ratio As Double = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("Ratio")
        If Ratio = 0 Then Ratio = 1
        ' The first unit row holds RUnit with value 1/Ratio. A second row holds WUnit with Ratio,
        ' added only when Ratio > 1. For example, Ratio 12 gives (RUnit, 0.0833…) and (WUnit, 12),
        ' while Ratio 1 gives just one row.
        ds.Tables("Unit").Rows.Add(ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("RUnit"), 1 / Ratio)
        If Ratio > 1 Then ds.Tables("Unit").Rows.Add(ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("WUnit"), Ratio)
        cboFi.SelectedIndex = -1
        ' nudMtPercent goes back to the default kept in its Tag, then takes the good's own
        ' MtPercent when that is above zero.
        If cboMtID.Enabled AndAlso cboMtID.SelectedValue IsNot Nothing Then
            nudMtPercent.Value = nudMtPercent.Tag
            If ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("MtPercent") > 0 Then nudMtPercent.Value = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("MtPercent")
        End If
        If txtDiscount.Visible Then
            ' The good's own discount is used only when PersonDiscount is False. Index 1 of
            ' cboDType is set for Rial goods, and cboFi_LostFocus subtracts it as a fixed amount.
            ' Index 0 is treated there as a percentage.
            If PersonDiscount = False Then
                txtDiscount.Text = 0
                txtDiscount.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("DiscountAmount")
                If ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("Rial") Then
                    cboDType.SelectedIndex = 1
                Else
                    cboDType.SelectedIndex = 0
                End If
            End If
        End If

        If ds.Tables.Contains("Fi") Then
            ds.Tables("Fi").Clear()
        Else
            ds.Tables.Add("Fi")
            ds.Tables("Fi").Columns.Add("ID", GetType(Integer))
            ds.Tables("Fi").Columns.Add("Fi", GetType(String))
            cboFi.DataSource = ds.Tables("Fi")
            cboFi.DisplayMember = "Fi"
            cboFi.ValueMember = "ID"
        End If
        ' A single price, Fi with ID 0, is offered unless chkBnf is checked and pnlTop.Tag is not
        ' -1; a Tag of -22 always gets the single price. Otherwise Fi1 is offered, and Fi2 to Fi5
        ' are added when IxneVio.RCheck passes code 405 for the current user.
        If Not (chkBnf.Checked AndAlso pnlTop.Tag <> -1) OrElse pnlTop.Tag = -22 Then
            Dim IsDropDownList As Boolean = False
            If cboFi.DropDownStyle = ComboBoxStyle.DropDownList Then IsDropDownList = True
            ' The combo is switched to DropDown for the moment, so the Text assignment is kept
            ' even though the Fi table has no rows yet. Its style is restored after the row is
            ' added.
            If IsDropDownList Then cboFi.DropDownStyle = ComboBoxStyle.DropDown
            cboFi.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("Fi")
            ds.Tables("Fi").Rows.Add(0, cboFi.Text)
            If IsDropDownList Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            Dim sFi As Object = String.Empty
            sFi = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi1").ToString
            ds.Tables("Fi").Rows.Add(1, sFi)
            If IxneVio.RCheck(CurrentUser_Value, 405, False) Then
                sFi = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi2").ToString
                ds.Tables("Fi").Rows.Add(2, sFi)
                sFi = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi3").ToString
                ds.Tables("Fi").Rows.Add(3, sFi)
                sFi = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi4").ToString
                ds.Tables("Fi").Rows.Add(4, sFi)
                sFi = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi5").ToString
                ds.Tables("Fi").Rows.Add(5, sFi)
            End If
            If cboFi.Items.Count > 0 AndAlso IxneVio.RCheck(CurrentUser_Value, 405, False) Then
                ' With more than one price, the chosen price follows the index already selected in
                ' cboFee.
                cboFi.SelectedIndex = cboFee.SelectedIndex
            End If
        End If
        ' A nonzero quantity from a barcode is used as it is. Otherwise the quantity starts at 0,
        ' or at 1 when pnlBottom.Tag is 1 and pnlTop.Tag is -2.
        If Val(lblTedad.Tag) = 0 Then
            txtTedad.Text = 0
            If pnlBottom.Tag = 1 AndAlso pnlTop.Tag = -2 Then txtTedad.Text = 1
        Else
            txtTedad.Text = lblTedad.Tag
        End If
        txtOft.Text = 0
        ' A good with a missing SID, or one below 1, gets storage 0 and the storage choice
        ' disabled.
        If IsDBNull(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID")) OrElse IsNothing(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID")) OrElse ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID") < 1 Then
            cboSName.Enabled = False
            lblSName.Enabled = False
            cboSName.SelectedValue = 0
        Else
            cboSName.Enabled = True
            lblSName.Enabled = True
            Dim StorageRows = Nothing
            Using cmdSName As New SqlCommand
                ' Looks for a storage whose InvCodeFrom..InvCodeTo range holds the invoice code,
                ' with its thousands separators removed. If none is found, the good's own SID is
                ' used.
                cmdSName.CommandText = "Select ID from Storage Where @InvCode Between InvCodeFrom And InvCodeTo"
                cmdSName.Parameters.AddWithValue("@InvCode", txtCode.Text.Replace(",", ""))
                cmdSName.Connection = cnnAccounting
                StorageRows = cmdSName.ExecuteScalar
            End Using
            If IsNothing(StorageRows) OrElse IsDBNull(StorageRows) Then
                cboSName.SelectedValue = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("SID")
            Else
                cboSName.SelectedValue = StorageRows
            End If
        End If
        cboPtName.SelectedValue = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("PtID")

        Dim cmdtemp As String
        ' The property lists are nested, so each one loads only when every earlier property panel
        ' is visible as well. Each list holds the distinct non-empty values used before for this
        ' GID, in sorted order. If any LoadData call fails, the whole handler ends, which also
        ' skips btnQuantity_Click and the last-price lookup.
        If pnlProp1.Visible Then
            cmdtemp = "select Distinct(Prop1) from IVHistory where Prop1<>'' and GID=" & txtGID.Text & " order by Prop1"
            If LoadData(cmdtemp, "Prop1", ds, cnnAccounting, True) = False Then
                Exit Sub
            End If
            ' The combo is bound to the whole DataSet, and DisplayMember holds the "table.column"
            ' path. SelectedIndex -1 and empty text leave nothing chosen.
            cboProp1.DataSource = ds
            cboProp1.DisplayMember = "Prop1.Prop1"
            cboProp1.SelectedIndex = -1
            cboProp1.Text = ""
            If pnlProp2.Visible Then
                cmdtemp = "select Distinct(Prop2) from IVHistory where Prop2<>'' and GID=" & txtGID.Text & " order by Prop2"
                If LoadData(cmdtemp, "Prop2", ds, cnnAccounting, True) = False Then
                    Exit Sub
                End If
                cboProp2.DataSource = ds
                cboProp2.DisplayMember = "Prop2.Prop2"
                cboProp2.SelectedIndex = -1
                cboProp2.Text = ""
                If pnlProp3.Visible Then
                    cmdtemp = "select Distinct(Prop3) from IVHistory where Prop3<>'' and GID=" & txtGID.Text & " order by Prop3"
                    If LoadData(cmdtemp, "Prop3", ds, cnnAccounting, True) = False Then
                        Exit Sub
                    End If
                    cboProp3.DataSource = ds
                    cboProp3.DisplayMember = "Prop3.Prop3"
                    cboProp3.SelectedIndex = -1
                    cboProp3.Text = ""
                    If pnlProp4.Visible Then
                        cmdtemp = "select Distinct(Prop4) from IVHistory where Prop4<>'' and GID=" & txtGID.Text & " order by Prop4"
                        If LoadData(cmdtemp, "Prop4", ds, cnnAccounting, True) = False Then
                            Exit Sub
                        End If
                        cboProp4.DataSource = ds
                        cboProp4.DisplayMember = "Prop4.Prop4"
                        cboProp4.SelectedIndex = -1
                        cboProp4.Text = ""
                        If pnlProp5.Visible Then
                            cmdtemp = "select Distinct(Prop5) from IVHistory where Prop5<>'' and GID=" & txtGID.Text & " order by Prop5"
                            If LoadData(cmdtemp, "Prop5", ds, cnnAccounting, True) = False Then
                                Exit Sub
                            End If
                            cboProp5.DataSource = ds
                            cboProp5.DisplayMember = "Prop5.Prop5"
                            cboProp5.SelectedIndex = -1
                            cboProp5.Text = ""
                            If pnlProp6.Visible Then
                                cmdtemp = "select Distinct(Prop6) from IVHistory where Prop6<>'' and GID=" & txtGID.Text & " order by Prop6"
                                If LoadData(cmdtemp, "Prop6", ds, cnnAccounting, True) = False Then
                                    Exit Sub
                                End If
                                cboProp6.DataSource = ds
                                cboProp6.DisplayMember = "Prop6.Prop6"
                                cboProp6.SelectedIndex = -1
                                cboProp6.Text = ""
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Runs btnQuantity_Click directly once the good's fields are filled in.
        btnQuantity_Click(btnQuantity, EventArgs.Empty)
        Dim PIDTemp As Object = Nothing
        ' When a person is selected, its ID from InFactP limits the last-price search to invoices
        ' for that person.
        If cboPName.SelectedValue IsNot Nothing Then PIDTemp = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")

        Dim LastFee As Object = Nothing
        Using cmdLastFee As New SqlCommand
            ' Takes the Fi of the most recent earlier line for this good, ordered by document
            ' date, then invoice ID, then line ID, all descending. DID is filtered to -2 when
            ' pnlTop.Tag is -2 or -11, to -1 when it is -1 or -22, and not at all for other tags.
            cmdLastFee.CommandText = String.Format("SELECT TOP (1) IVHistory.Fi FROM InVoice INNER JOIN IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Sanad ON InVoice.SanadID = Sanad.ID WHERE (IVHistory.GID = {0})", txtGID.Text)
            If PIDTemp IsNot Nothing Then cmdLastFee.CommandText &= String.Format(" AND (InVoice.PID = {0})", PIDTemp)
            If pnlTop.Tag = -2 OrElse pnlTop.Tag = -11 Then
                cmdLastFee.CommandText &= " AND (InVoice.DID = -2)"
            ElseIf pnlTop.Tag = -1 OrElse pnlTop.Tag = -22 Then
                cmdLastFee.CommandText &= " AND (InVoice.DID = -1)"
            End If
            cmdLastFee.CommandText &= " ORDER BY Sanad.IDate DESC, InVoice.ID DESC, IVHistory.ID DESC"
            cmdLastFee.Connection = cnnAccounting
            LastFee = cmdLastFee.ExecuteScalar
        End Using
        ' With no earlier line, 0 is shown. The format adds thousands separators and keeps up to
        ' four decimals, so 1234.5 shows as "1,234.5".
        If IsNothing(LastFee) OrElse IsDBNull(LastFee) Then LastFee = 0
        txtLastFee.Text = Format(LastFee, "###,0.####")

    End Sub

    Private Sub cboFi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFi.Enter
        ' Text is selected only when the combo is editable, which is not the case for
        ' DropDownList.
        If sender.DropDownStyle <> ComboBoxStyle.DropDownList Then IxneVio.Sel(sender)
    End Sub

    Private Sub cboUnit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnit.GotFocus
        ' Keeps the unit ratio that was selected when focus arrived.
        cboUnit.Tag = cboUnit.SelectedValue
    End Sub

    Private Sub cboFi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFi.KeyPress, cboUnit.KeyPress
        ' Shared by cboFi and cboUnit, so a key press in either moves focus on in the same way.
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboFi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFi.Leave
        ' Needs a selected good. When the registry setting Settings/Update is on and the price
        ' text matches no list item, btnGUpdate is clicked instead and no amount is worked out.
        If cboGName.SelectedValue Is Nothing Then Exit Sub
        If GetRegistryValue("Settings", "Update", False) Then
            sender.Text = sender.Text.Trim
            If sender.SelectedValue Is Nothing Then
                btnGUpdate.PerformClick()
                Exit Sub
            End If
        End If
        Dim Ratio As Double = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("Ratio")
        If Ratio = 0 Then Ratio = 1
        Dim sFi As Double = Val(cboFi.Text.Replace(",", ""))
        ' The discount is taken off the unit price only when chkDiscount is checked and the
        ' sixteenth character of padded strV is true. For example, 10,000 less 5 percent gives
        ' 9,500, and 10,000 less a fixed 300 gives 9,700.
        If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            If cboDType.SelectedIndex = 1 Then 'ریالی
                sFi -= Val(txtDiscount.Text.Replace(",", ""))
            Else  'درصدی
                sFi -= sFi * (Val(txtDiscount.Text.Replace(",", "")) / 100)
            End If
        End If
        ' CalcAmount receives the unit price after the discount, and its result becomes the line
        ' amount.
        txtAmount.Text = CalcAmount(sFi)
    End Sub

    Private Sub cboFi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFi.TextChanged
        ' Currency formatting applies only while the combo is editable.
        If cboFi.DropDownStyle <> ComboBoxStyle.DropDownList Then IxneVio.FormatCur(sender, False, True)
    End Sub

    Private Sub txtWFi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The txtWFi handlers repeat the cboFi select, move-on and format behaviour. They have no
        ' Handles clause, so they run only once attached with AddHandler.
        IxneVio.Sel(sender)
    End Sub

    Private Sub txtWFi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        IxneVio.FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtWFi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IxneVio.FormatCur(sender, False, True)
    End Sub

End Class
