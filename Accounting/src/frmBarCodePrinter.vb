' Builds a list of goods to print as barcode labels and sends it to a report. MeIni must run
' first: it loads the custom property captions and the goods list into the shared DataSet ds, and
' enables property panels. It then preloads an invoice's lines when the form's Tag is positive.
' The grid can also be filled by hand, from the latest matching invoice, or from the goods query.
' Choosing a good in cboGName loads its ID, prices, discounted price and earlier property values.
' btnPrint expands each grid row into one label row per copy, each carrying barcode bytes, and
' passes the table to frmCReporting.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.ComponentModel
Public Class frmBarCodePrinter
    ''' <summary>
    ''' Counts the property panels MeIni enabled; panels 1..i are the enabled ones. cboProp KeyPress
    ''' uses it to decide where Enter moves focus. It stays 0 when strV is empty or ends with
    ''' "Demo".
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Shared by every handler. It holds the Custom, GName, Prop1..Prop6 and the temporary Print
    ''' tables.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Last trimmed text typed into cboGName, captured on KeyUp. DropDownClosed restores it when no
    ''' item is chosen.
    ''' </summary>
    Dim GNameTxt = String.Empty
    ''' <summary>
    ''' The form is shown only at the end, so any early exit leaves it hidden.
    ''' </summary>
    Friend Sub MeIni()
        ' The condition needs frmStart.B(False) and requires the sixth character of strV, padded
        ' with "0" to 20 characters, to equal 1; otherwise a message is shown and setup stops.
        If Not (frmStart.B(False) AndAlso strV.PadRight(20, "0").Substring(5, 1) = 1) Then MsgBox("ÇãßÇä " & ChrW(&H8D) & "Ç" & ChrW(&H81) & " ÈÇÑßÏ ÏÑ Çíä æíÑÇíÔ æÌæÏ äÏÇÑÏ", vbCritical, "حسابداری نمونه") : Exit Sub
        If Not RCheck(CurrentUser_Value, 204, True) Then Exit Sub
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' Only the first row of Custom is read, so the table must have at least one row. Its
        ' Key1..Key6 fill the Tag of each combo and grid column; its Prop1..Prop6 become the label
        ' texts and column headers.
        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
        For a = 1 To 6
            Me.Controls("pnlProp" & a).Controls("cboProp" & a).Tag = ds.Tables("Custom").Rows(0)("Key" & a)
            Me.Controls("pnlProp" & a).Controls("lblProp" & a).Text = ds.Tables("Custom").Rows(0)("Prop" & a)
            dgv.Columns("Prop" & a).Tag = ds.Tables("Custom").Rows(0)("Key" & a)
            dgv.Columns("Prop" & a).HeaderText = ds.Tables("Custom").Rows(0)("Prop" & a)
        Next

        ' An empty string is the default when the registry holds no filter setting.
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)

        ' On a failed goods load the form is never shown.
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        ' Type-to-filter in cboGName is wired only when the registry setting is non-blank;
        ' otherwise the combo keeps the full list.
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate
        ' The seventh character of the padded strV, compared as a number, sets how many panels and
        ' grid columns are enabled, in order. For example, "3" passes the first three tests,
        ' enabling Prop1..Prop3 and leaving i at 3.
        If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then i += 1 : Me.Controls("pnlProp" & i).Enabled = True : dgv.Columns("Prop" & i).Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then i += 1 : Me.Controls("pnlProp" & i).Enabled = True : dgv.Columns("Prop" & i).Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then i += 1 : Me.Controls("pnlProp" & i).Enabled = True : dgv.Columns("Prop" & i).Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then i += 1 : Me.Controls("pnlProp" & i).Enabled = True : dgv.Columns("Prop" & i).Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then i += 1 : Me.Controls("pnlProp" & i).Enabled = True : dgv.Columns("Prop" & i).Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then i += 1 : Me.Controls("pnlProp" & i).Enabled = True : dgv.Columns("Prop" & i).Visible = True
        End If
        ' Read-only grid columns get a tinted background so users can tell them from editable
        ' ones.
        For Each c As DataGridViewColumn In dgv.Columns
            If c.ReadOnly Then c.DefaultCellStyle.BackColor = Color.LemonChiffon
        Next
        Dim fs As FontStyle = Drawing.FontStyle.Regular
        ' A stored FontStyle of 1 makes the grid bold. The stored FontSize defaults to the form's
        ' own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = Drawing.FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Me.Font.Size)), fs)
        ' A positive Tag is used as an invoice ID, so the caller must set Tag before calling
        ' MeIni.
        If Me.Tag > 0 Then FillInvoices()
        Me.Show()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub cboGName_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Enter with a positive numeric text selects the good whose Code equals that number, e.g.
        ' "105" selects Code 105. The key is then passed on to FocusNextControl.
        If Asc(e.KeyChar) = 13 AndAlso Val(cboGName.Text.Trim) > 0 Then cboGName.SelectedValue = CLng(Val(cboGName.Text.Trim))

        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGName_LostFocus(sender As Object, e As EventArgs)
        ' Text that does not match a list item is cleared after trimming.
        sender.Text = sender.Text.Trim
        If sender.SelectedValue Is Nothing Then sender.Text = ""
    End Sub

    Private Sub cboGName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGName.SelectedIndexChanged
        ' Errors in any step are skipped and the next line still runs. The fields are emptied
        ' first, so a failing lookup leaves them blank rather than holding the previous good's values.
        On Error Resume Next
        ' ValueMember is empty before the combo is bound, and SelectedValue is Nothing when no
        ' good matches; both cases skip all queries.
        If cboGName.ValueMember = String.Empty OrElse cboGName.SelectedValue Is Nothing Then Exit Sub
        txtGID.Text = "0" : txtDiscountfi.Text = "" : cboFi.Items.Clear() : cboFi.Text = ""
        For a = 1 To 6
            ' The Prop tables are cleared so their combos show nothing for the new good until
            ' fresh values load.
            If ds.Tables.Contains("Prop" & a) Then ds.Tables("Prop" & a).Clear()
        Next
        Using cmd As New SqlCommand
            cmd.CommandText = "select ID from Good where Code=@Code"
            cmd.Parameters.AddWithValue("@Code", cboGName.SelectedValue)
            cmd.Connection = cnnAccounting
            ' Val turns a missing result into 0, so txtGID never holds an empty string for the
            ' queries below.
            txtGID.Text = Val(cmd.ExecuteScalar)
        End Using
        Dim dsD As New DataSet
        ' Rial chooses between a fixed and a percentage discount. With Fi1 10000 and
        ' DiscountAmount 15, Rial gives 9985; otherwise 10000 * 85 / 100 gives 8500.
        If LoadData("select DiscountAmount,Rial,Fi1 from Good where Code=" & cboGName.SelectedValue, "Discount", dsD, cnnAccounting, True) Then
            If dsD.Tables("Discount").Rows(0)("Rial") Then
                txtDiscountfi.Text = dsD.Tables("Discount").Rows(0)("Fi1") - dsD.Tables("Discount").Rows(0)("DiscountAmount")
            Else
                txtDiscountfi.Text = dsD.Tables("Discount").Rows(0)("Fi1") * ((100 - dsD.Tables("Discount").Rows(0)("DiscountAmount")) / 100)
            End If

        End If
        Dim dr As SqlDataReader
        Using cmd As New SqlCommand
            cmd.CommandText = "select Fi1,Fi2,Fi3,Fi4,Fi5 from Good where Code=@Code"
            cmd.Parameters.AddWithValue("@Code", cboGName.SelectedValue)
            cmd.Connection = cnnAccounting
            ' The five price columns Fi1..Fi5 become the choices in cboFi, and the first is
            ' preselected. The reader is closed explicitly after use.
            dr = cmd.ExecuteReader
        End Using
        If dr.Read Then

            cboFi.Items.Clear()
            For c = 0 To dr.FieldCount - 1
                cboFi.Items.Add(dr.Item(c))
            Next

            cboFi.SelectedIndex = 0
        End If
        dr.Close()

