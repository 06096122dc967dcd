' Prints the current invoice and then either closes the form or clears it for the next entry. When
' printing is enabled, the visible grid rows go into the "inv" table and several balances are read
' from the Sanad, Credit and Discount tables. A one-row Payment table is then built, and
' everything is passed to frmCReporting.Reporting as an "&"-joined name=value string. Afterwards
' the print choice is saved to the registry, and the form closes in update mode or resets
' otherwise. Option Compare Text makes string comparisons such as Me.Tag <> "Update" ignore case.
Option Compare Text

Imports Accounting.IxneVio
Imports System.Data.SqlClient

Partial Public Class frmInVoiceFF2
    Inherits Form

    Private Sub PrintingIt()

        ' Captured before the form is reset so the report's RDate parameter keeps the date of this
        ' invoice.
        Dim rDate = mskIDate.SelectedDate
        ' Stays False when printing is skipped, so the viewer handling at the end does nothing.
        Dim Reported As Boolean

        ' When the checkbox is hidden or unchecked, no report is made, but the registry save and
        ' the close or reset below still run.
        If chkPrint.Visible AndAlso chkPrint.Checked Then

            ' The 24 values that Rows.Add puts in each row below follow the order of these
            ' name|type pairs, so the two lists must change together.
            IxneVio.PrintTable(ds, "inv", "SpecialCode|String", "GName|String", "Code|Int64", "GGName|String", "Prop1|String", "Prop2|String", "Prop3|String", "Prop4|String", "Prop5|String", "Prop6|String", "Description|String", "Tedad|String", "WTedad|String", "RUnit|String", "BaseFi|String", "Discount|String", "DiscountedFi|String", "GheymatKol|String", "Tax|String", "Fi|String", "WFiNP|String", "Amount|String", "SName|String", "WFi|String")

            For Each r As DataGridViewRow In dgv.Rows
