' Prints a finished invoice and then resets or closes the form. When printing is enabled, the
' visible or selected grid rows are copied into the "inv" table with their figures reformatted.
' Balance, credit and discount totals for the customer and this voucher are then read from the
' database. A one-row "Payment" table is built, and the report chosen by pnlBottom.Tag is rendered
' through frmCReporting with a long name=value parameter string. The print checkbox state is
' always saved afterwards, and the form is either closed (update mode) or cleared for the next
' invoice. Option Compare Text makes string tests case-insensitive, such as the Tag checks against
' "Update".
Option Compare Text

Imports System.Data.SqlClient
Imports Telerik.WinControls
Imports System.IO

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    Private Sub PrintingIt()
        ' The date is read once here as a string and later passed unchanged as the RDate report
        ' parameter.
        Dim RDate As String = mskIDate.SelectedDate
        ' IsReported stays False when printing is skipped, so the viewer handling at the end of
        ' the method only runs after a report call.
        Dim IsReported As Boolean
        ' Printing happens only when the checkbox is both visible and checked. The registry save
        ' and the form reset further down run either way.
        If Me.chkPrint.Visible AndAlso Me.chkPrint.Checked Then

            ' The "name|type" pairs are in the same order as the 24 values added per row in the
            ' loop below. Grid Quantity fills Tedad, WQuantity fills WTedad, WDiscount fills
            ' Discount, raw WFi fills WFiNP and the computed WFi fills the last column.
            PrintTable(Me.ds, "inv", "SpecialCode|String", "GName|String", "Code|Int64", "GGName|String", "Prop1|String", "Prop2|String", "Prop3|String", "Prop4|String", "Prop5|String", "Prop6|String", "Description|String", "Tedad|String", "WTedad|String", "RUnit|String", "BaseFi|String", "Discount|String", "DiscountedFi|String", "GheymatKol|String", "Tax|String", "Fi|String", "WFiNP|String", "Amount|String", "SName|String", "WFi|String")
            Dim WFi As String
            For Each dr As DataGridViewRow In Me.dgv.Rows
                ' With the selected-rows option on, unselected rows are left out. Hidden rows are
                ' skipped in every case.
                If Me.rdbSelectedRows.Checked AndAlso Not dr.Selected Then Continue For
                If Not dr.Visible Then Continue For

                ' Reset for each row so a value from the previous row never carries over.
                WFi = ""

                ' Numeric WFi values are recomputed from the absolute quantity, the ratio and the
                ' two units. Any non-numeric content is passed through as is.
                If IsNumeric(dr.Cells("WFi").Value) Then
                    WFi = WFiCalc(Math.Abs(dr.Cells("Quantity").Value), dr.Cells("Ratio").Value, dr.Cells("RUnit").Value, dr.Cells("WUnit").Value, dr.Cells("WFi").Value)
                Else
                    WFi = dr.Cells("WFi").Value
                End If

                ' Money columns are normalised by stripping commas, applying Val and reformatting.
                ' For example "1,234.50000" becomes 1234.5 and then "1,234.5". Quantity is made
                ' absolute, so -3 prints as "3".
                ds.Tables("inv").Rows.Add(
                    dr.Cells("SpecialCode").Value,
                    dr.Cells("GName").Value,
                    dr.Cells("Code").Value,
                    dr.Cells("GGName").Value,
                    dr.Cells("Prop1").Value,
                    dr.Cells("Prop2").Value,
                    dr.Cells("Prop3").Value,
                    dr.Cells("Prop4").Value,
                    dr.Cells("Prop5").Value,
                    dr.Cells("Prop6").Value,
                    dr.Cells("Description").Value,
                    Format(Math.Abs(dr.Cells("Quantity").Value), "###,0.####"),
                    dr.Cells("WQuantity").Value,
                    dr.Cells("RUnit").Value,
                    Format(Val(dr.Cells("BaseFi").Value.ToString.Replace(",", "")), "###,0.####"),
                    dr.Cells("WDiscount").Value,
                    Format(Val(dr.Cells("DiscountedFi").Value.ToString.Replace(",", "")), "###,0.####"),
                    Format(Val(dr.Cells("GheymatKol").Value.ToString.Replace(",", "")), "###,0.####"),
                    Format(Val(dr.Cells("Tax").Value.ToString.Replace(",", "")), "###,0.####"),
                    Format(Val(dr.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"),
                    dr.Cells("WFi").Value,
                    Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"),
                    dr.Cells("SName").Value.ToString,
                    WFi)
            Next

            ' Both totals come from the formatted text boxes with thousands separators stripped,
            ' so "12,500" reads as 12500.
            Dim Mablagh As Double = Val(txtSum.Text.Replace(",", ""))
            Dim TaxMablagh As Double = Val(txtWTax.Text.Replace(",", ""))
            ' For pnlTop.Tag -1 or -11 the sum is negated. Later figures apply Abs, so the sign
            ' mainly matters in the FCode and Daryafty differences.
            If Me.pnlTop.Tag = -1 OrElse Me.pnlTop.Tag = -11 Then Mablagh *= -1
            ' The text form of the rounded absolute sum, passed to the report as strSum.
            Dim strMablagh = Cnt(Math.Round(Math.Abs(Mablagh)))

            ' Customer balance up to and including the invoice date, negated. It stays 0 when no
            ' customer is chosen. A SUM over no rows yields DBNull, whose ToString is empty, and
            ' Val turns that into 0.
            Dim BedBes_BS As Double = 0
            If cboPNameValue IsNot Nothing Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID"
                    cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
                    cmd.Parameters.AddWithValue("@PID", PID2)
                    cmd.Connection = cnnAccounting
                    BedBes_BS = Val(cmd.ExecuteScalar.ToString) * -1
                End Using
            End If

            ' Same balance query but excluding this voucher. It becomes the "Before" parameter,
            ' the balance ahead of this invoice.
            Dim BMablagh As Double = 0
            If Me.cboPNameValue IsNot Nothing Then
                Using cmd2 As New SqlCommand
                    cmd2.CommandText = "select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where SanadID<>@SanadID and  IDate<=@IDate and Credit.PID=@PID"
                    cmd2.Parameters.AddWithValue("@SanadID", Me.txtSanadID.Text)
                    cmd2.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
                    cmd2.Parameters.AddWithValue("@PID", PID2)
                    cmd2.Connection = cnnAccounting
                    BMablagh = Val(cmd2.ExecuteScalar.ToString) * -1
                End Using
            End If

            ' Total of all credit lines recorded against this voucher, used in the Daryafty
            ' figure.
            Dim SPrice As Double
            Using Cmd As New SqlCommand
                Cmd.CommandText = "select sum(Amount) from Credit where SanadID=@SanadID"
                Cmd.Parameters.AddWithValue("@SanadID", Me.txtSanadID.Text)
                Cmd.Connection = cnnAccounting
                SPrice = Val(Cmd.ExecuteScalar.ToString)
            End Using
            ' Only credit lines whose sign matches the invoice kind are summed: negative for Tag
            ' -1/-11, positive otherwise. Abs then makes the result positive. cmdText is shared
            ' state outside this method and is overwritten here.
            If Me.pnlTop.Tag = -1 OrElse Me.pnlTop.Tag = -11 Then
                cmdText = "select sum(Amount) from Credit where Amount<0 and SanadID=@SanadID"
            Else
                cmdText = "select sum(Amount) from Credit where Amount>0 and SanadID=@SanadID"
            End If
            Dim CrMablagh As Double
            Using Cmd As New SqlCommand
                Cmd.CommandText = cmdText
                Cmd.Parameters.AddWithValue("@SanadID", Me.txtSanadID.Text)
                Cmd.Connection = cnnAccounting
                CrMablagh = Math.Abs(Val(Cmd.ExecuteScalar.ToString))
            End Using
            ' Discounts stored for this voucher. It is 0 when there are none, by the same
            ' DBNull-to-Val path as above.
            Dim DiscountMablagh As Double
            Using Cmd As New SqlCommand
                Cmd.CommandText = "select sum(Amount) from Discount where SanadID=@SanadID"
                Cmd.Parameters.AddWithValue("@SanadID", Me.txtSanadID.Text)
                Cmd.Connection = cnnAccounting
                DiscountMablagh = Val(Cmd.ExecuteScalar.ToString)
            End Using
            ' Net amount after the stored discount, rounded and made absolute. For example Mablagh
            ' 1000 and discount 50 give 950. A negated Mablagh of -1000 gives |-1050| = 1050.
            Dim FCode = Math.Round(Math.Abs(Mablagh - DiscountMablagh))
            ' Text form of the net amount, sent as strMablagh alongside the numeric Mablagh
            ' parameter.
            Dim StrFCode = Cnt(Math.Round(Math.Abs(FCode)))

            ' Any earlier "Payment" table is dropped first, because Tables.Add with an existing
            ' name would throw. Each print therefore starts from a fresh single-row table.
            If dsAccounting.Tables.Contains("Payment") Then dsAccounting.Tables.Remove("Payment")
            dsAccounting.Tables.Add("Payment")
            ' Column names are taken from the grid's Amount and Description columns, so renaming
            ' those grid columns also renames the report fields.
            dsAccounting.Tables("Payment").Columns.Add(dgv.Columns("Amount").Name)
            dsAccounting.Tables("Payment").Columns.Add("PType")
            dsAccounting.Tables("Payment").Columns.Add("RDate")
            dsAccounting.Tables("Payment").Columns.Add(dgv.Columns("Description").Name)
            ' The row holds the formatted sum, a fixed label followed by the trimmed serial
            ' number, an empty RDate and the trimmed description.
            dsAccounting.Tables("Payment").Rows.Add(
                Format(Mablagh, "###,0.####"),
                "فیش واریز به حساب " & txtSerialNo.Text.Trim,
                String.Empty,
                txtDescription.Text.Trim)

            ' A new invoice records the current time as unpadded hour:minute, for example 9:05
            ' becomes "9:5". In update mode the Tag set earlier is kept and sent as ITime.
            If Me.Tag <> "Update" Then mskIDate.Tag = Now.Hour & ":" & Now.Minute


            ' The reports folder is derived from the attached database file's directory by
            ' dropping its last five characters. For example "C:\App\Data" becomes "C:\App", then
            ' "C:\App\Reports".
            Dim ConnectionStringBuilder As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
            Dim D As String
            D = Path.GetDirectoryName(ConnectionStringBuilder.AttachDBFilename)
            D = D.Substring(0, D.Length - 5)
            ' pnlBottom.Tag = 1 selects the "inv" report, which also carries company, bank and
            ' optical fields. Rows 0 and 1 of dtOpticalProps feed the L and R suffixed parameters,
            ' so that table must hold at least two rows here. Daryafty is |Mablagh - (SPrice +
            ' discount)|; 1000, 800 and 50 give 150. Sum is ||Mablagh| - tax|; -1100 and 100 give
            ' 1000.
            If Me.pnlBottom.Tag = 1 Then
                IsReported = frmCReporting.Reporting(D & "\Reports", "inv", CType(ds.Tables("inv"), DataTable),
                          "PName=" & Caption & " " & cboPNameText.Trim() &
                          "&IDate=" & mskIDate.SelectedDate &
                          "&ITime=" & mskIDate.Tag.ToString &
                          "&Code=" & txtCode.Text &
                          "&Description=" & txtDescription.Text.Trim() &
                                          "&PID=" & Val(cboPNameValue) &
                                          "&STel=" & STel &
                                          "&SAddress=" & SAddress &
                                          "&HTel=" & HTel &
                                          "&MTel=" & MTel &
                                          "&Cr=" & Format(Math.Round(CrMablagh), "###,0.####") &
                                          "&Dc=" & Format(Math.Round(Math.Abs(DiscountMablagh)), "###,0.####") &
                                          "&Daryafty=" & Format(Math.Round(Math.Abs(Mablagh - (SPrice + DiscountMablagh))), "###,0.####") &
                                          "&Sum=" & Format(Math.Round(Math.Abs(Math.Abs(Mablagh) - TaxMablagh)), "###,0.####") &
                                          "&BedBes=" & Format(Math.Round(BedBes_BS), "###,0.####") &
                                          "&strSum=" & strMablagh &
                                          "&Before=" & Format(Math.Round(BMablagh), "###,0.####") &
                                          "&Tag=" & pnlTop.Tag.ToString &
                                          "&Price2=" & Me.txtPrice2.Text.ToString &
                                          "&Prop1=" & Me.dgv.Columns("Prop1").HeaderText &
                                          "&Prop2=" & Me.dgv.Columns("Prop2").HeaderText &
                                          "&Prop3=" & Me.dgv.Columns("Prop3").HeaderText &
                                          "&Prop4=" & Me.dgv.Columns("Prop4").HeaderText &
                                          "&Prop5=" & Me.dgv.Columns("Prop5").HeaderText &
                                          "&Prop6=" & Me.dgv.Columns("Prop6").HeaderText &
                                          "&RDate=" & RDate &
                                          "&UName=" & frmMain.lblUName.Text &
                                          "&Mablagh=" & Format(Math.Round(Math.Abs(FCode)), "###,0.####") &
                                          "&strMablagh=" & StrFCode &
                                          "&SumTax=" & txtWTax.Text &
                                          "&Total=" & txtTotal.Text &
                                          "&Discount=" & txtWDiscount.Text &
                                          "&SumWithTax=" & Format(Math.Abs(Mablagh) + Val(txtWDiscount.Text.Replace(",", "")), "###,0.####") &
                                          "&CName=" & cboCName.Text.ToString &
                                          "&NickName=" & NickName &
                                          "&CompanyName=" & CompanyName &
                                          "&BusinessTitle=" & BusinessTitle &
                                          "&EconomicCode=" & EconomicCode &
                                          "&PostalCode=" & PostalCode &
                                          "&NationalCode=" & NationalCode &
                                          "&AccountNo=" & AccountNo &
                                          "&OPIDateL=" & dtOpticalProps.Rows(0)("IDate") &
                                          "&SPHL=" & dtOpticalProps.Rows(0)("SPH") &
                                          "&CYLL=" & dtOpticalProps.Rows(0)("CYL") &
                                          "&AXISL=" & dtOpticalProps.Rows(0)("AXIS") &
                                          "&ADDL=" & dtOpticalProps.Rows(0)("ADD") &
                                          "&HeightL=" & dtOpticalProps.Rows(0)("Height") &
                                          "&DistanceIPDL=" & dtOpticalProps.Rows(0)("DistanceIPD") &
                                          "&NearIPDL=" & dtOpticalProps.Rows(0)("NearIPD") &
                                          "&PRISML=" & dtOpticalProps.Rows(0)("PRISM") &
                                          "&PrismBaseL=" & dtOpticalProps.Rows(0)("PrismBase") &
                                          "&FullColorL=" & dtOpticalProps.Rows(0)("FullColor") &
                                          "&GradualL=" & dtOpticalProps.Rows(0)("Gradual") &
                                          "&ColorPercentageL=" & dtOpticalProps.Rows(0)("ColorPercentage") &
                                          "&IsLeftL=" & dtOpticalProps.Rows(0)("IsLeft") &
                                          "&OPIDateR=" & dtOpticalProps.Rows(1)("IDate") &
                                          "&SPHR=" & dtOpticalProps.Rows(1)("SPH") &
                                          "&CYLR=" & dtOpticalProps.Rows(1)("CYL") &
                                          "&AXISR=" & dtOpticalProps.Rows(1)("AXIS") &
                                          "&ADDR=" & dtOpticalProps.Rows(1)("ADD") &
                                          "&HeightR=" & dtOpticalProps.Rows(1)("Height") &
                                          "&DistanceIPDR=" & dtOpticalProps.Rows(1)("DistanceIPD") &
                                          "&NearIPDR=" & dtOpticalProps.Rows(1)("NearIPD") &
                                          "&PRISMR=" & dtOpticalProps.Rows(1)("PRISM") &
                                          "&PrismBaseR=" & dtOpticalProps.Rows(1)("PrismBase") &
                                          "&FullColorR=" & dtOpticalProps.Rows(1)("FullColor") &
                                          "&GradualR=" & dtOpticalProps.Rows(1)("Gradual") &
                                          "&ColorPercentageR=" & dtOpticalProps.Rows(1)("ColorPercentage") &
                                          "&IsLeftR=" & dtOpticalProps.Rows(1)("IsLeft") &
                                          "&ShabaNo=" & ShabaNo &
                                          "&ATMCardNo=" & ATMCardNo &
                                          "&MtName=" & cboMtID.Text.ToString, dsAccounting.Tables("Payment"), dsAccounting.Tables("Payment"))
            Else
                ' Any other pnlBottom.Tag renders "pof". Here PID comes from PID2 instead of
                ' Val(cboPNameValue), and Price2, MtName, company, bank and optical parameters are
                ' not sent. The totals are computed as in the "inv" branch.
                IsReported = frmCReporting.Reporting(D & "\Reports", "pof", CType(ds.Tables("inv"), DataTable),
                          "PName=" & Caption & " " & cboPNameText.Trim() &
                          "&IDate=" & mskIDate.SelectedDate &
                          "&ITime=" & mskIDate.Tag.ToString &
                          "&Code=" & txtCode.Text &
                          "&Description=" & txtDescription.Text.Trim() &
                           "&PID=" & PID2 &
                                          "&STel=" & STel &
                                          "&HTel=" & HTel &
                                          "&MTel=" & MTel &
                                          "&SAddress=" & SAddress &
                                          "&EconomicCode=" & EconomicCode &
                                          "&PostalCode=" & PostalCode &
                                          "&NationalCode=" & NationalCode &
                                          "&Cr=" & Format(Math.Round(CrMablagh), "###,0.####") &
                                          "&Dc=" & Format(Math.Round(Math.Abs(DiscountMablagh)), "###,0.####") &
                                          "&Daryafty=" & Format(Math.Round(Math.Abs(Mablagh - (SPrice + DiscountMablagh))), "###,0.####") &
                                          "&Sum=" & Format(Math.Round(Math.Abs(Math.Abs(Mablagh) - TaxMablagh)), "###,0.####") &
                                          "&BedBes=" & Format(Math.Round(BedBes_BS), "###,0.####") &
                                          "&strSum=" & strMablagh &
                                          "&Before=" & Format(Math.Round(BMablagh), "###,0.####") &
                                          "&Tag=" & pnlTop.Tag.ToString &
                                          "&Prop1=" & Me.dgv.Columns("Prop1").HeaderText &
                                          "&Prop2=" & Me.dgv.Columns("Prop2").HeaderText &
                                          "&Prop3=" & Me.dgv.Columns("Prop3").HeaderText &
                                          "&Prop4=" & Me.dgv.Columns("Prop4").HeaderText &
                                          "&Prop5=" & Me.dgv.Columns("Prop5").HeaderText &
                                          "&Prop6=" & Me.dgv.Columns("Prop6").HeaderText &
                                          "&RDate=" & RDate &
                                          "&UName=" & frmMain.lblUName.Text &
                                          "&Mablagh=" & Format(Math.Round(Math.Abs(FCode)), "###,0.####") &
                                          "&strMablagh=" & StrFCode &
                                          "&SumTax=" & txtWTax.Text &
                                          "&Total=" & txtTotal.Text &
                                          "&Discount=" & txtWDiscount.Text &
                                          "&SumWithTax=" & Format(Math.Abs(Mablagh) + Val(txtWDiscount.Text.Replace(",", "")), "###,0.####") &
                                          "&CName=" & cboCName.Text.ToString, dsAccounting.Tables("Payment"), dsAccounting.Tables("Payment"))
            End If

            ' The newest viewer is looked up by the collection count as a string key and kept on
            ' top while this form is cleared or closed below.
            If IsReported Then clcCRViewer(CStr(clcCRViewer.Count)).TopMost = True
        End If

        ' The checkbox state is stored under a key named after pnlTop.Tag, so each invoice kind
        ' remembers its own print setting.
        SetRegistryValue(pnlTop.Tag.ToString, "Checked", Me.chkPrint.Checked, Microsoft.Win32.RegistryValueKind.String)

        ' In update mode the Tag is cleared before closing, so nothing that reads it later still
        ' sees "Update".
        If Me.Tag = "Update" Then
            Me.Tag = ""
            Me.Close()
        Else
            ' The form is prepared for a new invoice: grid, ids and discount are cleared, the
            ' customer, price and driver combos are emptied, and the next code is fetched before
            ' focus returns to the first field.
            dgv.Rows.Clear()
            txtIVID.Clear()
            txtSanadID.Clear()
            txtDescription.Clear()
            txtDiscountAmount.Clear()
            txtDiscountAmount.Tag = 0
            cboPName.SelectedIndex = -1
            cboPNameText = ""
            cboFi.SelectedIndex = -1
            cboFi.Text = ""
            cboDriver.SelectedIndex = -1
            cboDriver.Text = ""
            Me.txtCode.Text = GetLastCode(False)
            cboPName.Focus()
            FocusFirstField()
        End If

        ' After the reset has moved focus back to this form, the viewer is brought forward and
        ' TopMost is released, so it behaves as an ordinary window again.
        If IsReported Then
            clcCRViewer(CStr(clcCRViewer.Count)).BringToFront()
            clcCRViewer(CStr(clcCRViewer.Count)).TopMost = False
        End If

    End Sub

End Class
