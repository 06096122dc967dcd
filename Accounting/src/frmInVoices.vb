Option Compare Text

Imports System.Data.SqlClient

''' <summary>
''' List of the invoices of one kind (InVoice.DID -1 purchase, -2 sale) and one Main flag (False =
''' pro-forma, which every other list leaves out), filtered by date and person. A double-click opens
''' the invoice in frmInVoiceFF for edit. frmMain keeps one window per kind in clcInVoices, under the
''' key it puts in Tag.
''' </summary>
Public Class frmInVoices
    Private ds As New DataSet
    Private DID As Integer
    Private IsMain As Boolean

    Friend Function MeIni(ByVal Kind As Integer, ByVal Main As Boolean) As Boolean
        DID = Kind : IsMain = Main
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Return False
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        Text = "لیست " & If(IsMain, "", "پیش ") & "فاکتور " & If(DID = -1, "خرید", "فروش")
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        gbxFilter.Visible = True
        Show()
        Return True
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmInVoices_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
        If frmMain.clcInVoices.Contains(Tag.ToString) Then frmMain.clcInVoices.Remove(Tag.ToString)
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' One row per invoice; Amount is the sum of its lines (|Tedad| × Fi). A person picked from the
    ''' list filters by PID, typed text by name. Rows of users whose invoices this user may not see
    ''' (right 20000 + kind + user, as in frmIVHistory) are left out.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Using cmd As New SqlCommand
            cmd.Connection = cnnAccounting
            cmd.CommandText = "SELECT InVoice.ID,InVoice.SanadID,InVoice.Code,Sanad.IDate,Sanad.UserID,ISNULL(Persons.PName,InVoice.PName)PName,InVoice.Description," &
                "(SELECT SUM(ABS(Tedad)*Fi) FROM IVHistory WHERE IVID=InVoice.ID)Amount FROM InVoice INNER JOIN Sanad ON InVoice.SanadID=Sanad.ID" &
                " LEFT OUTER JOIN Persons ON InVoice.PID=Persons.ID WHERE InVoice.DID=@DID AND InVoice.Main=@Main AND InVoice.bnf=1 AND Sanad.IDate>=@FDate AND Sanad.IDate<=@TDate"
            cmd.Parameters.AddWithValue("@DID", DID)
            cmd.Parameters.AddWithValue("@Main", IsMain)
            cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
            cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
            If cboPName.SelectedValue IsNot Nothing Then
                cmd.CommandText &= " AND InVoice.PID=@PID"
                cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
            ElseIf Not String.IsNullOrWhiteSpace(cboPName.Text) Then
                cmd.CommandText &= " AND ISNULL(Persons.PName,InVoice.PName) LIKE @PName"
                cmd.Parameters.AddWithValue("@PName", "%" & cboPName.Text.Trim & "%")
            End If
            cmd.CommandText &= " ORDER BY Sanad.IDate,InVoice.Code"
            If ds.Tables.Contains("InVoice") Then ds.Tables("InVoice").Clear()
            Try
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(ds, "InVoice")
                End Using
            Catch ex As SqlException
                MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "حسابداری فارس")
                Exit Sub
            End Try
        End Using
        dgv.Rows.Clear()
        For Each dr As DataRow In ds.Tables("InVoice").Rows
            If Not RCheck(CurrentUser_Value, "20000" & Math.Abs(DID) & dr("UserID"), False) Then Continue For
            dgv.Rows.Add(dgv.RowCount + 1, dr("Code"), dr("IDate"), dr("PName"), Format(Val(dr("Amount").ToString), "###,0.####"), dr("Description"), dr("SanadID"), dr("ID"))
        Next
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        gbxFilter.Visible = False
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
    End Sub

    ''' <summary>
    ''' Opens the invoice for edit as frmPHistory does: kind in pnlTop.Tag, final (1) or pro-forma (0)
    ''' in pnlBottom.Tag, Tag "Update".
    ''' </summary>
    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        If e.RowIndex < 0 OrElse dgv.SelectedRows.Count < 1 Then Exit Sub
        Dim f As New frmInVoiceFF
        f.pnlTop.Tag = DID
        f.pnlBottom.Tag = If(IsMain, 1, 0)
        f.Tag = "Update"
        f.MeIni(dgv.SelectedRows(0).Cells("IVID").Value, dgv.SelectedRows(0).Cells("SanadID").Value)
    End Sub
End Class
