' Sets up an inventory-history window before it is shown: it reads six configurable property
' captions and keys, lays out the property filter panels, fills every filter combo from the
' database, builds a query over vewIVHistory for the document kind held in the form's Tag, and
' applies the caller's initial filter values. Every load returns a Boolean, and any failure exits
' before Show, so the window stays hidden. The dataset ds is shared by all loads, each adding its
' own named table, and several combos bind to it at once.
Option Compare Text
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmIVHistory
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Entry point for callers. Tag must already hold one of -1, -2, -11, -22 or -12 before the
    ''' call, because both the query and the captions depend on it. The optional IDs and texts
    ''' preselect filters, and a zero ID leaves the matching combo unselected.
    ''' </summary>
    Friend Sub MeIni(FDate As String, TDate As String, Master As Boolean, Returned As Boolean, Optional GCode As ULong = 0, Optional GGID As ULong = 0,
                     Optional Prop1 As String = Nothing, Optional Prop2 As String = Nothing, Optional Prop3 As String = Nothing, Optional Prop4 As String = Nothing, Optional Prop5 As String = Nothing, Optional Prop6 As String = Nothing,
                         Optional PNameTxt As String = Nothing, Optional PGID As ULong = 0, Optional PtID As ULong = 0, Optional UserID As ULong = 0)
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' Row 0 of Custom supplies a key and a caption for each of the six properties, so the
        ' table must have at least one row.
        If Not LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) Then Exit Sub

        For i As Integer = 1 To 6
            ' The same key goes on the filter combo and the grid column, so a filter and its
            ' column can be matched through their Tag.
            gbxFilter.Controls("pnlProp" & i).Controls("cboProp" & i).Tag = ds.Tables("Custom").Rows(0)("Key" & i)
            gbxFilter.Controls("pnlProp" & i).Controls("lblProp" & i).Text = ds.Tables("Custom").Rows(0)("Prop" & i)
            dgv.Columns("Prop" & i).Tag = ds.Tables("Custom").Rows(0)("Key" & i)
            dgv.Columns("Prop" & i).HeaderText = ds.Tables("Custom").Rows(0)("Prop" & i)
        Next

        ' Base height covers the fixed filters down to cboGName plus the bottom panel. Each new
        ' row of property panels below adds 32.
        gbxFilter.Height = cboGName.Bottom + pnlSBottom.Height + 8
        If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
            ' Character seven of strV, zero-padded to twenty characters and compared as a number,
            ' gives how many of the six property panels are shown. Each block below runs only when
            ' that count reaches its panel number.
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
                ' The class-level counter i picks the slot. An even i places the panel at the
                ' right of a new row, so with i = 2 its Top is cboGName.Bottom + 2/2*32 + 4 = 36
                ' below the combo. An odd i aligns it with panel i's row at the left edge.
                If i Mod 2 = 0 Then
                    pnlProp1.Top = cboGName.Bottom + (i / 2 * 32) + 4
                    pnlProp1.Left = gbxFilter.Width - pnlProp1.Width - 10
                Else
                    pnlProp2.Top = gbxFilter.Controls.Item("pnlProp" & i).Top
                    pnlProp1.Left = 12
                End If
                i += 1
                gbxFilter.Controls.Item("pnlProp" & i).Visible = True
                ' Height grows only when i becomes odd, which opens a new two-panel row.
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then
                If i Mod 2 = 0 Then
                    pnlProp2.Top = cboGName.Bottom + (i / 2 * 32) + 4
                    pnlProp2.Left = gbxFilter.Width - pnlProp2.Width - 10
                Else
                    pnlProp2.Top = gbxFilter.Controls.Item("pnlProp" & i).Top
                    pnlProp2.Left = 12
                End If
                i += 1
                gbxFilter.Controls.Item("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then
                If i Mod 2 = 0 Then
                    pnlProp3.Top = cboGName.Bottom + (i / 2 * 32) + 4
                    pnlProp3.Left = gbxFilter.Width - pnlProp3.Width - 10
                Else
                    pnlProp3.Top = gbxFilter.Controls.Item("pnlProp" & i).Top
                    pnlProp3.Left = 12
                End If
                i += 1
                gbxFilter.Controls.Item("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then
                If i Mod 2 = 0 Then
                    pnlProp4.Top = cboGName.Bottom + (i / 2 * 32) + 4
                    pnlProp4.Left = gbxFilter.Width - pnlProp4.Width - 10
                Else
                    pnlProp4.Top = gbxFilter.Controls.Item("pnlProp" & i).Top
                    pnlProp4.Left = 12
                End If
                i += 1
                gbxFilter.Controls.Item("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then
                If i Mod 2 = 0 Then
                    pnlProp5.Top = cboGName.Bottom + (i / 2 * 32) + 4
                    pnlProp5.Left = gbxFilter.Width - pnlProp5.Width - 10
                Else
                    pnlProp5.Top = gbxFilter.Controls.Item("pnlProp" & i).Top
                    pnlProp5.Left = 12
                End If
                i += 1
                gbxFilter.Controls.Item("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then
                If i Mod 2 = 0 Then
                    pnlProp6.Top = cboGName.Bottom + (i / 2 * 32) + 4
                    pnlProp6.Left = gbxFilter.Width - pnlProp6.Width - 10
                Else
                    pnlProp6.Top = gbxFilter.Controls.Item("pnlProp" & i).Top
                    pnlProp6.Left = 12
                End If
                i += 1
                gbxFilter.Controls.Item("pnlProp" & i).Visible = True
                If i Mod 2 <> 0 Then gbxFilter.Height += 32
            End If
        End If

        ' The second alternative joins Tag with Tag minus its first character. Tag -1 gives DID=-1
        ' or DID=-11 (with -100 added below), and Tag -2 gives DID=-2 or DID=-22. SQL is only
        ' stored here, not run.
        SQL = "SELECT * from vewIVHistory where Main=1 and (DID=" & Tag.ToString & " or DID=" & Tag.ToString & Tag.ToString.Remove(0, 1)
        If Tag = -1 Then SQL += " or DID=-100"
        SQL += ")"

        ' The registry setting chosen in the settings form decides how the goods combo is filled.
        ' A non-blank value also enables live text filtering further down.
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        If GCode > 0 Then cboGName.SelectedValue = CLng(GCode)

        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(cboPName.Tag) Then Exit Sub
        ' Set as text rather than by ID, so a name with no matching item still shows in the box.
        cboPName.Text = PNameTxt

        If Not FillcboGGName() Then Exit Sub
        If GGID > 0 Then cboGGName.SelectedValue = CLng(GGID)

        If Not FillcboPGName() Then Exit Sub
        If PGID > 0 Then cboPGName.SelectedValue = CLng(PGID)

        If Not FillcboPtName() Then Exit Sub
        If PtID > 0 Then cboPtName.SelectedValue = CLng(PtID)


        If Not FillcboMtID(String.Empty) Then Exit Sub
        cboMtID.SelectedIndex = 0

        If Not FillcboUser(String.Empty) Then Exit Sub
        ' With no user ID, the selection is cleared to DBNull.
        If UserID > 0 Then cboUser.SelectedValue = CLng(UserID) Else cboUser.SelectedValue = DBNull.Value

        ' Only non-empty distinct values are offered. The DisplayMember "table.column" resolves
        ' against the shared dataset.
        If Not LoadData("select Distinct(Prop1) from IVHistory where Prop1<>''", "Prop1", ds, cnnAccounting, True) Then Exit Sub
        cboProp1.DataSource = ds
        cboProp1.DisplayMember = "Prop1.Prop1"
        ' Clearing the index first stops the first value from being picked automatically, so only
        ' the caller's text (possibly Nothing) stays.
        cboProp1.SelectedIndex = -1
        cboProp1.Text = Prop1

        If Not LoadData("select Distinct(Prop2) from IVHistory where Prop2<>''", "Prop2", ds, cnnAccounting, True) Then Exit Sub
        cboProp2.DataSource = ds
        cboProp2.DisplayMember = "Prop2.Prop2"
        cboProp2.SelectedIndex = -1
        cboProp2.Text = Prop2

        If Not LoadData("select Distinct(Prop3) from IVHistory where Prop3<>''", "Prop3", ds, cnnAccounting, True) Then Exit Sub
        cboProp3.DataSource = ds
        cboProp3.DisplayMember = "Prop3.Prop3"
        cboProp3.SelectedIndex = -1
        cboProp3.Text = Prop3

        If Not LoadData("select Distinct(Prop4) from IVHistory where Prop4<>''", "Prop4", ds, cnnAccounting, True) Then Exit Sub
        cboProp4.DataSource = ds
        cboProp4.DisplayMember = "Prop4.Prop4"
        cboProp4.SelectedIndex = -1
        cboProp4.Text = Prop4

        If Not LoadData("select Distinct(Prop5) from IVHistory where Prop5<>''", "Prop5", ds, cnnAccounting, True) Then Exit Sub
        cboProp5.DataSource = ds
        cboProp5.DisplayMember = "Prop5.Prop5"
        cboProp5.SelectedIndex = -1
        cboProp5.Text = Prop5

        If Not LoadData("select Distinct(Prop6) from IVHistory where Prop6<>''", "Prop6", ds, cnnAccounting, True) Then Exit Sub
        cboProp6.DataSource = ds
        cboProp6.DisplayMember = "Prop6.Prop6"
        cboProp6.SelectedIndex = -1
        cboProp6.Text = Prop6

        If strV <> "" AndAlso Not strV.EndsWith("Demo") Then
            ' The same digit that revealed the filter panels reveals the matching grid columns.
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then dgv.Columns("Prop1").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then dgv.Columns("Prop2").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then dgv.Columns("Prop3").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then dgv.Columns("Prop4").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then dgv.Columns("Prop5").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then dgv.Columns("Prop6").Visible = True
            ' Character sixteen equal to 1 shows the FiNP and Discount columns.
            If strV.PadRight(20, "0").Substring(15, 1) = 1 Then
                FiNP.Visible = True
                Discount.Visible = True
            End If
        End If

        ' Tag chooses the window title, the two check-box tags (the document kinds they stand for)
        ' and their captions. Any other Tag value leaves the designer defaults in place.
        If Tag = -1 Then
            Text = "خریدها"
            chkMaster.Tag = -1
            chkReturned.Tag = -11
            chkMaster.Text = "خرید"
            chkReturned.Text = "برگشت از فروش"
            chkBnf.Text = "رسید انبار"
        ElseIf Tag = -2 Then
            Text = "فروش ها"
            chkMaster.Tag = -2
            chkReturned.Tag = -22
            chkMaster.Text = "فروش"
            chkReturned.Text = "برگشت از خرید"
            chkBnf.Text = "حواله انبار"
        ElseIf Tag = -11 Then
            Text = "خرید و برگشت از خرید"
            chkMaster.Tag = -1
            chkReturned.Tag = -22
            chkMaster.Text = "خرید"
            chkReturned.Text = "برگشت از خرید"
            chkBnf.Text = "رسید انبار"
        ElseIf Tag = -22 Then
            Text = "فروش و برگشت از فروش"
            chkMaster.Tag = -2
            chkReturned.Tag = -11
            chkMaster.Text = "فروش"
            chkReturned.Text = "برگشت از فروش"
            chkBnf.Text = "حواله انبار"
        ElseIf Tag = -12 Then
            Text = "رسیدها و حواله های انبار"
            chkMaster.Tag = -1
            chkReturned.Tag = -2
            chkMaster.Text = "رسید انبار"
            chkReturned.Text = "حواله انبار"
            ' For -12 the benefit and chkBnf options are turned off, and chkBenefit is hidden.
            chkBnf.Checked = False
            chkBenefit.Checked = False
            chkBenefit.Visible = False
        End If

        ' Dates come in as strings and are assigned to SelectedDate.
        mskFDate.SelectedDate = FDate
        mskTDate.SelectedDate = TDate
        gbxFilter.Visible = True
        ' Widens each drop-down so it reaches from the combo's left edge to its label's right
        ' edge.
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        cboGName.DropDownWidth = lblGName.Right - cboGName.Left

        Dim FontS = System.Drawing.FontStyle.Regular
        ' A stored FontStyle of 1 makes the grid bold. The size falls back to the form's own font
        ' size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then FontS = System.Drawing.FontStyle.Bold
        dgv.Font = New System.Drawing.Font(Font.Name, CSng(GetRegistryValue("Settings", "FontSize", Font.Size)), FontS)

        ' Applied after the tags and captions above, so any CheckedChanged handling sees the final
        ' document kinds.
        chkMaster.Checked = Master
        chkReturned.Checked = Returned

        ' The handlers are attached only after the combos hold their initial text, so filling them
        ' does not trigger filtering.
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

        ' Reached only when every load succeeded. The form then opens as a child of frmMain.
        Show()
    End Sub
End Class
