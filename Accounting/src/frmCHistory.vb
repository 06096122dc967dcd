Option Compare Text

Imports System.Data.SqlClient

''' <summary>
''' The movements of one cash box (its CHistory rows, dated by their documents) between two dates,
''' after an opening row carrying the balance from before the first date, with a running balance.
''' It opens on the cash box selected in frmCash.
''' </summary>
Public Class frmCHistory
    Private ds As New DataSet
    Private cmdList As SqlCommand, cmdBefore As SqlCommand

    Friend Sub MeIni()
        If RCheck(CurrentUser_Value, 1003, True) = False Then Exit Sub
        If Not Me.Created Then
            Me.MdiParent = frmMain
            IxneVio.FormSettings(Me, False, 0)
            IxneVio.GridSettings(dgv, False)
        End If
        ' The box is read before the list is bound: under Mono the first list bound in an MDI child
        ' makes frmMain's BindingContext, which rebinds the other children's grids and moves their
        ' selection to the first row.
        Dim Box As DataGridViewRow = Nothing
        If frmCash.Created AndAlso frmCash.dgv.SelectedRows.Count > 0 Then Box = frmCash.dgv.SelectedRows(0)
        If Not IxneVio.LoadData("select CName,ID from Cash order by CName", "CName", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboCName, ds.Tables("CName"), "CName", "ID", False)
        If Box IsNot Nothing Then
            cboCName.SelectedValue = Box.Cells("ID").Value
            Me.Text = Box.Cells("CName").Value.ToString
        End If
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        gbxFilter.Visible = True

        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)
        Me.Show()
    End Sub

    Private Sub frmCHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.FormSettings(Me, True, 0)
        IxneVio.GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        IxneVio.Radif(sender, False)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCHistory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        IxneVio.Center(gbxFilter, Me)
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub

    ''' <summary>
    ''' While the filter box is shown, Refresh and Print wait until OK has built the queries.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        tls.Enabled = Not gbxFilter.Visible
        pnlBottom.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' The balance query sums the box's rows dated before the from-date; the list shows the from-date
    ''' through the to-date, so the opening row and the running balance agree.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cboCName.SelectedValue Is Nothing OrElse IsDBNull(cboCName.SelectedValue) Then Exit Sub
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        Me.Text = cboCName.Text
        cmdBefore = New SqlCommand("select sum(CHistory.Amount) from CHistory inner join Sanad on CHistory.SanadID=Sanad.ID where CHistory.CID=@CID and Sanad.IDate<@FDate", cnnAccounting)
        cmdBefore.Parameters.AddWithValue("@CID", cboCName.SelectedValue)
        cmdBefore.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
        cmdList = New SqlCommand("select CHistory.ID,CHistory.SanadID,CHistory.Amount,CHistory.SerialNo,CHistory.Description,CHistory.PID,ISNULL(Persons.PName,CHistory.PName) AS PName,Sanad.IDate,Sanad.DID " &
                                 "from CHistory inner join Sanad on CHistory.SanadID=Sanad.ID left outer join Persons on Persons.ID=CHistory.PID " &
                                 "where CHistory.CID=@CID and Sanad.IDate>=@FDate and Sanad.IDate<=@TDate order by Sanad.IDate,CHistory.ID", cnnAccounting)
        cmdList.Parameters.AddWithValue("@CID", cboCName.SelectedValue)
        cmdList.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
        cmdList.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        btnRefresh_Click(sender, EventArgs.Empty)
        InsertToLog("مشاهده ی گردش صندوق  " & Text, 7)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If cmdList Is Nothing Then Exit Sub
        Dim v As Object
        Try
            If ds.Tables.Contains("CHistory") Then ds.Tables("CHistory").Clear()
            Using da As New SqlDataAdapter(cmdList)
                da.Fill(ds, "CHistory")
            End Using
            v = cmdBefore.ExecuteScalar
        Catch ex As SqlException
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "حسابداری فارس")
            Exit Sub
        End Try
        dgv.Rows.Clear()
        ' With no earlier rows the sum is DBNull, so the opening balance is 0.
        If IsNothing(v) OrElse IsDBNull(v) Then v = 0
        txtSum.Text = v
        ' The opening row carries the earlier total as both Amount and Mandeh.
        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, "موجودي از قبل", 0L, mskFDate.SelectedDate, CDbl(v), CDbl(v), "", "", "", "", 0, 0L)
        MouseWait()
        For Each ro As DataRow In ds.Tables("CHistory").Rows
            txtSum.Text = Val(txtSum.Text.Replace(",", "")) + ro("Amount")
            Dim Amaliat As String = IIf(ro("Amount") < 0, "پرداخت", "دریافت")
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Amaliat, ro("SanadID"), ro("IDate"), ro("Amount"), 0, ro("PName").ToString, FnBabat(ro("DID")),
                         ro("SerialNo").ToString, ro("Description").ToString, ro("DID"), ro("ID"))
        Next
        MouseUnWait()
        btnCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Any positive DID is an expense/income document; the others are named in the cached Babat
    ''' table. An unknown DID gives an empty string.
    ''' </summary>
    Private Function FnBabat(ByVal DID As Long) As String
        If DID > 0 Then Return "هزینه/درآمد"
        For Each rx As DataRow In dsAccounting.Tables("Babat").Rows
            If DID = rx("DID") Then Return rx("Babat")
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Running balance: each row's Mandeh is its Amount plus the Mandeh above it; the opening row
    ''' keeps the balance it was given.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If
        If e.RowIndex > 0 Then
            dgv.Rows(e.RowIndex).Cells("Mandeh").Value = Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) +
                Val(dgv.Rows(e.RowIndex - 1).Cells("Mandeh").Value.ToString.Replace(",", ""))
        End If
        IxneVio.SelRow(sender, e.RowIndex)
    End Sub

    Private Sub ctl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress, mskTDate.KeyPress, cboCName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim ccsb = New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim path = System.IO.Path.GetDirectoryName(ccsb.AttachDBFilename)
        ' Drops the last 5 characters of the database folder, as the other lists do.
        path = path.Substring(0, path.Length - 5)
        PrintTable(ds, "cht", "Amaliat|String", "SanadID|Int64", "IDate|String", "Amount|String", "Mandeh|String", "PName|String", "Babat|String", "SerialNo|String", "Description|String")
        ' For a selection the printed sum is the total of the selected amounts, not the balance.
        Dim Sum As Object = txtSum.Text
        If sender Is mnuSelectedRows Then Sum = 0
        For Each r As DataGridViewRow In dgv.Rows
            If Not r.Visible Then Continue For
            If sender Is mnuSelectedRows Then
                If Not r.Selected Then Continue For
                Sum += Val(r.Cells("Amount").Value.ToString.Replace(",", ""))
            End If
            ds.Tables("cht").Rows.Add(r.Cells("Amaliat").Value, r.Cells("SanadID").Value.ToString.Replace(",", ""), r.Cells("IDate").Value,
                                      Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                                      Format(Val(r.Cells("Mandeh").Value.ToString.Replace(",", "")), "###,0.####"),
                                      r.Cells("PName").Value, r.Cells("Babat").Value, r.Cells("SerialNo").Value, r.Cells("Description").Value)
        Next
        If sender Is mnuSelectedRows Then Sum = Format(Sum, "###,0.####")
        frmCReporting.Reporting(path & "\Reports", "cht", ds.Tables("cht"),
                                "IDate=" & frmMain.lblNow.Text & "&CName=" & Text & "&Filter=" & dgv.Tag & "&Sum=" & Sum)
        InsertToLog("چاپ  " & Text + " " + dgv.Tag, 7)
    End Sub
End Class