#Region "Rows to print"

                ' The selected-rows option drops unselected rows, and hidden rows are always
                ' dropped.
                If (rdbSelectedRows.Checked AndAlso Not r.Selected) Then Continue For
                If Not r.Visible Then Continue For
                Dim sWFi As String = ""
                ' A numeric WFi is passed to WFiCalc with the absolute quantity, the ratio and
                ' both unit names; any other value is copied as it is.
                If IsNumeric(r.Cells("WFi").Value) Then sWFi = WFiCalc(Math.Abs(r.Cells("Quantity").Value), CDbl(r.Cells("Ratio").Value), CStr(r.Cells("RUnit").Value), CStr(r.Cells("WUnit").Value), CDbl(r.Cells("WFi").Value)) Else sWFi = r.Cells("WFi").Value

                ' Money cells have their thousands separators removed, go through Val and are
                ' formatted again with "###,0.####", so "1,234.50" prints as "1,234.5" and an
                ' empty cell prints "0". Quantity is printed as an absolute value.
                ds.Tables("inv").Rows.Add(r.Cells("SpecialCode").Value, r.Cells("GName").Value, r.Cells("Code").Value, r.Cells("GGName").Value, r.Cells("Prop1").Value, r.Cells("Prop2").Value, r.Cells("Prop3").Value, r.Cells("Prop4").Value, r.Cells("Prop5").Value, r.Cells("Prop6").Value, r.Cells("Description").Value, Format(Math.Abs(r.Cells("Quantity").Value), "###,0.####"), r.Cells("WQuantity").Value, r.Cells("RUnit").Value, Format(Val(r.Cells("BaseFi").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("WDiscount").Value, Format(Val(r.Cells("DiscountedFi").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(r.Cells("GheymatKol").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(r.Cells("Tax").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(r.Cells("Fi").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("WFi").Value, Format(Val(r.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), r.Cells("SName").Value.ToString, sWFi)
#End Region
            Next
#Region "Balances, payment and report"
            ' For example, with txtSum "2,500" and pnlTop.Tag -1, PayAddToPrint becomes -2500.
            Dim PayAddToPrint As Double = Val(txtSum.Text.Replace(",", ""))

            Dim sum As Double = Val(txtWTax.Text.Replace(",", ""))

            If pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then PayAddToPrint *= -1

            ' Built from the rounded absolute amount and passed as strSum.
            Dim sNam = IxneVio.Cnt(Math.Round(Math.Abs(PayAddToPrint)))

            Dim Before As Double = 0

            ' Before stays 0 when no party is chosen. SUM over no rows returns NULL, which
            ' ToString turns into "" and Val turns into 0. The sign is flipped before the value is
            ' used.
            If cboPNameValue IsNot Nothing Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID"
                    cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
                    cmd.Parameters.AddWithValue("@PID", PID2)
                    cmd.Connection = cnnAccounting
                    Before = Val(cmd.ExecuteScalar.ToString) * -1
                End Using
            End If

            Dim BeforeP As Double = 0

            ' Same query as above but without this voucher's own credit lines; it is reported as
            ' Before, while Before is reported as BedBes.
            If cboPNameValue IsNot Nothing Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where SanadID<>@SanadID and  IDate<=@IDate and Credit.PID=@PID"
                    cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                    cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
                    cmd.Parameters.AddWithValue("@PID", PID2)
                    cmd.Connection = cnnAccounting
                    BeforeP = Val(cmd.ExecuteScalar.ToString) * -1
                End Using
            End If
            ' Net total of every credit line of this voucher, used in the Daryafty parameter.
            Dim Cr As Double
            Using cmd As New SqlCommand
                cmd.CommandText = "select sum(Amount) from Credit where SanadID=@SanadID"
                cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                cmd.Connection = cnnAccounting
                Cr = Val(cmd.ExecuteScalar.ToString)
            End Using
            ' Only credit lines on the side matching the invoice sign are summed. For example,
            ' with lines +3000 and -1000 and Tag -1, the sum is -1000 and Cr2 is 1000.
            If pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then
                cmdText = "select sum(Amount) from Credit where Amount<0 and SanadID=@SanadID"
            Else
                cmdText = "select sum(Amount) from Credit where Amount>0 and SanadID=@SanadID"
            End If
            Dim Cr2 As Double
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                cmd.Connection = cnnAccounting
                Cr2 = Math.Abs(Val(cmd.ExecuteScalar.ToString))
            End Using

            ' Dc is the discount total of this voucher.
            Dim Dc As Double
            Using cmd As New SqlCommand
                cmd.CommandText = "select sum(Amount) from Discount where SanadID=@SanadID"
                cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                cmd.Connection = cnnAccounting
                Dc = Val(cmd.ExecuteScalar.ToString)
            End Using

            ' For example, with PayAddToPrint -2500 and Dc 200, Mablagh is 2700.
            Dim Mablagh As Object = Math.Round(Math.Abs(PayAddToPrint - Dc))
            Dim strMablagh = IxneVio.Cnt(Math.Round(Math.Abs(Mablagh)))
            ' The Payment table is dropped and rebuilt on every print, so repeated prints don't
            ' stack columns or rows. Two of its columns take their names from the grid columns.
            If dsAccounting.Tables.Contains("Payment") Then dsAccounting.Tables.Remove("Payment")
            dsAccounting.Tables.Add("Payment")
            dsAccounting.Tables("Payment").Columns.Add(dgv.Columns("Amount").Name)
            dsAccounting.Tables("Payment").Columns.Add("PType")
            dsAccounting.Tables("Payment").Columns.Add("RDate")
            dsAccounting.Tables("Payment").Columns.Add(dgv.Columns("Description").Name)

            ' Holds one row: the signed amount, a fixed Persian label followed by the serial
            ' number, an empty RDate and the description.
            dsAccounting.Tables("Payment").Rows.Add(Format(PayAddToPrint, "###,0.####"), "فیش واریز به حساب " + txtSerialNo.Text.Trim, "", txtDescription.Text.Trim)

            ' Only new invoices get the current time as ITime; in update mode the time already
            ' held in the Tag is kept.
            If Me.Tag <> "Update" Then mskIDate.Tag = Now.Hour & ":" & (Now.Minute)

            ' The report folder is the database file's directory minus its last five characters
            ' plus "\Reports". For example, "C:\App\Data" becomes "C:\App\Reports". A directory
            ' shorter than five characters would throw.
            With New SqlConnectionStringBuilder(GetConnString("FarsCS"))
                Dim Path = System.IO.Path.GetDirectoryName(.AttachDBFilename)
                Path = Path.Substring(0, Path.Length - 5)

                ' pnlBottom.Tag 1 selects the "inv" report with company, bank and optical
                ' parameters; otherwise the "pof" report gets a shorter set.
                If pnlBottom.Tag = 1 Then
                    ' Daryafty is |PayAddToPrint - (Cr + Dc)|, Sum is ||PayAddToPrint| - sum|, and
                    ' SumWithTax adds the discount text to |PayAddToPrint|. dtOpticalProps must
                    ' hold at least two rows: row 0 fills the L-suffixed parameters and row 1 the
                    ' R-suffixed ones. The Payment table is passed twice as subreport data.
                    Reported = frmCReporting.Reporting(Path + "\Reports", "inv", ds.Tables("inv"), "PName=" + Me.Caption + " " + cboPNameText.Trim + "&IDate=" + mskIDate.SelectedDate + "&ITime=" + mskIDate.Tag.ToString + "&Code=" + txtCode.Text + "&Description=" + txtDescription.Text.Trim + "&PID=" & Val(cboPNameValue) & "&STel=" + STel + "&SAddress=" + SAddress + "&HTel=" & HTel & "&MTel=" & MTel & "&Cr=" + Format(Math.Round(Cr2), "###,0.####") + "&Dc=" + Format(Math.Round(Math.Abs(Dc)), "###,0.####") + "&Daryafty=" + Format(Math.Round(Math.Abs(PayAddToPrint - (Cr + Dc))), "###,0.####") + "&Sum=" + Format(Math.Round(Math.Abs(Math.Abs(PayAddToPrint) - sum)), "###,0.####") + "&BedBes=" + Format(Math.Round(Before), "###,0.####") + "&strSum=" + sNam + "&Before=" + Format(Math.Round(BeforeP), "###,0.####") + "&Tag=" + pnlTop.Tag.ToString + "&Price2=" + txtPrice2.Text.ToString + "&Prop1=" + dgv.Columns("Prop1").HeaderText + "&Prop2=" + dgv.Columns("Prop2").HeaderText + "&Prop3=" + dgv.Columns("Prop3").HeaderText + "&Prop4=" + dgv.Columns("Prop4").HeaderText + "&Prop5=" + dgv.Columns("Prop5").HeaderText + "&Prop6=" + dgv.Columns("Prop6").HeaderText + "&RDate=" + rDate + "&UName=" + frmMain.lblUName.Text + "&Mablagh=" + Format(Math.Round(Math.Abs(Mablagh)), "###,0.####") + "&strMablagh=" + strMablagh + "&SumTax=" + txtWTax.Text + "&Total=" + txtTotal.Text + "&Discount=" + txtWDiscount.Text + "&SumWithTax=" + Format(Math.Abs(PayAddToPrint) + Val(txtWDiscount.Text.Replace(",", "")), "###,0.####") + "&CName=" + cboCName.Text.ToString + "&NickName=" + NickName + "&CompanyName=" + CompanyName + "&BusinessTitle=" + BusinessTitle + "&EconomicCode=" + EconomicCode + "&PostalCode=" + PostalCode + "&NationalCode=" + NationalCode + "&AccountNo=" + AccountNo + "&OPIDateL=" & dtOpticalProps.Rows(0)("IDate") & "&SPHL=" & dtOpticalProps.Rows(0)("SPH") & "&CYLL=" & dtOpticalProps.Rows(0)("CYL") & "&AXISL=" & dtOpticalProps.Rows(0)("AXIS") & "&ADDL=" & dtOpticalProps.Rows(0)("ADD") & "&HeightL=" & dtOpticalProps.Rows(0)("Height") & "&DistanceIPDL=" & dtOpticalProps.Rows(0)("DistanceIPD") & "&NearIPDL=" & dtOpticalProps.Rows(0)("NearIPD") & "&PRISML=" & dtOpticalProps.Rows(0)("PRISM") & "&PrismBaseL=" & dtOpticalProps.Rows(0)("PrismBase") & "&FullColorL=" & dtOpticalProps.Rows(0)("FullColor") & "&GradualL=" & dtOpticalProps.Rows(0)("Gradual") & "&ColorPercentageL=" & dtOpticalProps.Rows(0)("ColorPercentage") & "&IsLeftL=" & dtOpticalProps.Rows(0)("IsLeft") & "&OPIDateR=" & dtOpticalProps.Rows(1)("IDate") & "&SPHR=" & dtOpticalProps.Rows(1)("SPH") & "&CYLR=" & dtOpticalProps.Rows(1)("CYL") & "&AXISR=" & dtOpticalProps.Rows(1)("AXIS") & "&ADDR=" & dtOpticalProps.Rows(1)("ADD") & "&HeightR=" & dtOpticalProps.Rows(1)("Height") & "&DistanceIPDR=" & dtOpticalProps.Rows(1)("DistanceIPD") & "&NearIPDR=" & dtOpticalProps.Rows(1)("NearIPD") & "&PRISMR=" & dtOpticalProps.Rows(1)("PRISM") & "&PrismBaseR=" & dtOpticalProps.Rows(1)("PrismBase") & "&FullColorR=" & dtOpticalProps.Rows(1)("FullColor") & "&GradualR=" & dtOpticalProps.Rows(1)("Gradual") & "&ColorPercentageR=" & dtOpticalProps.Rows(1)("ColorPercentage") & "&IsLeftR=" & dtOpticalProps.Rows(1)("IsLeft") & "&ShabaNo=" + ShabaNo + "&ATMCardNo=" + ATMCardNo + "&MtName=" + cboMtID.Text.ToString, New DataTable() {dsAccounting.Tables("Payment"), dsAccounting.Tables("Payment")})
                Else
                    Reported = frmCReporting.Reporting(Path + "\Reports", "pof", ds.Tables("inv"), "PName=" + Me.Caption + " " + cboPNameText.Trim + "&IDate=" + mskIDate.SelectedDate + "&ITime=" + mskIDate.Tag.ToString + "&Code=" + txtCode.Text + "&Description=" + txtDescription.Text.Trim + "&PID=" & PID2 & "&STel=" + STel + "&HTel=" & HTel & "&MTel=" & MTel & "&SAddress=" + SAddress + "&EconomicCode=" + EconomicCode + "&PostalCode=" + PostalCode + "&NationalCode=" + NationalCode + "&Cr=" + Format(Math.Round(Cr2), "###,0.####") + "&Dc=" + Format(Math.Round(Math.Abs(Dc)), "###,0.####") + "&Daryafty=" + Format(Math.Round(Math.Abs(PayAddToPrint - (Cr + Dc))), "###,0.####") + "&Sum=" + Format(Math.Round(Math.Abs(Math.Abs(PayAddToPrint) - sum)), "###,0.####") + "&BedBes=" + Format(Math.Round(Before), "###,0.####") + "&strSum=" + sNam + "&Before=" + Format(Math.Round(BeforeP), "###,0.####") + "&Tag=" + pnlTop.Tag.ToString + "&Prop1=" + dgv.Columns("Prop1").HeaderText + "&Prop2=" + dgv.Columns("Prop2").HeaderText + "&Prop3=" + dgv.Columns("Prop3").HeaderText + "&Prop4=" + dgv.Columns("Prop4").HeaderText + "&Prop5=" + dgv.Columns("Prop5").HeaderText + "&Prop6=" + dgv.Columns("Prop6").HeaderText + "&RDate=" + rDate + "&UName=" + frmMain.lblUName.Text + "&Mablagh=" + Format(Math.Round(Math.Abs(Mablagh)), "###,0.####") + "&strMablagh=" + strMablagh + "&SumTax=" + txtWTax.Text + "&Total=" + txtTotal.Text + "&Discount=" + txtWDiscount.Text + "&SumWithTax=" + Format(Math.Abs(PayAddToPrint) + Val(txtWDiscount.Text.Replace(",", "")), "###,0.####") + "&CName=" + cboCName.Text.ToString, New DataTable() {dsAccounting.Tables("Payment"), dsAccounting.Tables("Payment")})
                End If
            End With
            ' Keeps the last viewer in clcCRViewer above the form while the form closes or resets.
            If Reported Then clcCRViewer(clcCRViewer.Count).TopMost = True
#End Region
        End If

        ' The print choice is stored under a key named by pnlTop.Tag, so each invoice type
        ' remembers its own setting. This runs even when printing was skipped.
        SetRegistryValue(pnlTop.Tag.ToString, "Checked", chkPrint.Checked, Microsoft.Win32.RegistryValueKind.String)

        ' Tag is cleared before Close so the update mode doesn't carry over.
        If Me.Tag = "Update" Then
            Me.Tag = ""
            Close()
        Else
            ' Clears the invoice for a new entry. The discount Tag goes back to 0 and the next
            ' code comes from GetLastCode(False).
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
            txtCode.Text = GetLastCode(False)
            cboPName.Focus()
            FocusFirstField()
        End If

        ' After the reset, the viewer is brought forward and TopMost is released so it doesn't
        ' stay pinned over other windows.
        If Reported Then
            clcCRViewer(clcCRViewer.Count).BringToFront()
            clcCRViewer(clcCRViewer.Count).TopMost = False
        End If
    End Sub
End Class
