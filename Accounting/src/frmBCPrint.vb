''' <summary>
''' Lets the user queue goods with their property values, sale price and copy count in a grid, then
''' prints barcode labels through a report. MeIni must run first: it checks the edition and
''' permission, labels the six property panels and grid columns from the Custom table, binds the
''' goods list and shows as many property panels as the seventh character of strV allows, counting
''' them in field i. Picking a good loads its ID, its five Fi prices and the distinct property
''' values used before for it, all into the shared dataset ds. Printing expands each grid row into
''' one report row per copy, each carrying the barcode image bytes.
''' </summary>
Public Class frmBCPrint
    ''' <summary>
    ''' Number of property panels shown by MeIni; the Enter handler for the property boxes reads it
    ''' to know which panel is last.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Holds every table this form loads (Custom, GName, Prop1 to Prop6) plus the temporary Print
    ''' table, so the combo boxes bound to ds share it.
    ''' </summary>
    Dim ds As New DataSet
    Dim cmd As SqlClient.SqlCommand

    Friend Sub MeIni()
        ' Stops unless frmStart.B(False) is true and the sixth character of strV parses to 1,
        ' showing a critical message box instead.
        If Not frmStart.B(False) OrElse CDbl(strV.Substring(5, 1)) <> 1 Then
            MsgBox("امكان چاپ باركد در اين ويرايش وجود ندارد", MsgBoxStyle.Critical, strTitle)
            Exit Sub
        End If
        If Not RCheck(CLng(frmMain.lblUName.Tag), 204, True) Then Exit Sub

        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        'Load Custom Prop
        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub
        ' This loop declares its own i, so the field i is still 0 when the panel layout below
        ' starts counting.
        For i As Integer = 1 To 6
            ' Only the first Custom row is read, so Custom needs at least one row; its KeyN and
            ' PropN give the tag and caption for both panel N and grid column PropN.
            Me.Controls.Item("pnlProp" & i).Controls.Item("cboProp" & i).Tag = ds.Tables("Custom").Rows(0).Item("Key" & i)
            Me.Controls.Item("pnlProp" & i).Controls.Item("lblProp" & i).Text = ds.Tables("Custom").Rows(0).Item("Prop" & i)
            dgv.Columns.Item("Prop" & i).Tag = ds.Tables("Custom").Rows(0).Item("Key" & i)
            dgv.Columns.Item("Prop" & i).HeaderText = ds.Tables("Custom").Rows(0).Item("Prop" & i)
        Next

        If Not LoadData("select GName,ID,Code from Good order by GName", "GName", ds, cnnAccounting, True) Then Exit Sub
        cboGName.DataSource = ds
        cboGName.DisplayMember = "GName.GName"
        cboGName.ValueMember = "GName.Code"
        ' Setting DataSource raises SelectedIndexChanged before ValueMember is set, and the
        ' handler ignores that call; going to -1 and then to 0 raises it again with ValueMember in
        ' place, so the first good's prices and history load.
        cboGName.SelectedIndex = -1

        If cboGName.Items.Count > 0 Then cboGName.SelectedIndex = 0

        'ShowProp
        If strV <> "" AndAlso Not strV.EndsWith("Demo") Then
            ' Each block shows one more panel and lays panels out two per row: at even i the panel
            ' goes at the right edge, on row i/2, below cboFi. At odd i it takes the Top of the
            ' panel just before it and sits at Left 12. For example, with the digit 3 the three
            ' blocks leave i at 3 with panels 1 to 3 visible. Panel 3 sits at cboFi.Bottom + 36,
            ' and the form grows by 32 twice, at i = 1 and i = 3.
            If CDbl(strV.Substring(6, 1)) >= 1 Then
                If i Mod 2 = 0 Then
                    pnlProp1.Top = CInt(cboFi.Bottom + i / 2 * 32 + 4)
                    pnlProp1.Left = Me.Width - pnlProp1.Width - 10
                Else
                    pnlProp2.Top = Me.Controls.Item("pnlProp" & i).Top
                    pnlProp1.Left = 12
                End If
                i += 1
                Me.Controls.Item("pnlProp" & i).Visible = True
                dgv.Columns.Item("Prop" & i).Visible = True

                ' An odd i after the increment means a new row of panels has started, so the form
                ' gets 32 pixels taller.
                If i Mod 2 <> 0 Then
                    Me.Height += 32
                End If
            End If
            If CDbl(strV.Substring(6, 1)) >= 2 Then
                If i Mod 2 = 0 Then
                    pnlProp2.Top = CInt(cboFi.Bottom + i / 2 * 32 + 4)
                    pnlProp2.Left = Me.Width - pnlProp2.Width - 10
                Else
                    pnlProp2.Top = Me.Controls.Item("pnlProp" & i).Top
                    pnlProp2.Left = 12
                End If
                i += 1
                Me.Controls.Item("pnlProp" & i).Visible = True
                dgv.Columns.Item("Prop" & i).Visible = True

                If i Mod 2 <> 0 Then
                    Me.Height += 32
                End If
            End If
            If CDbl(strV.Substring(6, 1)) >= 3 Then
                If i Mod 2 = 0 Then
                    pnlProp3.Top = CInt(cboFi.Bottom + i / 2 * 32 + 4)
                    pnlProp3.Left = Me.Width - pnlProp3.Width - 10
                Else
                    pnlProp3.Top = Me.Controls.Item("pnlProp" & i).Top
                    pnlProp3.Left = 12
                End If
                i += 1
                Me.Controls.Item("pnlProp" & i).Visible = True
                dgv.Columns.Item("Prop" & i).Visible = True

                If i Mod 2 <> 0 Then
                    Me.Height += 32
                End If
            End If
            If CDbl(strV.Substring(6, 1)) >= 4 Then
                If i Mod 2 = 0 Then
                    pnlProp4.Top = CInt(cboFi.Bottom + i / 2 * 32 + 4)
                    pnlProp4.Left = Me.Width - pnlProp4.Width - 10
                Else
                    pnlProp4.Top = Me.Controls.Item("pnlProp" & i).Top
                    pnlProp4.Left = 12
                End If
                i += 1
                Me.Controls.Item("pnlProp" & i).Visible = True
                dgv.Columns.Item("Prop" & i).Visible = True

                If i Mod 2 <> 0 Then
                    Me.Height += 32
                End If
            End If
            If CDbl(strV.Substring(6, 1)) >= 5 Then
                If i Mod 2 = 0 Then
                    pnlProp5.Top = CInt(cboFi.Bottom + i / 2 * 32 + 4)
                    pnlProp5.Left = Me.Width - pnlProp5.Width - 10
                Else
                    pnlProp5.Top = Me.Controls.Item("pnlProp" & i).Top
                    pnlProp5.Left = 12
                End If
                i += 1
                Me.Controls.Item("pnlProp" & i).Visible = True
                dgv.Columns.Item("Prop" & i).Visible = True

                If i Mod 2 <> 0 Then
                    Me.Height += 32
                End If
            End If
            If CDbl(strV.Substring(6, 1)) >= 6 Then
                If i Mod 2 = 0 Then
                    pnlProp6.Top = CInt(cboFi.Bottom + i / 2 * 32 + 4)
                    pnlProp6.Left = Me.Width - pnlProp6.Width - 10
                Else
                    pnlProp6.Top = Me.Controls.Item("pnlProp" & i).Top
                    pnlProp6.Left = 12
                End If
                i += 1
                Me.Controls.Item("pnlProp" & i).Visible = True
                dgv.Columns.Item("Prop" & i).Visible = True

                If i Mod 2 <> 0 Then
                    Me.Height += 32
                End If
            End If
        End If

        Dim vFontStyle As FontStyle = FontStyle.Regular
        ' A registry FontStyle of 1 makes the grid bold; the grid font size comes from the
        ' registry, defaulting to the form's own size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then
            vFontStyle = FontStyle.Bold
        End If

        dgv.Font = New Font(Me.Font.Name, CType(GetRegistryValue("Settings", "FontSize", Me.Font.Size), Single), vFontStyle)

        Me.Show()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGName.KeyPress
        ' On Enter with a positive number typed, the good is picked by Code; typing 125 selects
        ' the good whose Code is 125, if one is bound.
        If Asc(e.KeyChar) = 13 AndAlso Val(cboGName.Text.Trim) > 0 Then cboGName.SelectedValue = CLng(Val(cboGName.Text.Trim))
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGName.LostFocus
        sender.Text = sender.Text.Trim
        ' Text that matches no bound good is cleared when focus leaves.
        If sender.SelectedValue Is Nothing Then sender.Text = ""
    End Sub

    Private Sub cboGName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGName.SelectedIndexChanged
        ' With On Error Resume Next, a failing statement is skipped and the handler continues at
        ' the next one.
        On Error Resume Next
        ' Skips the calls raised while the list is being bound, before ValueMember is Code.
        If cboGName.ValueMember = "" Then Exit Sub
        If cboGName.SelectedValue Is Nothing Then Exit Sub

        'Get ID
        cmd = New SqlClient.SqlCommand("select ID from Good where Code=@Code", cnnAccounting)
        ' The selected value is the good's Code; its ID is looked up here and kept in txtGID for
        ' the history queries.
        cmd.Parameters.AddWithValue("@Code", cboGName.SelectedValue)
        txtGID.Text = Val(cmd.ExecuteScalar()).ToString
        cmd.Dispose()

        'Fill Fi
        cmd = New SqlClient.SqlCommand("select Fi1,Fi2,Fi3,Fi4,Fi5 from Good where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", cboGName.SelectedValue)

        Dim r As SqlClient.SqlDataReader
        r = cmd.ExecuteReader
        r.Read()
        cboFi.Items.Clear()
        ' The reader has the five columns Fi1 to Fi5, so cboFi gets five price entries, and the
        ' first is selected.
        For i As Integer = 0 To r.FieldCount - 1
            cboFi.Items.Add(r.Item(i))
        Next

        cboFi.SelectedIndex = 0
        r.Close()
        cmd.Dispose()

        'fill History Prop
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
    End Sub

    Private Sub frmBCPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub txtTedad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTedad.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtTedad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTedad.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTedad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTedad.TextChanged
        FormatCur(sender, True, True)
    End Sub

    Private Sub btnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRow.Click
        If cboGName.SelectedValue Is Nothing Then Exit Sub
        ' The copy count is read with its thousands commas removed, so "1,200" counts as 1200;
        ' zero or less adds nothing.
        If Val(txtTedad.Text.Replace(",", "")) <= 0 Then Exit Sub
        ' Values are given in grid column order: name, Prop1 to Prop6, the good's Code in the ID
        ' column, price, copy count, and the above and below texts.
        dgv.Rows.Add(cboGName.Text, cboProp1.Text.Trim, cboProp2.Text.Trim, cboProp3.Text.Trim, cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim, cboGName.SelectedValue, cboFi.Text, txtTedad.Text, txtAbove.Text.Trim, txtBelow.Text.Trim)
    End Sub

    Private Sub btnRemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveRow.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        dgv.Rows.Remove(dgv.SelectedRows.Item(0))
    End Sub

    Private Sub cboFi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFi.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboFi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFi.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtRFiForoosh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFi.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If dgv.RowCount = 0 Then Exit Sub
        ' Print is rebuilt on each click, and its columns match the order of values added in the
        ' loop below.
        If ds.Tables.Contains("Print") Then ds.Tables.Remove("Print")
        ds.Tables.Add("Print")
        ds.Tables("Print").Columns.Add("GName", GetType(String))
        ds.Tables("Print").Columns.Add("Prop1", GetType(String))
        ds.Tables("Print").Columns.Add("Prop2", GetType(String))
        ds.Tables("Print").Columns.Add("Prop3", GetType(String))
        ds.Tables("Print").Columns.Add("Prop4", GetType(String))
        ds.Tables("Print").Columns.Add("Prop5", GetType(String))
        ds.Tables("Print").Columns.Add("Prop6", GetType(String))
        ds.Tables("Print").Columns.Add("ID", GetType(Int64))
        ds.Tables("Print").Columns.Add("RFiForoosh", GetType(String))
        ds.Tables("Print").Columns.Add("Above", GetType(String))
        ds.Tables("Print").Columns.Add("Below", GetType(String))
        ds.Tables("Print").Columns.Add("BarCode", GetType(Byte()))

        MouseWait()
        Dim by As Byte()
        Dim row As DataGridViewRow
        For Each row In dgv.Rows
            ' The barcode is built once per grid row from its ID cell, which holds the Code, and
            ' the same byte array is shared by all that row's copies.
            by = frmBarCode.BarCode(CLng(row.Cells("ID").Value))
            ' A row whose Tedad is "3" adds three identical label rows.
            For i As Integer = 1 To CInt(Val(row.Cells("Tedad").Value.ToString.Replace(",", "")))
                ds.Tables("Print").Rows.Add(row.Cells("GName").Value, row.Cells("Prop1").Value.ToString, row.Cells("Prop2").Value.ToString, row.Cells("Prop3").Value.ToString, row.Cells("Prop4").Value.ToString, row.Cells("Prop5").Value.ToString, row.Cells("Prop6").Value.ToString, row.Cells("ID").Value, row.Cells("RFiForoosh").Value, row.Cells("Above").Value, row.Cells("Below").Value, by)
            Next
        Next
        MouseUnWait()

        Dim vCS As New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim vRepPath As String = IO.Path.GetDirectoryName(vCS.AttachDBFilename)
        ' The report folder is the database file's directory less its last five characters plus
        ' \Reports; for C:\App\Data that gives C:\App\Reports.
        vRepPath = vRepPath.Substring(0, vRepPath.Length - 5)

        frmCReporting.Reporting(vRepPath & "\Reports", "brc", ds.Tables("Print"), "", New DataTable() {})
        ' The Print table is dropped once the report call returns, so ds keeps only the lookup
        ' tables.
        If ds.Tables.Contains("Print") Then ds.Tables.Remove("Print")
        ' by still refers to the last grid row's barcode, and only that array is zeroed here.
        Array.Clear(by, 0, by.Length)
        GC.Collect()
    End Sub

    Private Sub dgvBCPrint_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' The index of the newly added row goes to SelRow.
        SelRow(sender, e.RowIndex)
    End Sub

    Private Sub txtAbove_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAbove.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtBelow_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBelow.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtAbove_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAbove.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtBelow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBelow.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboProp1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProp6.GotFocus, cboProp5.GotFocus, cboProp4.GotFocus, cboProp3.GotFocus, cboProp2.GotFocus, cboProp1.GotFocus
        Sel(sender)
    End Sub

    ''' <summary>
    ''' The panel name pnlPropN has N at index 7. If more than N panels are shown, Enter moves to
    ''' the first control of pnlProp(N+1). Otherwise it moves to txtAbove. With i = 3, Enter in
    ''' cboProp2 goes to panel 3, and in cboProp3 goes to txtAbove.
    ''' </summary>
    Private Sub cboProp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboProp6.KeyPress, cboProp5.KeyPress, cboProp4.KeyPress, cboProp3.KeyPress, cboProp2.KeyPress, cboProp1.KeyPress
        If Asc(e.KeyChar) <> 13 Then Exit Sub
        If i > Val(sender.Parent.Name.Substring(7, 1)) Then
            Me.Controls.Item("pnlProp" & Val(sender.Parent.Name.Substring(7, 1)) + 1).Controls.Item(0).Focus()
        Else
            txtAbove.Focus()
        End If
    End Sub
End Class
