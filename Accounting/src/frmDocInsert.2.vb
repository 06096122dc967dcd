' Collects the entries of one accounting document (Sanad) in a grid dialog and shows it modally.
' MeIni binds the combos and fills the fields from its arguments. When the action is not an
' insert, it refuses a locked document. In Update mode it rebuilds the grid from each line table
' that references the document, sending every row through dgvRowAdd. All of these loads reuse the
' shared DataSet `ds`, and FillcboPName must run before a person is looked up by code. The
' caller's form is kept in frmFirst, which FormClosed reads to decide whether to clear TopMost.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmDocInsert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the ShowDialog result, or Cancel for a locked document. Every Exit Function path
    ''' returns the enum's default value (None), and the form is never shown. Action goes into
    ''' Me.Tag, and with Option Compare Text the "Update" and "insert" tests ignore case.
    ''' </summary>
    Friend Function MeIni(ByVal frm As Form, ByVal SanadID As Long, ByVal IDate As String, ByVal PCode As ULong, ByVal PName As String, ByVal Description As String, ByVal Action As String, ByVal Babat As Long, ByVal Mandeh As Double, Optional ByVal _Tax As Double = 0) As DialogResult

        cboBabat.DataSource = dsAccounting.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"
        ' The value is set after DataSource, ValueMember and DisplayMember, so Babat is matched
        ' against the DID column of the Babat table.
        cboBabat.SelectedValue = CInt(Babat)
        txtTax.Text = _Tax

        ' Babat = -50 also turns the date picker on further down, after the menu rules have run.
        If Babat = -50 Then
            chkSelectedRows.Visible = False
            chkPrint.Text = "مشاهده سند"
        End If
        ' The person filter is read from the registry under the settings combo's name, with an
        ' empty default. It is stored on cboPName.Tag and passed to FillcboPName.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If FillcboPName(cboPName.Tag) = False Then
            Exit Function
        End If

        ' Rows.Find searches the primary key that FillcboPName puts on Code, so PCode is a person
        ' code while the combo's SelectedValue is that person's ID. With no code, the name is only
        ' typed into the combo's text.
        If PCode > 0 Then
            Me.cboPName.SelectedValue = ds.Tables("PaymentP").Rows.Find(PCode)("ID")
        Else
            cboPName.Text = PName
        End If

        ' frmFirst is read again in FormClosed.
        frmFirst = frm

        txtSanadID.Text = SanadID
        Me.mskIDate.SelectedDate = IDate
        Me.txtDescription.Text = Description
        Me.Tag = Action

        ' The Tag keeps the balance as it was passed in, separate from whatever the text box later
        ' shows.
        Me.txtMandeh.Text = Mandeh
        Me.txtMandeh.Tag = Mandeh

        ' Any action other than insert (for example "Update" or a delete) reads the document's
        ' Lock column first. A locked document returns Cancel before anything is loaded.
        If Me.Tag.ToString.ToLower <> "insert" Then
            Using cmd As New SqlCommand("select Lock from Sanad where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", Me.txtSanadID.Text)
                Dim Locked As Boolean = cmd.ExecuteScalar
                If Locked = True Then
                    MsgBox("امکان اصلاح/حذف این سند وجود ندارد" & vbNewLine & "این سند قفل شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    cmd.Dispose()
                    Return DialogResult.Cancel
                End If
            End Using
        End If

        ' Padding strV to 20 characters with "0" keeps Substring in range when strV is short. A
        ' missing position then reads as 0, so position 8 disables the mnuMore items and position
        ' 11 leaves mnuHInsert unchanged.
        If strV.PadRight(20, "0").Substring(8, 1) <> 1 Then
            For Each item As ToolStripMenuItem In Me.mnuMore.DropDownItems
                item.Enabled = False
            Next
        End If
        If strV.PadRight(20, "0").Substring(11, 1) = 1 Then
            Me.mnuHInsert.Enabled = True
        End If


        ' When the caller is frmFInsert, only mnuCHInsert stays enabled among the menu items under
        ' mnuAddRow. The TypeOf test skips separators and other non-menu items.
        If frm Is frmFInsert Then
            For Each item In Me.mnuAddRow.DropDownItems

                If TypeOf item Is ToolStripMenuItem Then
                    If item IsNot mnuCHInsert Then item.Enabled = False
                End If

            Next
        End If
        If Babat = -50 Then mskIDate.Enabled = True

        GridSettings(dgv, False)

        ' Called from frmMain for anything but Update, the date is replaced by frmMain's lblNow
        ' text, overriding the IDate argument.
        If frm Is frmMain AndAlso Me.Tag <> "Update" Then mskIDate.SelectedDate = frmMain.lblNow.Text

        ' Update mode appends one grid row per stored line, table by table. The grid order is
        ' cash, bank, received cheques, spent cheques, credit, discount, Hazineh, Money, then
        ' Furniture.
        If Me.Tag = "Update" Then
            ' From frmDocsM the document ID is taken from the selected grid row, replacing the
            ' SanadID argument. Date and description are then re-read from Sanad.
            If frm Is frmDocsM Then
                txtSanadID.Text = frmDocsM.dgv.SelectedRows(0).Cells("SanadID").Value.ToString
                Using cmd As New SqlCommand("select * from Sanad where ID=@ID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@ID", txtSanadID.Text)
                    With cmd.ExecuteReader
                        .Read()
                        Me.mskIDate.SelectedDate = !IDate
                        Me.txtDescription.Text = !Description
                        .Close()
                    End With
                End Using
            End If

            Dim sanadKey As Long
            ' A non-numeric ID stops here, so only a Long is ever concatenated into the queries
            ' below.
            If Long.TryParse(txtSanadID.Text, sanadKey) = False Then
                Exit Function
            End If

            ' Every source table is loaded under the same name "Payment", so the previous one is
            ' dropped from ds before each load.
            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            If LoadData("select * from CHistory inner join Sanad on CHistory.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            ' Passing dgv.RowCount as RowIndex appends each row at the end. A negative amount
            ' switches the operation label to the second string.
            For Each R As DataRow In ds.Tables("Payment").Rows
                Dim Amaliaat As Object = "دریافت"
                If R("Amount") < 0 Then Amaliaat = "پرداخت"
                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, "نقدی", R("PID"), R("PName"), R("CID"), R("ID"), R("SerialNo"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("Description"))
            Next
            ' Bank history is skipped while frmFInsert is open.
            If frmFInsert.Created = False Then
                If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
                If LoadData("select * from BHistory inner join Sanad on BHistory.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                    Exit Function
                End If
                For Each R As DataRow In ds.Tables("Payment").Rows
                    Dim AmaliaatTarafeHesab As Object = "دریافت فیش بانکی"
                    Dim Amaliaat As Object = "دریافت"

                    If R("Amount") < 0 Then
                        Amaliaat = "پرداخت"
                        AmaliaatTarafeHesab = "پرداخت چک/سند بانکی"
                    Else
                        ' IsDBNull is tested first, and AndAlso short-circuits, so a NULL never
                        ' reaches the > 0 comparison. Only positive bank rows with an original
                        ' cheque get the third label.
                        If IsDBNull(R("OriginalChequeID")) = False AndAlso R("OriginalChequeID") > 0 Then
                            AmaliaatTarafeHesab = "مرجوع چک پرداختی"
                        End If
                    End If
                    dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), R("PName"), Nothing, Nothing, R("SerialNo"), R("RDate"), R("BID"), R("ID"), Nothing, R("ToCardNo").ToString, Val(R("FollowUpNo").ToString), Math.Abs(CInt(R("State"))), Nothing, Nothing, R("OriginalChequeID"), Nothing, Nothing, Nothing, R("Comment"), Nothing, Nothing, Nothing, Nothing, Nothing, R("Description"))
                Next
            End If

            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            If LoadData("select * from RCheque inner join Sanad on RCheque.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            For Each R As DataRow In ds.Tables("Payment").Rows
                Dim Amaliaat As Object = "دریافت", AmaliaatTarafeHesab As Object = "مرجوع چک خرجی"
                ' A received cheque with no original cheque, or one below 1, gets the plain
                ' receive-cheque label; otherwise it keeps the first label.
                If IsDBNull(R("OriginalChequeID")) OrElse R("OriginalChequeID") < 1 Then
                    AmaliaatTarafeHesab = "دریافت چک"
                End If
                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), R("PName"), Nothing, Nothing, R("SerialNo"), R("RDate"), Nothing, Nothing, R("BName"), R("AccountNo"), R("AccountOwner"), R("State"), R("ID"), Nothing, R("OriginalChequeID"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("Description"))
            Next

            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            If LoadData("select * from ORCheque inner join Sanad on ORCheque.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            For Each R As DataRow In ds.Tables("Payment").Rows
                Dim Amaliaat As Object = "پرداخت"
                Dim AmaliaatTarafeHesab As Object = "خرج چک"
                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), R("PName"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, R("RCID"), R("ID"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("Description"))
            Next

            ' Credit rows are skipped while frmEqInsert is open. They pass an empty PName and put
            ' Active into the State column.
            If frmEqInsert.Created = False Then
                If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
                If LoadData("select * from Credit inner join Sanad on Credit.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                    Exit Function
                End If
                For Each R As DataRow In ds.Tables("Payment").Rows
                    Dim Amaliaat As Object = "دریافت"
                    Dim AmaliaatTarafeHesab As Object = "اعتباری"
                    If R("Amount") < 0 Then Amaliaat = "پرداخت"
                    dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), String.Empty, Nothing, Nothing, Nothing, R("RDate"), Nothing, Nothing, Nothing, Nothing, Nothing, R("Active"), Nothing, Nothing, Nothing, Nothing, Nothing, R("ID"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("Description"))
                Next
            End If

            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            If LoadData("select * from Discount inner join Sanad on Discount.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            For Each R As DataRow In ds.Tables("Payment").Rows
                Dim Amaliaat As Object = "دریافت"
                Dim AmaliaatTarafeHesab As Object = "تخفیف"

                If R("Amount") < 0 Then Amaliaat = "پرداخت"

                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), R("PName"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("DPerCent"), Nothing, Nothing, 0, Nothing, Nothing, Nothing, R("ID"), R("PtID"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("Description"))

            Next

            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            If LoadData("select * from Hazineh inner join Sanad on Hazineh.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            ' While frmHInsert is open, the row whose ID equals its txtID text is left out of the
            ' grid. Money and Furniture below follow the same rule with their own forms.
            Dim SkipHID As Object = Nothing
            If frmHInsert.Created Then SkipHID = frmHInsert.txtID.Text
            For Each R As DataRow In ds.Tables("Payment").Rows
                If SkipHID IsNot Nothing AndAlso R("ID") = SkipHID Then Continue For
                Dim Amaliaat As Object = "پرداخت"
                Dim AmaliaatTarafeHesab As Object = Nothing
                ' Each row runs its own lookup for its HType name. A missing row, a NULL or a
                ' SqlException falls back to the fixed label, so one bad type never stops the
                ' load.
                Using cmd As New SqlCommand
                    cmd.CommandText = "select HName from HType where ID=@ID"
                    cmd.Parameters.AddWithValue("@ID", R("HTID"))
                    cmd.Connection = cnnAccounting
                    Try
                        AmaliaatTarafeHesab = cmd.ExecuteScalar
                        If IsNothing(AmaliaatTarafeHesab) OrElse IsDBNull(AmaliaatTarafeHesab) Then AmaliaatTarafeHesab = "هزینه/درآمد"
                    Catch ex As SqlException
                        AmaliaatTarafeHesab = "هزینه/درآمد"
                    End Try
                End Using

                ' The sign rule here is the reverse of the cash table. Amount 300 keeps the first
                ' label, and -300 switches it; Money uses the same rule.
                If R("Amount") < 0 Then Amaliaat = "دریافت"
                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), R("PName"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, R("PtID"), Nothing, Nothing, R("HTID"), R("ID"), Nothing, Nothing, Nothing, R("Description"))
            Next

            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            ' Money is the only table read without the join to Sanad, so only its own columns are
            ' available.
            If LoadData("select * from Money where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            Dim SkipMID As Object = Nothing
            If frmMInsert.Created Then SkipMID = frmMInsert.txtID.Text
            For Each R As DataRow In ds.Tables("Payment").Rows
                If SkipMID IsNot Nothing AndAlso R("ID") = SkipMID Then Continue For
                Dim Amaliaat As Object = "پرداخت"
                Dim AmaliaatTarafeHesab As Object = "سرمایه"

                If R("Amount") < 0 Then Amaliaat = "دریافت"
                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), String.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("ID"), R("Description"))

            Next

            If ds.Tables.Contains("Payment") Then ds.Tables.Remove("Payment")
            If LoadData("select * from Furniture inner join Sanad on Furniture.SanadID=Sanad.ID where SanadID=" & sanadKey, "Payment", ds, cnnAccounting, True) = False Then
                Exit Function
            End If
            Dim SkipFrID As Object = Nothing
            If frmFrInsert.Created Then SkipFrID = frmFrInsert.txtID.Text
            For Each R As DataRow In ds.Tables("Payment").Rows
                If SkipFrID IsNot Nothing AndAlso R("ID") = SkipFrID Then Continue For
                Dim Amaliaat As Object = "دریافت"
                Dim AmaliaatTarafeHesab As Object = "اموال"
                ' Furniture rows keep the same labels whatever the sign of Amount.
                dgvRowAdd(dgv.RowCount, R("Amount"), Amaliaat, AmaliaatTarafeHesab, R("PID"), R("PName"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, R("FTID"), R("ID"), Nothing, R("Description"))
            Next
        End If
        Dim fs As FontStyle = FontStyle.Regular
        ' A stored FontStyle of 1 makes the grid bold; any other value stays regular. The size
        ' falls back to the form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), fs)
        ' Using disposes the form once ShowDialog returns, so the form's instance cannot be shown
        ' again after this call.
        Using Me
            Return ShowDialog()
        End Using

    End Function
    ''' <summary>
    ''' The values passed to Rows.Insert must follow the grid's column order exactly. The first cell
    ''' is the row number RowIndex + 1, followed by the split amount, the signed amount and then the
    ''' optional IDs in parameter order. Any parameter left out stays Nothing, or State stays 0 and
    ''' RState stays "".
    ''' </summary>
    Friend Sub dgvRowAdd(ByVal RowIndex As Integer, ByVal Amount As Double, ByVal Amaliaat As String, ByVal PType As String, ByVal PID As Long, ByVal PName As String, Optional ByVal CID As Object = Nothing, Optional ByVal CHID As Object = Nothing, Optional ByVal SerialNo As String = Nothing, Optional ByVal RDate As String = Nothing, Optional ByVal BID As Object = Nothing, Optional ByVal BHID As Object = Nothing, Optional ByVal BName As String = Nothing, Optional ByVal AccountNo As String = Nothing, Optional ByVal AccountOwner As String = Nothing, Optional ByVal State As UInt16 = 0, Optional ByVal RCID As Object = Nothing, Optional ByVal ORCID As Object = Nothing, Optional ByVal OriginalChequeID As Object = Nothing, Optional ByVal DcID As Object = Nothing, Optional ByVal PtID As Object = Nothing, Optional ByVal CrID As Object = Nothing, Optional ByVal Comment As String = Nothing, Optional ByVal HTID As Object = Nothing, Optional ByVal HID As Object = Nothing, Optional ByVal FTID As Object = Nothing, Optional ByVal FrID As Object = Nothing, Optional ByVal MID As Object = Nothing, Optional ByVal Description As String = Nothing, Optional ByVal RState As String = "")
        ' The sign decides which column gets the amount. For example, Amount 400 gives BedPart 400
        ' and BesPart 0, while -250 gives BedPart 0 and BesPart 250. The original signed Amount is
        ' still stored in its own column.
        Dim BedPart As Object = IIf(Amount < 0, 0, Amount)
        Dim BesPart As Object = IIf(Amount < 0, Math.Abs(Amount), 0)
        dgv.Rows.Insert(RowIndex, RowIndex + 1, BedPart, BesPart, Amount _
                      , PType, PID, PName, CID, CHID _
                      , SerialNo, RDate, BID, BHID, BName _
                      , AccountNo, AccountOwner, State, RCID, ORCID _
                      , OriginalChequeID, DcID, PtID, CrID, Comment _
                      , HTID, HID, FTID, FrID, MID, Description, RState)
    End Sub
    Private Function FillcboPName(p1 As Object) As Boolean
        ' A failed load returns False, and MeIni then exits before the dialog is shown.
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PaymentP", ds, cnnAccounting, True) Then Return False
        ' Code is the key MeIni finds PCode by; the combo's value is the person's ID.
        ds.Tables("PaymentP").PrimaryKey = {ds.Tables("PaymentP").Columns("Code")}
        ' PName is shown in the combo and ID is used as its value.
        RefreshDataSource(cboPName, ds.Tables("PaymentP"), "PName", "ID", True)
        Return True
    End Function

    Private Sub frmDocInsert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' When frmFirst's Tag is anything but "Update", the TopMost flag is cleared on the last
        ' form in Application.OpenForms. The comparison is case-insensitive under Option Compare
        ' Text.
        If CStr(frmFirst.Tag) <> "Update" Then Application.OpenForms(Application.OpenForms.Count - 1).TopMost = False

    End Sub

End Class
