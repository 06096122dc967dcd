Option Compare Text

Imports System.Data.SqlClient
Imports System.IO

Public Class frmDocs
    Friend SQL As String
    Private ds As New DataSet
    Private cmd As SqlCommand

    Friend Sub MeIni()
        If RCheck(CLng(CurrentUser_Value), 200004, True) = False Then Exit Sub
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        If Not IxneVio.LoadData("select Babat,DID from Babat order by Babat", "Babat", ds, cnnAccounting, True) Then Exit Sub
        cboDID.DataSource = ds.Tables("Babat")
        cboDID.DisplayMember = "Babat"
        cboDID.ValueMember = "DID"

        If Not IxneVio.LoadData("select UName,ID from Users order by UName", "Users", ds, cnnAccounting, True) Then Exit Sub
        cboUName.DataSource = ds.Tables("Users")
        cboUName.DisplayMember = "UName"
        cboUName.ValueMember = "ID"


        For Each ctl As Object In gbxFilter.Controls
            If TypeOf (ctl) Is ComboBox Then ctl.SelectedIndex = -1
        Next
        SQL = "SELECT Sanad.ID,Sanad.IDate,Sanad.ITime,Sanad.DID,Sanad.UserID,Users.UName,Sanad.Lock FROM Sanad INNER JOIN Users ON Sanad.UserID = Users.ID"
        Dim fs As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), fs)

        Show()
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmDocs_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs)
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, CLng(dgv.SelectedRows(0).Cells("SanadID").Value), True) = 0 Then Exit Sub
        dgv.Rows.Remove(dgv.SelectedRows(0))
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SQL = "SELECT Sanad.ID,Sanad.IDate,Sanad.ITime,Sanad.DID,Sanad.UserID,Users.UName,Sanad.Lock FROM Sanad INNER JOIN Users ON Sanad.UserID = Users.ID where IDate>='" & Replace(mskFDate.SelectedDate, "'", "''") & "' and IDate<='" & Replace(mskTDate.SelectedDate, "'", "''") & "' and"
        If chkDID.Checked Then
            If Val(cboDID.SelectedValue) > 0 Then SQL &= " DID>0 and" Else SQL &= " DID=" & Val(cboDID.SelectedValue).ToString & " and"

        End If
        If chkUName.Checked Then
            SQL &= " UserID=" & Val(cboUName.SelectedValue).ToString & " and"

        End If
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        If Not LoadData(SQL, "Sanad", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        Dim DID As String
        For Each dr As DataRow In ds.Tables("Sanad").Rows
            DID = ""
            For Each r As DataRow In dsAccounting.Tables("Babat").Rows
                If dr("DID") > 0 Then
                    DID = "هزینه/درآمد" : Exit For
                ElseIf dr("DID") = r("DID") Then
                    DID = r("Babat") : Exit For
                End If
            Next
            Dim lckd As String = ""
            If CBool(dr("Lock")) Then lckd = "قفل شده"
            dgv.Rows.Add(dgv.RowCount + 1, dr("ID"), dr("IDate"), dr("ITime"), DID, dr("UName"), lckd)
        Next
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        InsertToLog("مشاهده ی لیست اسناد ", 3)
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkDID_CheckedChanged(sender As Object, e As EventArgs) Handles chkDID.CheckedChanged
        cboDID.Enabled = sender.Checked
        If cboDID.Items.Count > 0 Then cboDID.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub chkUName_CheckedChanged(sender As Object, e As EventArgs) Handles chkUName.CheckedChanged
        cboUName.Enabled = sender.Checked
        If cboUName.Items.Count > 0 Then cboUName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        IxneVio.PrintTable(ds, "snd", New String() {"SanadID|Int64", "IDate|String", "ITime|String", "Babat|String", "UName|String"})
        If sender Is mnuAllRows Then
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible Then ds.Tables("snd").Rows.Add(r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value, r.Cells("ITime").Value, r.Cells("Babat").Value, r.Cells("UName").Value)
            Next
        Else
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible AndAlso r.Selected Then ds.Tables("snd").Rows.Add(r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value, r.Cells("ITime").Value, r.Cells("Babat").Value, r.Cells("UName").Value)
            Next
        End If
        Dim Build As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim dir As String = Path.GetDirectoryName(Build.AttachDBFilename)
        dir = dir.Substring(0, dir.Length - 5)
        frmCReporting.Reporting(dir & "\Reports", "snd", ds.Tables("snd"), "IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag, New DataTable() {})
        InsertToLog("چاپ " + Text + " " + dgv.Tag, 3)
    End Sub

    Private Sub frmDocs_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

    End Sub

    Private Sub cboDID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDID.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboUName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboUName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkDID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkDID.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkUName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkUName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
