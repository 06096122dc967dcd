' Builds one tab per category row, fills each tab with a three-column grid of good buttons, lets
' the user add empty button slots, and turns a left click on a bound button into picking that good
' on the invoice. setTabs deletes unbound GButton rows, creates the tabs and calls setButtons for
' each category that has rows. setButtons, Button_Click and getButton share the layout counters p
' (column) and pp (buttons placed), so these counters must be set before a tab is filled. A right
' click opens frmGoodInvoice with the button's row ID, and setNewButton then stores the chosen
' good in that row and relabels the button named "b" plus that ID. A second price is also derived
' from the invoice sum and a stored percentage.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    Private Sub setTabs()
        ' Rows with no good attached are removed on every load, so slots added but never bound do
        ' not come back when the form is reopened.
        Cmd = New SqlCommand("delete  from GButton where GID is null or GID=0", cnnAccounting)
        Cmd.Transaction = cnnAccounting.BeginTransaction
        Cmd.ExecuteNonQuery()
        Cmd.Transaction.Commit()
        Dim ds As New DataSet()
        Dim i As Integer = 1
        ' If the category query fails, End stops the whole application.
        If Not LoadData("select ID,CName,Color from GCategory", "category", ds, cnnAccounting, True) Then End
        For Each Drw As DataRow In ds.Tables("category").Rows
            Dim tabPage1 As New TabPage
            tabPage1.Name = "tab" & Drw.Item("ID").ToString
            tabPage1.Text = Drw.Item("CName")
            tabPage1.BackColor = Color.FromArgb(Val(Drw.Item("Color")))
            tabPage1.BorderStyle = BorderStyle.Fixed3D
            TabControl1.Controls.Add(tabPage1)
            ' The add button's name carries the category ID, which Button_Click strips back out to
            ' learn which tab it belongs to.
            If OFCounter = 0 Then
                Dim BtnAdd As New Button
                Me.Controls.Add(BtnAdd)
                BtnAdd.Top = 10
                BtnAdd.Left = 160
                BtnAdd.Width = 135
                BtnAdd.Height = 30
                BtnAdd.BackColor = Color.White
                BtnAdd.Text = "افزودن دکمه"
                BtnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!)
                BtnAdd.Name = "btn_" & Drw.Item("ID").ToString
                AddHandler BtnAdd.Click, AddressOf Button_Click
                tabPage1.Controls.Add(BtnAdd)
            End If
            ' ExecuteScalar returns Nothing when no row matches, so setButtons runs only for
            ' categories that already have buttons.
            Cmd = New SqlCommand("select ID from GButton where CID='" & Drw.Item("ID").ToString & "' ", cnnAccounting)
            Dim v = Cmd.ExecuteScalar
            If Not IsNothing(v) Then
                ' setButtons places buttons from the current p and pp, so both are reset here for
                ' each tab.
                p = 0
                pp = 0
                setButtons(tabPage1, Drw.Item("ID").ToString)

            End If
            i = i + 1
        Next
    End Sub
    Private Sub setButtons(ByVal tabpage1 As TabPage, ByVal CID As String)
        Dim ds1 As New DataSet
        If Not LoadData("select Code,GID,GName,GButton.ID from GButton inner join Good on Good.ID=GButton.GID where CID='" & CID & "' order by GButton.ID ", "button", ds1, cnnAccounting, True) Then End
        For Each drw As DataRow In ds1.Tables("button").Rows
            Dim btn As New Button
            btn.Text = drw("GName").ToString
            btn.Tag = drw("Code").ToString
            btn.Name = "b" & drw("ID").ToString
            btn.Height = 45
            btn.Width = 130
            btn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            ' With three buttons per row, pp = 4 gives Top = 50 * 1 + 45 = 95, and p restarts at 0
            ' whenever pp is a multiple of 3, giving Left values of 0, 135 and 270.
            btn.Top = 50 * (pp \ 3) + 45
            If pp Mod 3 = 0 Then p = 0
            btn.Left = 135 * p
            AddHandler btn.MouseDown, AddressOf Button1_MouseClick
            tabpage1.Controls.Add(btn)
            p = p + 1
            pp = pp + 1
        Next
    End Sub
    Private Sub Button_Click(sender As Object, e As EventArgs)
        ' The counters are recounted from the database only when this tab differs from tabNum, the
        ' tab last added to. Repeated clicks on the same tab keep placing buttons from the
        ' in-memory pp.
        tabNum1 = Convert.ToInt32(sender.name.ToString.Replace("btn_", ""))
        If tabNum <> tabNum1 Then
            tabNum = Convert.ToInt32(sender.name.ToString.Replace("btn_", ""))
            Cmd = New SqlCommand("select count(ID) from GButton where CID='" & tabNum1.ToString & "' ", cnnAccounting)
            Dim v As Object = Cmd.ExecuteScalar
            pp = Convert.ToInt32(v)
            ' With 5 existing buttons, pp = 5 and p = 2, so the new button lands in column 2 of
            ' the second row. When pp is 3, p = 3 is reset to 0 by the pp Mod 3 check below.
            If pp > 3 Then
                p = pp Mod 3
                tabChange = False
            Else
                p = pp
            End If
        End If
        ' The row is inserted with only CID set, and SCOPE_IDENTITY returns its new ID for the
        ' button name.
        Cmd = New SqlCommand("insert into GButton(CID) values('" & tabNum.ToString & "');select SCOPE_IDENTITY()", cnnAccounting)
        Cmd.Transaction = cnnAccounting.BeginTransaction
        Dim i = Cmd.ExecuteScalar
        Cmd.Transaction.Commit()
        ' The new row's ID goes into the button name so a right click can pass it on.
        If Not IsNothing(i) Then
            Dim btn As New Button
            ' The button is first added to the form and then moved onto its tab page by the last
            ' Add.
            Me.Controls.Add(btn)
            btn.Top = 50 * (pp \ 3) + 45
            If pp Mod 3 = 0 Then p = 0
            btn.Left = 135 * p
            btn.Text = ""
            btn.Name = "b" & i.ToString
            btn.Height = 45
            btn.Width = 130
            btn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            AddHandler btn.MouseDown, AddressOf Button1_MouseClick
            pp = pp + 1
            p = p + 1
            Me.TabControl1.TabPages("tab" & tabNum1.ToString).Controls.Add(btn)
        End If
    End Sub
    Private Sub Button1_MouseClick(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Every "b" is removed from the name to recover the GButton row ID. MeIni runs only
            ' when frmGoodInvoice has not yet been created.
            If Not frmGoodInvoice.Created Then frmGoodInvoice.MeIni(sender.Name.ToString.Replace("b", ""))
            frmGoodInvoice.BringToFront()
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' Buttons with empty text are unbound slots and ignore left clicks. Bound buttons put
            ' the good code from Tag into cboGName and then run the same leave and OK steps as
            ' manual entry.
            If sender.Text.ToString <> "" Then
                cboGName.Text = ""
                cboGName.SelectedValue = CLng(sender.Tag)
                cboGName_Leave(sender, e)
                btnOK_Enter(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' ID is the good stored in GID, and name is the GButton row ID. Find searches nested controls,
    ''' so it reaches the button inside its tab page.
    ''' </summary>
    Friend Function setNewButton(Optional ByVal ID As Long = 0, Optional ByVal name As String = "", Optional ByVal Gname As String = "", Optional ByVal code As String = "")
        Cmd = New SqlCommand("update GButton Set GID=@GID where ID=@ID", cnnAccounting)
        Cmd.Parameters.AddWithValue("@GID", ID.ToString)
        Cmd.Parameters.AddWithValue("@ID", name)
        Cmd.Transaction = cnnAccounting.BeginTransaction
        Cmd.ExecuteNonQuery()
        Cmd.Transaction.Commit()
        Dim btn2() As Control = Me.Controls.Find("b" & name, True)
        If Not IsNothing(btn2) Then
            Dim btn As Button
            For Each btn In btn2
                btn.Text = Gname
                btn.Tag = code
            Next
        End If
    End Function
    Friend Function getButton()
        If LoadData("select * from GButton ", "button", ds, cnnAccounting, True) Then
            ' pp becomes the total number of GButton rows across all categories, not just one tab.
            pp = ds.Tables("button").Rows.Count
        End If
    End Function
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Setting tabNum to -1 makes the next add click recount the counters for its tab.
        tabNum = -1
    End Sub
    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted

        ' Radif is rerun on dgv after each sort so that it follows the new row order.
        Radif(dgv, True)
    End Sub
    Private Sub chkPrice2_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrice2.CheckedChanged
        txtPrice2.Visible = chkPrice2.Checked
        ' The price is filled in automatically only when txtPrice2 is empty, so a value the user
        ' typed is kept.
        If chkPrice2.Checked And txtPrice2.Text = "" Then setPrice2()
    End Sub
    Private Sub setPrice2()
        ' For a sum of "1,000" and a setting of -10, p becomes 10 and the result is 900, while a
        ' setting of 10 gives 1100. The default of 0 leaves the sum unchanged.
        Dim s As Double = Val(txtSum.Text.Replace(",", ""))
        Dim p As Integer
        If s > 0 Then
            p = Val(GetRegistryValue("Settings", frmSettings.txtPrice2.Name, 0))
            Dim WaqeiPercent As Double
            If p < 0 Then
                p = Val(Str(p).Replace("-", ""))
                WaqeiPercent = (s * p) / 100
                s = s - WaqeiPercent
            Else
                WaqeiPercent = (s * p) / 100
                s = s + WaqeiPercent
            End If
            txtPrice2.Text = s
        End If
    End Sub
    Private Sub txtPrice2_TextChanged(sender As Object, e As EventArgs) Handles txtPrice2.TextChanged
        FormatCur(sender, False, False)
    End Sub
End Class
