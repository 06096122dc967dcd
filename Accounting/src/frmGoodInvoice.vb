' Lists every good from the Good table in a grid and hands the one the user picks to frmInVoiceFF2
' through setNewButton, together with the button identifier given to MeIni, then closes. MeIni
' must run first. It checks the user's right, stores that identifier in btnC, sets up the grid and
' shows the form. The DataSet ds holds the loaded table across refreshes and is disposed when the
' form closes. Button1 takes the same path but sends ID 0 and empty texts instead of a chosen
' good.
Option Compare Text
Imports Telerik.WinControls.UI

Imports CrystalDecisions.CrystalReports.Engine
Public Class frmGoodInvoice

    Dim SQL As String
    ''' <summary>
    ''' Empty until MeIni stores its argument here; it is forwarded unchanged to setNewButton by
    ''' both the double-click and Button1.
    ''' </summary>
    Dim btnC As String = ""
    ''' <summary>
    ''' Filled by LoadData under the table name "Good" on every load and disposed in FormClosed.
    ''' </summary>
    Dim ds As New DataSet


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Starts False. While it stays False, Space in the grid does nothing and btnClose closes
    ''' without setting a DialogResult.
    ''' </summary>
    Dim IsModal = False
    Friend Sub MeIni(ByVal btn As String)
        ' If RCheck fails, the form is neither filled nor shown, and btnC keeps its old value.
        If Not RCheck(CurrentUser_Value, 20, True) Then Exit Sub
        btnC = btn
        ' Paired with GridSettings(dgv, True) in FormClosed.
        GridSettings(dgv, False)
        Dim fs As FontStyle = FontStyle.Regular
        ' A stored FontStyle of 1 makes the grid bold, and any other value leaves it regular.
        ' FontSize falls back to the form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), fs)

        setdgv()
        ' Owned by the main window, as the report view is, or it opens below it.
        Show(frmMain)
    End Sub

    Private Sub setdgv()


        SQL = "select GName,ID,Code from Good order by GName "
        ' On a failed load this exits before the grid is cleared, so the rows shown earlier stay
        ' in place.
        If Not LoadData(SQL, "Good", ds, cnnAccounting, True) Then Exit Sub
        MouseWait()
        dgv.Rows.Clear()
        For Each dtr As DataRow In ds.Tables("Good").Rows
            ' Rows.Add fills cells by position, so the grid's columns must be ordered as number,
            ' Code, GName, ID. The number is the row count before the add plus one, so three goods
            ' added to an empty grid get 1, 2 and 3.
            dgv.Rows.Add(dgv.RowCount + 1, dtr("Code"), dtr("GName"), dtr("ID"))
        Next

        ' With a single selection, SelectedRows(0) in the handlers below is always the row the
        ' user chose.
        dgv.MultiSelect = False
        MouseUnWait()
    End Sub

    Private Sub frmGoodInvoice_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)

        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Needs a selected row with a non-blank name. The ID, btnC, name and code are passed to the
    ''' invoice form before this picker closes.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        If String.IsNullOrWhiteSpace(dgv.SelectedRows(0).Cells("Gname").Value.ToString) Then Exit Sub

        frmInVoiceFF2.setNewButton(dgv.SelectedRows(0).Cells("ID").Value, btnC, dgv.SelectedRows(0).Cells("Gname").Value.ToString, dgv.SelectedRows(0).Cells("Code").Value.ToString)
        frmInVoiceFF2.BringToFront()
        Close()
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Cancel is set only in modal mode, so a modal caller can tell closing apart from
        ' choosing.
        If IsModal Then DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnGHistory_Click(sender As Object, e As EventArgs)

        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' Opens the history form only when the row's SName cell is not blank, passing that row's
        ' Code.
        If String.IsNullOrWhiteSpace(dgv.SelectedRows(0).Cells("SName").Value.ToString) Then Exit Sub

        frmGHistory.MeIni(dgv.SelectedRows(0).Cells("Code").Value)
        frmGHistory.BringToFront()
    End Sub


    Private Sub dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv.KeyDown
        If Not IsModal Then Exit Sub

        ' In modal mode, Space closes the form with OK, leaving the caller to read the selected
        ' row.
        If e.KeyCode = Keys.Space Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 works through KeyUp and runs the same path as clicking btnSearch.
        If e.KeyCode = Keys.F3 Then
            btnSearch.PerformClick()
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The search form receives this form and the grid it is meant to act on.
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        setdgv()
    End Sub
    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs)
        FormatCur(sender, False, False)
    End Sub
    ''' <summary>
    ''' Each of these KeyPress and KeyUp handlers passes the control's parent, the control and the
    ''' key event to FocusNextControl.
    ''' </summary>
    Private Sub chkZero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnBarCode_Click(sender As Object, e As EventArgs)
        If Me.dgv.SelectedRows.Count < 1 Then Exit Sub
        Dim SelectedRows As DataGridViewRow = Me.dgv.SelectedRows(0)
        ' An already-open barcode form keeps the good it was opened with and is only brought to
        ' the front.
        If Not frmGoodBarCodes.Created Then
            frmGoodBarCodes.MeIni(SelectedRows.Cells("ID").Value, SelectedRows.Cells("GName").Value)
        End If
        frmGoodBarCodes.BringToFront()
    End Sub

    Private Sub cboDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    ''' <summary>
    ''' The GotFocus and Enter handlers call Sel on the control that received focus.
    ''' </summary>
    Private Sub cboPtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub cboPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboSName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub cboSName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkInActive_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkOS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkRial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkSName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkWS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskIDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub chkActive_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs)


        frmImport.MeIni(Me)

    End Sub


    Private Sub btnGroupUpdate_Click(sender As Object, e As EventArgs)
        ' Shown modally inside Using, so the dialog is disposed as soon as it closes.
        Using f As New frmGroupUpdate
            f.ShowDialog()
        End Using

    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs)
        Sel(sender)

    End Sub

    Private Sub cboGName_Leave(sender As Object, e As EventArgs)
        ' Leading and trailing spaces are dropped when focus leaves the box.
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        ' The key value is read as a character. The A key (65) is not a control character and
        ' opens the list, while Enter (13) is one and does not.
        If Not Char.IsControl(Chr(e.KeyValue)) Then
            sender.DroppedDown = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Lets the invoice form receive the button identifier without any good: ID 0 with an empty
        ' name and code.
        frmInVoiceFF2.setNewButton(0, btnC, "", "")
        frmInVoiceFF2.BringToFront()
        Me.Close()
    End Sub
End Class
