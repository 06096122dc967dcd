' Raises one chosen sale-price column of the Good table, optionally limited to one part and one
' goods group. The constructor fills three combo boxes: the part and group lists each start with a
' null-ID row that means no filter, and the third lists the columns Fi1 to Fi5. On OK, the amount
' is added either as a fixed value or as a percentage of the current price. The WHERE clause is
' built from the filters that are not null and then trimmed, and the update runs on cnnAccounting
' and is logged.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports ZalleNix.Utility.IxneVio

Public Class frmGroupUpdate

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable

        ' If a load fails, the constructor returns early and the later combo boxes stay unbound.
        If Not LoadTable("SELECT NULL AS ID,'---همه موارد---' AS PtName UNION SELECT ID,PtName FROM Part", dt1, cnnAccounting, True) Then
            Exit Sub
        End If
        cboPtName.DataSource = dt1
        cboPtName.DisplayMember = "PtName"
        cboPtName.ValueMember = "ID"

        If Not LoadTable("SELECT NULL AS ID,'---همه موارد---' AS GGName UNION SELECT ID,GGName FROM GGroups", dt2, cnnAccounting, True) Then
            Exit Sub
        End If
        cboGGName.DataSource = dt2
        cboGGName.DisplayMember = "GGName"
        cboGGName.ValueMember = "ID"

        dt3.Columns.Add("ID")
        dt3.Columns.Add("Text")
        dt3.Rows.Add("Fi1", "فی فروش 1")
        dt3.Rows.Add("Fi2", "فی فروش 2")
        dt3.Rows.Add("Fi3", "فی فروش 3")
        dt3.Rows.Add("Fi4", "فی فروش 4")
        dt3.Rows.Add("Fi5", "فی فروش 5")

        cboFi.DataSource = dt3
        cboFi.DisplayMember = "Text"
        cboFi.ValueMember = "ID"

        ' Index 0 is fixed-amount mode; any other index makes btnOK_Click apply a percentage.
        cboStatus.SelectedIndex = 0
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Using cmd As New SqlCommand
            If cboStatus.SelectedIndex = 0 Then
                cmd.CommandText = String.Format("Update Good set {0}={0}+@Amount where", cboFi.SelectedValue)
                ' Commas added by the currency formatting are removed before Val parses the
                ' number.
                cmd.Parameters.AddWithValue("@Amount", Val(txtAmount.Text.Replace(",", "")))
            Else
                ' The percentage is written into the SQL as a factor: 10 gives 0.1, so a price of
                ' 2000 becomes 2200. InvariantCulture keeps the decimal separator a period.
                cmd.CommandText = String.Format(InvariantCulture, "Update Good set {0}={0}+({0}*{1}) where", cboFi.SelectedValue, Val(txtAmount.Text.Replace(",", "")) / 100)
            End If
            If Not IsDBNull(cboPtName.SelectedValue) Then
                cmd.CommandText += String.Format(" PtID={0} and", cboPtName.SelectedValue.ToString)
            End If
            If Not IsDBNull(cboGGName.SelectedValue) Then
                cmd.CommandText += String.Format(" GGID={0}", cboGGName.SelectedValue.ToString)
            End If
            ' With no filter the text ends in " where", and removing those six characters makes
            ' the update apply to every row.
            If cmd.CommandText.EndsWith("where") Then cmd.CommandText = cmd.CommandText.Remove(cmd.CommandText.Length - 6)
            ' When only the part filter is set, the trailing " and" (four characters) is dropped.
            If cmd.CommandText.EndsWith("and") Then cmd.CommandText = cmd.CommandText.Remove(cmd.CommandText.Length - 4)
            Try
                cmd.Connection = cnnAccounting
                cmd.ExecuteNonQuery()
                MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information, "حسابداری فارس")
                ' The log entry is written only after the update succeeds.
                InsertToLog("تغییر گروهی " & cboFi.Text & " به مبلغ " & txtAmount.Text, 17)
            Catch ex As SqlException
                MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Number)
            End Try
        End Using

    End Sub
End Class
