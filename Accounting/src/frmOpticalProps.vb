' Shows and edits one person's optical records in a date-filterable grid, as a single MDI child
' form. Create builds the form once and hands back that same instance until FormClosed clears it.
' The constructor loads the Persons table into the combo and the dataset, then selects the given
' code. btnOK_Click is the one loading path: it checks the filter, fetches rows for the person ID
' held in Me.Tag, and records a filter caption in dgv.Tag. Later inserts, updates, deletes and the
' print use that ID and that caption.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmOpticalProps
    ''' <summary>
    ''' Holds the one live form. Create ignores its arguments once this is set, so a second call
    ''' returns the open form still showing its first person.
    ''' </summary>
    Private Shared instance As frmOpticalProps = Nothing
    Private ds As New DataSet
    ''' <summary>
    ''' Holds the trimmed combo text from the last KeyUp, so DropDownClosed can put the typed text
    ''' back when the list closes with nothing chosen.
    ''' </summary>
    Private ComboTxt As Object = ""
    Public Shared Function Create(ByVal PName As String, ByVal PCode As Long) As frmOpticalProps
        If instance Is Nothing Then
            instance = New frmOpticalProps(PName, PCode)
        End If
        Return instance
    End Function
    Private Sub New(ByVal PName As String, ByVal PCode As Long)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)

        GridSettings(dgv, False)
        With frmMain
            mskFDate.SelectedDate = .lblNow.Text
            mskTDate.SelectedDate = .lblNow.Text
        End With

        ' A non-empty saved filter setting switches on the type-to-filter handler added further
        ' down. Otherwise the combo keeps the full list.
        Me.cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(Me.cboPName.Tag) Then Exit Sub

        ' Rows.Find works by the Code primary key that FillcboPName sets. PCode must be an
        ' existing code, or the indexer on the next line has no row to read.
        cboPName.SelectedValue = PCode
        ' Me.Tag keeps the person's ID, not their Code. Every fetch and every new or edited record
        ' uses this ID as PID.
        Me.Tag = ds.Tables("PName").Rows.Find(PCode)("ID")
        Me.Text = PName
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        dgv.AutoGenerateColumns = False
    End Sub

    ''' <summary>
    ''' Runs after each rebind of the grid. It calls Radif and then selects the last row.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        Radif(dgv, False)
        SelRow(dgv, dgv.RowCount - 1)
    End Sub 'dgv_DataBindingComplete


    ''' <summary>
    ''' FormSettings and GridSettings get True here but False in the constructor. Clearing instance
    ''' lets the next Create build a fresh form.
    ''' </summary>
    Private Sub frmOpticalProps_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        instance = Nothing
    End Sub

    ''' <summary>
    ''' Also runs for btnRefresh. Only a real OK click rereads the combo, so Refresh reloads the
    ''' current person without touching the selection.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If chkDate.Checked Then
            ' A bad From or To date reopens the filter box and stops before any fetch.
            If Not CheckDate(mskFDate) Then
                gbxFilter.Visible = True
                Exit Sub
            End If
            If Not CheckDate(mskTDate) Then
                gbxFilter.Visible = True
                Exit Sub
            End If
        End If
        If sender Is btnOK Then
            If cboPName.SelectedValue Is Nothing Then
                cboPName.Focus()
                Exit Sub
            End If
            Me.Tag = ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID")
            Me.Text = cboPName.Text.Trim
        End If
        Try
            If chkDate.Checked Then
                dgv.DataSource = BLOpticalProps.FetchData(mskFDate.SelectedDate, mskTDate.SelectedDate, Me.Tag)
            Else
                ' With the date filter off, these literal bounds are passed so that the one
                ' FetchData signature still serves. A GetCalendar result of 1 switches to the
                ' other pair.
                Dim tmpFDate As Object = "1380/01/01"
                Dim tmpTDate As Object = "1500/01/01"
                If ZalleNix.Utility.Controls.DatePicker.GetCalendar = 1 Then
                    tmpFDate = "2000/01/01"
                    tmpTDate = "2100/01/01"
                End If
                dgv.DataSource = BLOpticalProps.FetchData(tmpFDate, tmpTDate, Me.Tag)
            End If
        Catch ex As SqlException
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & _
                "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, 16, "حسابداری فارس")
            dgv.DataSource = Nothing
            Exit Sub
        End Try
        ' dgv.Tag becomes the print caption: empty with no date filter, otherwise the From and To
        ' dates joined with the fixed text.
        dgv.Tag = String.Empty
        If chkDate.Checked Then dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        InsertToLog("مشاهده مشخصات اپتیکال " & cboPName.Text.Trim, 8)

        ' Hides the filter box, which also turns the toolbar and bottom panel back on.
        btnCancel.PerformClick()
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        btnOK_Click(sender, EventArgs.Empty)
    End Sub

    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        ' Numeric text is left as typed so that Enter in KeyDown can treat it as a person code.
        If IsNumeric(ComboTxt) Then Exit Sub
        If sender.SelectedItem Is Nothing Then
            sender.SelectedIndex = -1
            sender.Text = ComboTxt
        End If
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
        ComboTxt = sender.Text.Trim
    End Sub

    Private Sub cboPName_Enter(sender As Object, e As System.EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As System.EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim
        If String.IsNullOrWhiteSpace(sender.Text) Then sender.SelectedIndex = -1
    End Sub

    Private Sub cboPName_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then
            sender.DroppedDown = True
        End If
    End Sub

    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(sender.Text) Then
                sender.Text = sender.Text.Trim
                ' Typed digits with no matching item count as a Code. For example "125" becomes
                ' SelectedValue 125 once the full table is bound again. If no row has that code,
                ' the typed text is put back.
                If (sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text)) Then
                    Dim tmpText As Object = cboPName.Text
                    ' A filtered DataView from TextUpdate may leave out the wanted code, so the
                    ' full table is rebound first.
                    If cboPName.DataSource IsNot ds.Tables("PName") Then _
                       RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
                    cboPName.SelectedValue = CLng(Val(tmpText))
                    If cboPName.SelectedValue Is Nothing Then cboPName.Text = tmpText
                End If
            End If
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        ' Does nothing until FillcboPName has set the value member.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim tmpText As Object = cboPName.Text

        If Not String.IsNullOrWhiteSpace(tmpText) Then
            ' Keeps rows whose display name contains the typed text anywhere. EscapeLike keeps
            ' typed characters from acting as LIKE wildcards. When nothing matches, the full list
            ' comes back, but only if it is not bound already.
            Dim dv As New DataView(ds.Tables("PName"))
            dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(tmpText), cboPName.DisplayMember)
            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, cboPName.DisplayMember, cboPName.ValueMember, True)
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
        End If
        ' Rebinding changes the combo text, so the typed text and the caret at its end are put
        ' back.
        cboPName.Text = tmpText
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPName(ByVal p1 As String) As Boolean
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then
            Return False
        End If
        ' Code becomes the key so that Rows.Find can look up the combo's SelectedValue, which is
        ' the Code.
        ds.Tables("PName").PrimaryKey = New DataColumn() {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function

    ''' <summary>
    ''' While the filter box shows, the toolbar and the bottom panel are disabled, so the user must
    ''' finish with OK or Cancel first.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        tls.Enabled = Not sender.Visible
        pnlBottom.Enabled = Not sender.Visible
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False

    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        Dim mybo As New BOOpticalProps
        mybo.PID = Me.Tag
        Using frm As New frmOpticalPropsInsert(mybo)
            frm.ShowDialog()
        End Using
        btnRefresh.PerformClick()
    End Sub

    ''' <summary>
    ''' Copies the selected row's cells into a business object for the edit dialog. The grid column
    ''' ADDitive fills ADD.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        Dim mybo As New BOOpticalProps
        mybo.ADD = dgv.SelectedRows(0).Cells("ADDitive").Value
        mybo.AXIS = dgv.SelectedRows(0).Cells("AXIS").Value
        mybo.ColorPercentage = dgv.SelectedRows(0).Cells("ColorPercentage").Value
        mybo.CYL = dgv.SelectedRows(0).Cells("CYL").Value
        mybo.DistanceIPD = dgv.SelectedRows(0).Cells("DistanceIPD").Value
        mybo.FullColor = dgv.SelectedRows(0).Cells("FullColor").Value
        mybo.Gradual = dgv.SelectedRows(0).Cells("Gradual").Value
        mybo.Height = dgv.SelectedRows(0).Cells("Height").Value
        mybo.ID = dgv.SelectedRows(0).Cells("ID").Value
        mybo.IDate = dgv.SelectedRows(0).Cells("IDate").Value
        ' IsLeft is set only for "L". Any other value leaves the property unassigned here.
        If dgv.SelectedRows(0).Cells("IsLeft").Value = "L" Then mybo.IsLeft = True
        mybo.NearIPD = dgv.SelectedRows(0).Cells("NearIPD").Value
        mybo.PID = Me.Tag
        mybo.PRISM = dgv.SelectedRows(0).Cells("PRISM").Value
        mybo.PrismBase = dgv.SelectedRows(0).Cells("PrismBase").Value
        mybo.SPH = dgv.SelectedRows(0).Cells("SPH").Value
        ' A DBNull prescription is skipped and never assigned.
        If Not IsDBNull(dgv.SelectedRows(0).Cells("Prescription").Value) Then mybo.Prescription = dgv.SelectedRows(0).Cells("Prescription").Value
        ' The row position is saved so the same row can be selected again after the refresh. It is
        ' skipped if the grid now has fewer rows.
        Dim index As Object = dgv.SelectedRows(0).Index
        Using frm As New frmOpticalPropsInsert(mybo)
            frm.ShowDialog()
        End Using
        btnRefresh.PerformClick()
        dgv.ClearSelection()
        If index < dgv.Rows.Count Then dgv.Rows(index).Selected = True
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        Dim mybl As New BLOpticalProps
        Try
            Dim Code As ULong
            ' Deletes by the row's ID. The ULong result is tested as a Boolean, so any nonzero
            ' value triggers a refresh.
            Code = mybl.Delete(dgv.SelectedRows(0).Cells("ID").Value, True)
            If Code Then btnRefresh.PerformClick()
        Catch ex As SqlException
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & _
                "اطلاعات ثبت نشد" & vbNewLine & ex.Message, 16, "حسابداری فارس")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Serves both print menus. The first copies every visible row and the second only rows that
    ''' are both visible and selected. The values go in by position, so their order must match the
    ''' fourteen names given to PrintTable.
    ''' </summary>
    Private Sub mnuAllRows_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        PrintTable(ds, "opt", {"IDate|String", "IsLeft|String", "SPH|String", "CYL|String", "AXIS|String", "ADDitive|String", "Height|String", _
                                "DistanceIPD|String", "NearIPD|String", "PRISM|String", "PrismBase|String", "FullColor|Boolean", "Gradual|Boolean", _
                                "ColorPercentage|String"})
        If sender Is mnuAllRows Then
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible Then
                    ds.Tables("opt").Rows.Add(r.Cells("IDate").Value, _
                                              r.Cells("IsLeft").Value.ToString, _
                                              r.Cells("SPH").Value, _
                                              r.Cells("CYL").Value, _
                                              r.Cells("AXIS").Value, _
                                              r.Cells("ADDitive").Value, _
                                              r.Cells("Height").Value, _
                                              r.Cells("DistanceIPD").Value, _
                                              r.Cells("NearIPD").Value, _
                                              r.Cells("PRISM").Value, _
                                              r.Cells("PrismBase").Value, _
                                              r.Cells("FullColor").Value, _
                                              r.Cells("Gradual").Value, _
                                              r.Cells("ColorPercentage").Value _
                                              )
                End If
            Next
        Else
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible AndAlso r.Selected Then
                    ds.Tables("opt").Rows.Add(r.Cells("IDate").Value, _
                                              r.Cells("IsLeft").Value.ToString, _
                                              r.Cells("SPH").Value, _
                                              r.Cells("CYL").Value, _
                                              r.Cells("AXIS").Value, _
                                              r.Cells("ADDitive").Value, _
                                              r.Cells("Height").Value, _
                                              r.Cells("DistanceIPD").Value, _
                                              r.Cells("NearIPD").Value, _
                                              r.Cells("PRISM").Value, _
                                              r.Cells("PrismBase").Value, _
                                              r.Cells("FullColor").Value, _
                                              r.Cells("Gradual").Value, _
                                              r.Cells("ColorPercentage").Value _
                                              )
                End If
            Next
        End If

        Dim csBuilder As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim rptPath As String = IO.Path.GetDirectoryName(csBuilder.AttachDBFilename)
        ' Drops the last five characters of the attached database file's directory and then adds
        ' \Reports to reach the report folder.
        rptPath = rptPath.Substring(0, rptPath.Length - 5)
        ' The report gets the filter caption from dgv.Tag, today's date from frmMain and the
        ' person name from the form title.
        frmCReporting.Reporting(rptPath & "\Reports", "opt", ds.Tables("opt"), "Filter=" & CStr(dgv.Tag) & "&IDate=" & frmMain.lblNow.Text & "&PName=" & Me.Text)
        InsertToLog("چاپ  " + Me.Text + " " + dgv.Tag, 8)
    End Sub

    Private Sub chkDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkDate.CheckedChanged
        mskFDate.Enabled = sender.Checked
        mskTDate.Enabled = sender.Checked
    End Sub

    Private Sub chkDate_KeyDown(sender As Object, e As KeyEventArgs) Handles chkDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Insert adds, Delete deletes and F2 edits, each through its button's
    ''' click.
    ''' </summary>
    Private Sub frmOpticalProps_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Insert Then btnInsert.PerformClick()
        If e.KeyCode = Keys.Delete Then btnDelete.PerformClick()
        If e.KeyCode = Keys.F2 Then btnUpdate.PerformClick()
    End Sub

End Class