#Region "Prop"
        ' Each PropN table holds the distinct non-empty values stored in IVHistory for this good's
        ' ID. The DisplayMember "PropN.PropN" names the table and then the column inside ds.
        ' Setting the index to -1 and the text to "" leaves the combo blank, so no value is picked
        ' automatically. A failed load ends the handler, and later combos keep their cleared
        ' tables.
        If Not LoadData("select Distinct(Prop1) from IVHistory where Prop1<>'' and GID=" & txtGID.Text, "Prop1", ds, cnnAccounting, True) Then Exit Sub
        cboProp1.DataSource = ds
        cboProp1.DisplayMember = "Prop1.Prop1"
        cboProp1.SelectedIndex = -1
        cboProp1.Text = ""

        If Not LoadData("select Distinct(Prop2) from IVHistory where Prop2<>'' and GID=" & txtGID.Text, "Prop2", ds, cnnAccounting, True) Then Exit Sub
        cboProp2.DataSource = ds
        cboProp2.DisplayMember = "Prop2.Prop2"
        cboProp2.SelectedIndex = -1
        cboProp2.Text = ""
        If Not LoadData("select Distinct(Prop3) from IVHistory where Prop3<>'' and GID=" & txtGID.Text, "Prop3", ds, cnnAccounting, True) Then Exit Sub
        cboProp3.DataSource = ds
        cboProp3.DisplayMember = "Prop3.Prop3"
        cboProp3.SelectedIndex = -1
        cboProp3.Text = ""
        If Not LoadData("select Distinct(Prop4) from IVHistory where Prop4<>'' and GID=" & txtGID.Text, "Prop4", ds, cnnAccounting, True) Then Exit Sub
        cboProp4.DataSource = ds
        cboProp4.DisplayMember = "Prop4.Prop4"
        cboProp4.SelectedIndex = -1
        cboProp4.Text = ""
        If Not LoadData("select Distinct(Prop5) from IVHistory where Prop5<>'' and GID=" & txtGID.Text, "Prop5", ds, cnnAccounting, True) Then Exit Sub
        cboProp5.DataSource = ds
        cboProp5.DisplayMember = "Prop5.Prop5"
        cboProp5.SelectedIndex = -1
        cboProp5.Text = ""
        If Not LoadData("select Distinct(Prop6) from IVHistory where Prop6<>'' and GID=" & txtGID.Text, "Prop6", ds, cnnAccounting, True) Then Exit Sub
        cboProp6.DataSource = ds
        cboProp6.DisplayMember = "Prop6.Prop6"
        cboProp6.SelectedIndex = -1
        cboProp6.Text = ""
