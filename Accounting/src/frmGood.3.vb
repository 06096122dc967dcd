' Lists goods with their stock balance as of a chosen date in the grid dgv, builds the query from
' the filter panel, and prints the visible or the selected rows. btnOK_Click assembles the shared
' SQL string from the filter controls and the date, sets dgv.Tag to a caption, then calls
' btnRefresh_Click. btnRefresh_Click runs SQL through LoadData into ds, adds one grid row per good
' and hides the filter panel. Each added row fires dgv_RowsAdded, which keeps txtSum and txtRial
' as running totals of the Quantity and Rial columns unless the form is modal. btnPrint_Click
' copies grid rows into the "god" table of ds and hands it, with the totals and dgv.Tag, to
' frmCReporting.
Partial Public Class frmGood
  Inherits System.Windows.Forms.Form

  Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
    ' In modal mode the totals are not kept, so txtSum and txtRial are left untouched.
    If IsModal Then Exit Sub
    ' Commas are stripped before Val because the boxes and cells may hold grouped numbers, and Val
    ' stops at the first comma. For example, "1,250" plus a cell of "50" gives 1300, written back
    ' without grouping. btnRefresh_Click clears both boxes before inserting, so the totals cover
    ' only the current load.
    txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Quantity").Value.ToString.Replace(",", ""))
    txtRial.Text = Val(txtRial.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Rial").Value.ToString.Replace(",", ""))
    SelRow(sender, e.RowIndex)
  End Sub

  ''' <summary>
  ''' Handles both print menu items and uses sender to choose between every visible row and only the
  ''' visible rows that are selected.
  ''' </summary>
  Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
    Dim strCS As SqlClient.SqlConnectionStringBuilder = New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
    Dim strPath As String = IO.Path.GetDirectoryName(strCS.AttachDBFilename)
    ' Drops the last five characters of the database folder so that "\Reports" is appended one
    ' level up. For example, "C:\App\Data" becomes "C:\App", and the report folder is
    ' "C:\App\Reports".
    strPath = strPath.Substring(0, strPath.Length - 5)

    ' The column list gives name|type pairs that PrintTable prepares in ds under "god". The rows
    ' added below must follow the same column order.
    PrintTable(ds, "god", {"Code|Int64", "GName|String", "Quantity|String", "WTedad|String", "Rial|String",
                          "RUnit|String", "WUnit|String", "Ratio|String",
                          "Fi|String", "Fi1|String", "Fi2|String", "Fi3|String", "Fi4|String", "Fi5|String",
                           "Description|String", "SName|String", "PtName|String", "GGName|String"})

    ' The all-rows branch reuses the running totals already shown in txtSum and txtRial. The
    ' selected-rows branch recomputes its totals from only the rows it copies.
    If sender Is mnuAllRows Then
      For Each iRow As DataGridViewRow In dgv.Rows
        If iRow.Visible Then
          ' Numeric cells are normalised through Val and reformatted with up to four decimals, so
          ' "1,234.50000" prints as "1,234.5".
          ds.Tables("god").Rows.Add(iRow.Cells("Code").Value.ToString.Replace(",", ""), iRow.Cells("GName").Value,
                                    Format(Val(iRow.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"), iRow.Cells("WTedad").Value,
                                    Format(Val(iRow.Cells("Rial").Value.ToString.Replace(",", "")), "###,0.####"),
                                    iRow.Cells("RUnit").Value, iRow.Cells("WUnit").Value, Format(Val(iRow.Cells("Ratio").Value.ToString.Replace(",", "")), "###,0.####"),
                                    Format(Val(iRow.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(iRow.Cells("Fi1").Value.ToString.Replace(",", "")), "###,0.####"),
                                    Format(Val(iRow.Cells("Fi2").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(iRow.Cells("Fi3").Value.ToString.Replace(",", "")), "###,0.####"),
                                    Format(Val(iRow.Cells("Fi4").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(iRow.Cells("Fi5").Value.ToString.Replace(",", "")), "###,0.####"),
                                    iRow.Cells("Description").Value, iRow.Cells("SName").Value, iRow.Cells("PtName").Value, iRow.Cells("GGName").Value)
        End If
      Next
      ' dgv.Tag carries the caption built in btnOK_Click and is passed as the Filter parameter.
      frmCReporting.Reporting(strPath & "\Reports", "god", ds.Tables("god"), "IDate=" & frmMain.lblNow.Text & "&Sum=" & txtSum.Text & "&Rial=" & txtRial.Text & "&Filter=" &
                              CStr(dgv.Tag))
    Else
      ' The Tags serve as accumulators for the selected rows, so they are reset to 0 before the
      ' loop. Otherwise a previous print would carry over.
      txtSum.Tag = 0 : txtRial.Tag = 0
      For Each iRow As DataGridViewRow In dgv.Rows
        If iRow.Visible AndAlso iRow.Selected Then
          ds.Tables("god").Rows.Add(iRow.Cells("Code").Value.ToString.Replace(",", ""), iRow.Cells("GName").Value,
                                    Format(Val(iRow.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"), iRow.Cells("WTedad").Value,
                                    Format(Val(iRow.Cells("Rial").Value.ToString.Replace(",", "")), "###,0.####"),
                                    iRow.Cells("RUnit").Value, iRow.Cells("WUnit").Value, Format(Val(iRow.Cells("Ratio").Value.ToString.Replace(",", "")), "###,0.####"),
                                    Format(Val(iRow.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(iRow.Cells("Fi1").Value.ToString.Replace(",", "")), "###,0.####"),
                                    Format(Val(iRow.Cells("Fi2").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(iRow.Cells("Fi3").Value.ToString.Replace(",", "")), "###,0.####"),
                                    Format(Val(iRow.Cells("Fi4").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(iRow.Cells("Fi5").Value.ToString.Replace(",", "")), "###,0.####"),
                                    iRow.Cells("Description").Value, iRow.Cells("SName").Value, iRow.Cells("PtName").Value, iRow.Cells("GGName").Value)

          ' Tag is an Object, so += is a late-bound numeric addition starting from the 0 set
          ' above.
          txtSum.Tag += Val(iRow.Cells("Quantity").Value.ToString.Replace(",", ""))
          txtRial.Tag += Val(iRow.Cells("Rial").Value.ToString.Replace(",", ""))
        End If
      Next
      frmCReporting.Reporting(strPath & "\Reports", "god", ds.Tables("god"), "IDate=" & frmMain.lblNow.Text & "&Sum=" & Format(txtSum.Tag, "###,0.####") & "&Rial=" & Format(txtRial.Tag, "###,0.####") & "&Filter=" & CStr(dgv.Tag))
      ' In the code shown, only the selected-rows branch writes a log entry.
      InsertToLog("چاپ " + Me.Text + " " + dgv.Tag, ePart.Good)
    End If
  End Sub

  Private Sub chkGName_CheckedChanged(sender As Object, e As EventArgs)
    cboGName.Enabled = sender.Checked
    ' Not on a Boolean converted to Integer yields 0 for False and -1 for True. Checking the box
    ' therefore selects the first item, and unchecking it clears the selection (index -1). The
    ' same holds in the two handlers below.
    If cboGName.Items.Count > 0 Then cboGName.SelectedIndex = Not sender.Checked
  End Sub

  Private Sub chkPtName_CheckedChanged(sender As Object, e As EventArgs)
    cboPtName.Enabled = sender.Checked
    If cboPtName.Items.Count > 0 Then cboPtName.SelectedIndex = Not sender.Checked
  End Sub

  Private Sub chkSName_CheckedChanged(sender As Object, e As EventArgs)
    cboSName.Enabled = sender.Checked
    If cboSName.Items.Count > 0 Then cboSName.SelectedIndex = Not sender.Checked
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    gbxFilter.Visible = False
  End Sub

  Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
    frmSearch.MeIni(Me, dgv)
  End Sub

  Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
    gbxFilter.Visible = True
  End Sub

  ''' <summary>
  ''' While the filter panel is shown, the bottom panel and the toolstrip are disabled, and Esc is
  ''' mapped to btnCancel instead of btnClose.
  ''' </summary>
  Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
    pnlBottom.Enabled = Not gbxFilter.Visible
    tls.Enabled = Not gbxFilter.Visible
    If gbxFilter.Visible Then CancelButton = btnCancel Else CancelButton = btnClose
  End Sub

  Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
    ' An invalid date stops the method before SQL is changed, so the previous query stays in
    ' effect.
    If Not CheckDate(mskIDate) Then Exit Sub

    ' Subquery A selects goods with their storage, part and group names. Each optional condition
    ' below ends with " AND" so that the trailing connector can be cut once.
    SQL = "SELECT A.*,ISNULL(B.SumTedad,0)STedad FROM (SELECT Good.*,Storage.SName,Part.PtName,GGroups.GGName FROM Good INNER JOIN Part ON Good.PtID=Part.ID LEFT OUTER JOIN GGroups ON Good.GGID=GGroups.ID LEFT OUTER JOIN Storage ON Good.SID=Storage.ID WHERE"
    ' With both chkWS and chkOS unchecked, the two conditions contradict each other and no goods
    ' are returned.
    If Not chkWS.Checked Then SQL &= " ISNULL(Good.SID,0)<1 AND"
    If Not chkOS.Checked Then SQL &= " ISNULL(Good.SID,0)>0 AND"
    ' Only one activity filter applies. An unchecked chkActive keeps inactive goods, otherwise an
    ' unchecked chkInActive keeps active goods, and with both checked there is no filter.
    If Not chkActive.Checked Then SQL &= " Active=0 AND" Else If Not chkInActive.Checked Then SQL &= " Active=1 AND"
    If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
      ' Free text that matches no list item is searched with LIKE. A chosen item matches exactly
      ' on its Code.
      If IsNothing(cboGName.SelectedValue) Then
        SQL &= String.Format(" Good.GName LIKE N'%{0}%' AND", cboGName.Text.Trim.Replace("'", "''"))
      Else
        SQL &= String.Format(" Good.Code = {0} AND", cboGName.SelectedValue)
      End If

    End If
    If Not String.IsNullOrWhiteSpace(txtDescription.Text) Then
      ' Index 0 means contains and index 1 means does not contain. Any other index adds no
      ' condition even when text is entered.
      If cboDescription.SelectedIndex = 0 Then
        SQL &= String.Format(" Good.Description LIKE N'%{0}%' AND", txtDescription.Text.Trim.Replace("'", "''"))
      ElseIf cboDescription.SelectedIndex = 1 Then
        SQL &= String.Format(" Good.Description Not LIKE N'%{0}%' AND", txtDescription.Text.Trim.Replace("'", "''"))
      End If
    End If
    If Not IsNothing(cboPtName.SelectedValue) AndAlso Not IsDBNull(cboPtName.SelectedValue) Then SQL &= String.Format(" Good.PtID={0} AND", cboPtName.SelectedValue)

    If lbxGGroups.CheckedIndices.Count > 0 Then
      SQL &= " Good.GGID IN("
      For Each itm As DataRowView In lbxGGroups.CheckedItems
        ' Appends each checked group ID followed by a comma. The last comma is removed on the next
        ' line, for example "IN(3,7," becomes "IN(3,7".
        SQL += itm.Row("ID") & ","
      Next
      If SQL.EndsWith(",") Then SQL = SQL.Remove(SQL.Length - 1)
      SQL &= ") and"
    End If

    ' LCase is needed because the group clause ends with a lowercase "and". Removing four
    ' characters drops " AND" together with its leading space.
    If LCase(SQL).EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
    ' If no condition was added, the bare " WHERE" (six characters) is removed.
    If LCase(SQL).EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)

    ' Subquery B sums Tedad per good, rounded to four decimals, up to the chosen date. Only rows
    ' with Main=1 and a positive SID count.
    SQL &= ")A LEFT OUTER JOIN (SELECT GID,Round(SUM(Tedad),4)SumTedad FROM IVHistory INNER JOIN InVoice ON IVHistory.IVID = InVoice.ID INNER JOIN Sanad ON InVoice.SanadID = Sanad.ID WHERE IDate<='" & mskIDate.SelectedDate & "' AND Main=1 AND ISNULL(SID,0)>0"
    If Not IsNothing(cboSName.SelectedValue) AndAlso Not IsDBNull(cboSName.SelectedValue) Then SQL += " AND SID=" & cboSName.SelectedValue
    If Not chkTemp.Checked Then SQL &= " AND InVoice.Lock=1"

    SQL &= " GROUP BY GID)B ON A.ID=B.GID"
    ' Goods without history get a NULL SumTedad. Since NULL<>0 is not true, they are also dropped
    ' when chkZero is unchecked, although the outer ISNULL shows them as 0 otherwise.
    If Not chkZero.Checked Then SQL &= " WHERE SumTedad<>0"
    SQL &= " ORDER BY A.ID"

    ' The three option states are stored under the form's name only when the form is not modal.
    If Not IsModal Then
      SetRegistryValue(Me.Name, chkQuantity.Name, chkQuantity.Checked, Microsoft.Win32.RegistryValueKind.String)
      SetRegistryValue(Me.Name, chkRial.Name, chkRial.Checked, Microsoft.Win32.RegistryValueKind.String)
      SetRegistryValue(Me.Name, chkZero.Name, chkZero.Checked, Microsoft.Win32.RegistryValueKind.String)
    End If

    ' The caption goes into dgv.Tag and is shown as the Filter text when printing.
    If chkRial.Checked Then
      If IsNothing(cboSName.SelectedValue) Then
        dgv.Tag = "محاسبه موجودی و ارزش ریالی در تاریخ " & mskIDate.SelectedDate
      Else
        dgv.Tag = "محاسبه موجودی و ارزش ریالی انبار " & cboSName.Text & " در تاریخ " & mskIDate.SelectedDate
      End If
    Else
      dgv.Tag = "ارزش ریالی کالاها محاسبه نشده است"
    End If

    If Not chkRial.Checked Then
      If IsNothing(cboSName.SelectedValue) Then
        dgv.Tag = "محاسبه موجودی در تاریخ " & mskIDate.SelectedDate
      Else
        dgv.Tag = "محاسبه موجودی انبار " & cboSName.Text & " در تاریخ " & mskIDate.SelectedDate
      End If
    End If

    ' Loading happens in btnRefresh_Click, which can also rerun the last built SQL on its own.
    Me.btnRefresh_Click(sender, New System.EventArgs)
  End Sub

  Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
    ' If the load fails, the method returns before the wait cursor is set and leaves the grid as
    ' it was.
    If Not LoadData(SQL, "Good", ds, cnnAccounting, True) Then Exit Sub
    MouseWait()
    Dim Ted As Object = 0.0
    ' Clearing the grid and both totals first lets the RowsAdded handler rebuild the totals from
    ' zero.
    dgv.Rows.Clear()
    txtSum.Clear()
    txtRial.Clear()
    For Each ROw As DataRow In ds.Tables("Good").Rows
      Dim WTedad = String.Empty
      Dim Off = ROw("DiscountAmount").ToString
      ' The discount text gets a rial or percent suffix depending on the Rial flag of the good.
      If ROw.Field(Of Boolean)("Rial") Then Off &= " ريال" Else Off &= " %"
      Dim BFi As Object = Nothing
      Dim SFi As Object = Nothing
      If chkQuantity.Checked Then
        Using cmd = New SqlClient.SqlCommand
          ' Fetches the Fi of the newest IVHistory line for this good in documents with DID -1,
          ' ordered by date and then by the highest Sanad ID. The next query does the same for DID
          ' -2. Both run only when chkQuantity is checked.
          cmd.CommandText = String.Format("SELECT TOP(1) IVHistory.Fi FROM InVoice INNER JOIN IVHistory ON InVoice.ID=IVHistory.IVID INNER JOIN Sanad ON InVoice.SanadID=Sanad.ID WHERE Sanad.DID={0} AND IVHistory.GID={1} ORDER BY IDate DESC,Sanad.ID DESC", -1, ROw("ID"))
          cmd.Connection = cnnAccounting
          BFi = cmd.ExecuteScalar()
        End Using
        Using cmd = New SqlClient.SqlCommand
          cmd.CommandText = String.Format("SELECT TOP(1) IVHistory.Fi FROM InVoice INNER JOIN IVHistory ON InVoice.ID=IVHistory.IVID INNER JOIN Sanad ON InVoice.SanadID=Sanad.ID WHERE Sanad.DID={0} AND IVHistory.GID={1} ORDER BY IDate DESC,Sanad.ID DESC", -2, ROw("ID"))
          cmd.Connection = cnnAccounting
          SFi = cmd.ExecuteScalar()
        End Using
      End If
      ' A missing row or a NULL Fi shows as 0.
      If IsNothing(BFi) OrElse IsDBNull(BFi) Then BFi = 0
      If IsNothing(SFi) OrElse IsDBNull(SFi) Then SFi = 0

      Ted = ROw("STedad")
      WTedad = frmInVoiceFF.WTedadCalc(Ted, ROw("Ratio"), ROw("RUnit"), ROw("WUnit"))
      Dim Rial As Object = 0.0
      ' Ted is an Object, so the comparison is late-bound. The rial value is computed only for
      ' positive stock, and other rows show 0.
      If chkRial.Checked AndAlso Ted > 0 Then
        Rial = SumRial(ROw("ID"), Ted, mskIDate.SelectedDate)
      End If

      ' With chkOrderPoint checked, only goods whose OrderPoint is nonzero and whose stock is at
      ' or below it are kept. For example, OrderPoint 10 with stock 12 is skipped.
      If chkOrderPoint.Checked AndAlso (ROw("OrderPoint") = 0 OrElse Ted > ROw("OrderPoint")) Then
        Continue For
      End If

      ' Inserting at RowCount appends the row. Its first cell is the running row number, and each
      ' insert fires dgv_RowsAdded, which updates the totals.
      dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, ROw("Code"), ROw("SpecialCode"), ROw("GName"), Ted, WTedad, Rial,
                   ROw("ExpireWarn"), ROw("RUnit"), ROw("WUnit"), ROw("Ratio"),
                   ROw("Fi"), ROw("Fi1"), ROw("Fi2"), ROw("Fi3"), ROw("Fi4"), ROw("Fi5"),
                   IIf(IsDBNull(ROw("MinFee")), 0, ROw("MinFee")), IIf(IsDBNull(ROw("MaxFee")), 0, ROw("MaxFee")),
                   ROw("Description"), ROw("SName").ToString, ROw("PtName"), ROw("GGName").ToString,
                   ROw("OrderPoint"), ROw("Tax"), Off, ROw("MtPercent"), ROw("Active"),
                   BFi, SFi, ROw("ID"), ROw("Fi11"), ROw("Fi21"), ROw("Fi31"), ROw("Fi41"), ROw("Fi51"),
                   ROw("PFi1"), ROw("PFi2"), ROw("PFi3"), ROw("PFi4"), ROw("PFi5"))
    Next
    InsertToLog("مشاهده ی کالا ها", ePart.Good)

    ' A modal form is used for picking a single good, so it allows one selection and preselects
    ' and focuses the first row.
    If IsModal Then
      dgv.MultiSelect = False
      If dgv.RowCount > 0 Then dgv.FirstDisplayedScrollingRowIndex = dgv.Rows(0).Index : dgv.Rows(0).Selected = True
      dgv.Focus()
    End If
    ' Hides the filter panel, and through VisibleChanged re-enables the bottom panel and the
    ' toolstrip.
    btnCancel_Click(Nothing, Nothing)
    MouseUnWait()
  End Sub

End Class