#End Region
    End Sub

    Private Sub frmBarCodePrinter_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' MeIni passes False to these same calls; here they get True when the form closes.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub
    Private Sub txtTedad_GotFocus(sender As Object, e As EventArgs) Handles txtTedad.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtTedad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTedad.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTedad_TextChanged(sender As Object, e As EventArgs) Handles txtTedad.TextChanged
        FormatCur(sender, True, True)
    End Sub

    Private Sub btnAddRow_Click(sender As Object, e As EventArgs) Handles btnAddRow.Click
        ' Thousands separators are removed before the quantity check, so "1,200" counts as 1200.
        ' Zero, negative or non-numeric input adds no row.
        If cboGName.SelectedValue Is Nothing OrElse Val(txtTedad.Text.Replace(",", "")) <= 0 Then Exit Sub
        ' Values must follow the grid's column order: GName, Prop1..Prop6, ID, RFiForoosh, Tedad,
        ' Above, Below, RFiDiscount. The ID column receives the good's Code, because Code is the
        ' combo's value member.
        dgv.Rows.Add(cboGName.Text, cboProp1.Text.Trim, cboProp2.Text.Trim, cboProp3.Text.Trim, cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim, cboGName.SelectedValue, cboFi.Text, txtTedad.Text, txtAbove.Text.Trim, txtBelow.Text.Trim, txtDiscountfi.Text)
    End Sub
    Private Sub btnRemoveRow_Click(sender As Object, e As EventArgs) Handles btnRemoveRow.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' Only the first selected row is removed, even when several are selected.
        dgv.Rows.Remove(dgv.SelectedRows(0))
    End Sub
    Private Sub cboFi_GotFocus(sender As Object, e As EventArgs) Handles cboFi.GotFocus
        Sel(sender)
    End Sub
    Private Sub cboFi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboFi.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboFi_TextChanged(sender As Object, e As EventArgs) Handles cboFi.TextChanged
        FormatCur(sender, False, False)
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If dgv.RowCount = 0 Then Exit Sub
        ' The Print table is rebuilt on each print. Its column order must match the Rows.Add call
        ' below.
        If ds.Tables.Contains("Print") Then ds.Tables.Remove("Print")
        ds.Tables.Add("Print")
        ds.Tables("Print").Columns.Add("GName", GetType(String))
        ds.Tables("Print").Columns.Add("Prop1", GetType(String))
        ds.Tables("Print").Columns.Add("Prop2", GetType(String))
        ds.Tables("Print").Columns.Add("Prop3", GetType(String))
        ds.Tables("Print").Columns.Add("Prop4", GetType(String))
        ds.Tables("Print").Columns.Add("Prop5", GetType(String))
        ds.Tables("Print").Columns.Add("Prop6", GetType(String))
        ds.Tables("Print").Columns.Add("ID", GetType(Long))
        ds.Tables("Print").Columns.Add("RFiForoosh", GetType(String))
        ds.Tables("Print").Columns.Add("Above", GetType(String))
        ds.Tables("Print").Columns.Add("Below", GetType(String))
        ds.Tables("Print").Columns.Add("BarCode", GetType(Byte()))
        ds.Tables("Print").Columns.Add("RFiDiscount", GetType(String))
        MouseWait()
        Dim bc() As Byte
        For Each gr As DataGridViewRow In dgv.Rows
            ' The barcode is built from the ID cell, which holds the good's Code. It is made once
            ' per grid row and reused for every copy of that row.
            If RBtype1.Checked() Then
                bc = frmBarCodeGenerator2.BarCode2(gr.Cells("ID").Value)
            Else
                bc = frmBarCodeGenerator.BarCode(gr.Cells("ID").Value)
            End If
            ' One Print row is added per copy: a Tedad of "3" gives three identical labels. Zero
            ' or non-numeric quantities give none.
            For a As Integer = 1 To Val(gr.Cells("Tedad").Value.ToString.Replace(",", ""))
                ds.Tables("Print").Rows.Add(gr.Cells("GName").Value, gr.Cells("Prop1").Value.ToString, gr.Cells("Prop2").Value.ToString, gr.Cells("Prop3").Value.ToString, gr.Cells("Prop4").Value.ToString, gr.Cells("Prop5").Value.ToString, gr.Cells("Prop6").Value.ToString, gr.Cells("ID").Value, gr.Cells("RFiForoosh").Value, gr.Cells("Above").Value, gr.Cells("Below").Value, bc, gr.Cells("RFiDiscount").Value)
            Next
        Next
        MouseUnWait()
        Dim connstring As System.Data.SqlClient.SqlConnectionStringBuilder
        ' The report folder is derived from the attached database file's directory, minus its last
        ' five characters, plus "\Reports". For example, "C:\App\Data" becomes "C:\App\Reports".
        connstring = New System.Data.SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim path As String = IO.Path.GetDirectoryName(connstring.AttachDBFilename)
        path = path.Substring(0, path.Length - 5)
        frmCReporting.Reporting(path & "\Reports", "brc", ds.Tables("Print"), "", New DataTable() {})
        InsertToLog("چاپ بار کد ", 17)
        ' The Print table is dropped afterwards so the next print starts from an empty table.
        If ds.Tables.Contains("Print") Then ds.Tables.Remove("Print")
        Array.Clear(bc, 0, bc.Length)
        GC.Collect()

    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
    End Sub

    Private Sub txtAbove_GotFocus(sender As Object, e As EventArgs) Handles txtAbove.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtBelow_GotFocus(sender As Object, e As EventArgs) Handles txtBelow.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtAbove_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAbove.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtBelow_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBelow.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboProp1_GotFocus(sender As Object, e As EventArgs) Handles cboProp1.GotFocus, cboProp2.GotFocus, cboProp3.GotFocus, cboProp4.GotFocus, cboProp5.GotFocus, cboProp6.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboProp1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboProp1.KeyPress, cboProp2.KeyPress, cboProp3.KeyPress, cboProp4.KeyPress, cboProp5.KeyPress, cboProp6.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' The panel number comes from the eighth character of the parent panel's name:
            ' "pnlProp3" gives 3. Enter moves to the first control of pnlProp4 only when i is
            ' greater than 3; otherwise it goes to txtAbove. Other keys are left alone.
            If i > Val(sender.Parent.Name.Substring(7, 1)) Then
                Me.Controls("pnlProp" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls(0).Focus()
            Else
                txtAbove.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads every good, sorted by name, into the GName table and binds it with GName shown and
    ''' Code as the value. A False result makes MeIni stop.
    ''' </summary>
    Private Function FillcboGName(Optional FilterColName As String = Nothing) As Boolean
        If Not LoadData("select ID,Code,SpecialCode,GName,Description from Good order by GName", "GName", ds, cnnAccounting, True) Then Return False
        ' Code is made the primary key; ADO.NET rejects this if two goods share a Code.
        ds.Tables("GName").PrimaryKey = {ds.Tables("GName").Columns("Code")}

        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        Return True
    End Function
#Region "Preload Invoices"
    ''' <summary>
    ''' Replaces the grid with the lines of the invoice whose ID is the form's Tag. Quantities and
    ''' properties come from IVHistory; the price and discount come from Good, using the same
    ''' fixed-or-percentage rule as the selection handler. Above and Below are copied from the
    ''' current text boxes.
    ''' </summary>
    Private Sub FillInvoices()
        Dim dt As New DataTable
        Dim sqlcmd = "SELECT Good.Code,Good.DiscountAmount,Good.Rial, " &
"Good.GName, IVHistory.Tedad, IVHistory.Prop1, IVHistory.Prop2, IVHistory.Prop3," &
   "IVHistory.Prop4, IVHistory.Prop5, IVHistory.Prop6, Good.Fi1 FROM IVHistory INNER JOIN " &
"Good ON IVHistory.GID = Good.ID" & " WHERE IVID =" & Me.Tag.ToString
        If Not LoadTable(sqlcmd, dt, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        Dim DisAmount As Double = 0
        For Each r As DataRow In dt.Rows
            If r("Rial") Then
                DisAmount = (r("Fi1") - r("DiscountAmount"))
            Else
                DisAmount = (r("Fi1") * ((100 - r("DiscountAmount")) / 100))
            End If
            ' Uses the same column order as btnAddRow, with Code in the ID column and Fi1 as the
            ' sale price.
            dgv.Rows.Add(r("GName"), r("Prop1"), r("Prop2"), r("Prop3"), r("Prop4"), r("Prop5"), r("Prop6"), r("Code"), r("Fi1"), r("Tedad"), txtAbove.Text.Trim, txtBelow.Text.Trim, Val(DisAmount.ToString))
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Narrows the list to goods whose name contains the typed text, e.g. typing "tea" leaves only
    ''' names containing "tea". When nothing matches, the full table is rebound only if it is not
    ''' already bound. A blank text always restores the full list.
    ''' </summary>
    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim S As String = cboGName.Text
        If Not String.IsNullOrWhiteSpace(S) Then

            Dim dv As New DataView(ds.Tables("GName"))
            dv.RowFilter = String.Format("GName LIKE '%{0}%'", EscapeLike(S))
            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code", True)
            ElseIf cboGName.DataSource IsNot ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If

        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If
        ' Rebinding replaces the combo text, so the typed text is put back and the caret moved to
        ' its end.
        cboGName.Text = S
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboGName.KeyUp

        GNameTxt = cboGName.Text.Trim

    End Sub

    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboGName.DropDownClosed

        ' Numeric text is left alone so KeyDown can resolve it as a Code. Otherwise, closing the
        ' list with nothing chosen clears the selection but keeps what the user typed.
        If IsNumeric(GNameTxt) Then Exit Sub
        If cboGName.SelectedItem Is Nothing Then cboGName.SelectedIndex = -1 : cboGName.Text = GNameTxt

    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        Sel(sender)
    End Sub

    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        ' Typing opens the drop-down so the filtered matches are visible.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Enter resolves the text to a good in up to three steps: by Code when numeric, then by
    ''' SpecialCode, then through the BarCode table. Each step runs only while SelectedValue is
    ''' still Nothing. Before selecting, the full GName table is rebound, because the filtered view
    ''' may not contain the target. For example, "1024" is tried as Code 1024, then as SpecialCode
    ''' '1024', then as a barcode.
    ''' </summary>
    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True

        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            cboGName.Text = cboGName.Text.Trim

            Dim T = cboGName.Text
            If cboGName.SelectedValue Is Nothing AndAlso (IsNumeric(cboGName.Text)) Then
                If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                ' IsNumeric accepts text such as "12.5" that Long.TryParse rejects. Such text
                ' selects nothing here and falls through to the SpecialCode check.
                If Long.TryParse(T, Nothing) Then cboGName.SelectedValue = CLng(T)
            End If
            'END Check Code
            'Check Special Code
            If IsNothing(cboGName.SelectedValue) Then
                ' Single quotes are doubled so the text stays one literal inside the
                ' DataTable.Select expression.
                Dim Cr = "SpecialCode = '" & T.Replace("'", "''") & "'"
                Dim r() As DataRow
                r = ds.Tables("GName").Select(Cr)
                If r.Length > 0 Then
                    If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    cboGName.SelectedValue = r(0)("Code")
                End If
            End If
            'END Check Special Code
            'Check BarCode
            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then 'Barcode
                Using cmd As New SqlClient.SqlCommand
                    cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                    cmd.Parameters.AddWithValue("@BarCode", T)
                    cmd.Connection = cnnAccounting
                    Dim gtemp = cmd.ExecuteScalar
                    ' ExecuteScalar gives Nothing when no barcode row matches and DBNull when GID
                    ' is null; both are skipped. The GID is matched against the ID column, and the
                    ' row's Code is then selected.
                    If Not IsDBNull(gtemp) AndAlso Not IsNothing(gtemp) Then
                        Dim cr = $"ID = {gtemp}"
                        Dim r() As DataRow
                        r = ds.Tables("GName").Select(cr)
                        If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        If r.Length > 0 Then
                            cboGName.SelectedValue = r(0)("Code")
                        End If

                    End If

                End Using

            End If
            'END Check BarCode

        End If
        ' Focus moves on even when no good was found.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Replaces the grid with the lines of the single most recent invoice whose Sanad has DID = -1,
    ''' newest by IDate, then by SanadID. Discounted prices follow the same fixed-or-percentage
    ''' rule.
    ''' </summary>
    Private Sub btnLastKharid_Click(sender As Object, e As EventArgs) Handles btnLastKharid.Click
        Dim dt As New DataTable, DisAmount As Double = 0
        Dim sqlcmd As Object
        sqlcmd = "SELECT Good.Code,Good.DiscountAmount,Good.Rial, " &
"Good.GName, IVHistory.Tedad, IVHistory.Prop1, IVHistory.Prop2, IVHistory.Prop3," &
   "IVHistory.Prop4, IVHistory.Prop5, IVHistory.Prop6, Good.Fi1 FROM IVHistory INNER JOIN " &
"Good ON IVHistory.GID = Good.ID" & " WHERE IVID IN(SELECT TOP(1) InVoice.ID FROM InVoice INNER JOIN Sanad ON Sanad.ID=InVoice.SanadID WHERE Sanad.DID=-1 ORDER BY IDate DESC,SanadID DESC)"


        If Not LoadTable(sqlcmd, dt, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        For Each r As DataRow In dt.Rows
            If r("Rial") Then
                DisAmount = r("Fi1") - r("DiscountAmount")
            Else
                DisAmount = (r("Fi1") * ((100 - r("DiscountAmount")) / 100))
            End If
            dgv.Rows.Add(r("GName"), r("Prop1"), r("Prop2"), r("Prop3"), r("Prop4"), r("Prop5"), r("Prop6"), r("Code"), r("Fi1"), r("Tedad"), txtAbove.Text.Trim, txtBelow.Text.Trim, Val(DisAmount.ToString))
        Next
    End Sub

    ''' <summary>
    ''' Lists one row for every good whose SID is above 0, with a null SID counted as 0. The
    ''' quantity is the total Tedad across all of its IVHistory rows, or 0 when it has none, thanks
    ''' to the left join and ISNULL. Property cells are left empty.
    ''' </summary>
    Private Sub btnGoods_Click(sender As Object, e As EventArgs) Handles btnGoods.Click
        Dim dt As New DataTable, DisAmount As Double = 0
        Dim sqlcmd As Object
        sqlcmd = "SELECT A.*,B.SumTedad FROM(SELECT Good.ID, Good.Code, Good.GName, Good.Fi1,Good.DiscountAmount,Good.Rial FROM Good WHERE (ISNULL(Good.SID, 0) > 0))A" &
                " INNER JOIN(SELECT Good.ID,ISNULL(SUM(IVHistory.Tedad),0)SumTedad FROM Good LEFT OUTER JOIN IVHistory ON Good.ID=IVHistory.GID WHERE(ISNULL(Good.SID, 0) > 0) GROUP BY Good.ID)B ON A.ID=B.ID"


        If Not LoadTable(sqlcmd, dt, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        For Each r As DataRow In dt.Rows
            If r("Rial") Then
                DisAmount = r("Fi1") - r("DiscountAmount")
            Else
                DisAmount = (r("Fi1") * ((100 - r("DiscountAmount")) / 100))
            End If
            dgv.Rows.Add(r("GName"), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, r("Code"), r("Fi1"), r("SumTedad"), txtAbove.Text.Trim, txtBelow.Text.Trim, Val(DisAmount.ToString))
        Next
    End Sub

    Private Sub dgv_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellEndEdit
        ' After editing the quantity or price cells, the value becomes a plain number with commas
        ' removed: "1,500" becomes 1500 and non-numeric text becomes 0. btnPrint reads this value
        ' as the copy count.
        If e.ColumnIndex = dgv.Columns("Tedad").Index OrElse e.ColumnIndex = dgv.Columns("RFiForoosh").Index Then dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Val(Convert.ToString(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value).Replace(",", ""))
    End Sub

    Private Sub txtDiscountfi_TextChanged(sender As Object, e As EventArgs) Handles txtDiscountfi.TextChanged
        FormatCur(sender, False, False)
    End Sub
End Class
