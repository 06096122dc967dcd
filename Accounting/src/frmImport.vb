Option Compare Text
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Globalization

''' <summary>
''' Reads a plain text file (CSV: fields split by comma, semicolon or tab, UTF-8) into the form that
''' opened it: the persons list adds persons (Persons, through DAPerson), the goods lists add goods
''' (Good, through stpGood), and an invoice gets one line per row, entered through the invoice's own
''' line entry (good code, quantity and, where the invoice lets the price be typed, price). The
''' rows are shown first with what is wrong with each; only rows without a fault are taken.
''' </summary>
Public Class frmImport
    Private Enum Kind
        Persons
        Goods
        Lines
    End Enum

    Private ImportKind As Kind
    Private frmOwner As Form
    ' The file's columns in order, by the owner's column names, and their captions.
    Private Cols As String()
    Private Captions As String()
    ' Invoice lines are entered after this dialog closes, from these rows (code, quantity, price).
    Private LineRows As New List(Of String())

    Friend Sub MeIni(ByVal owner As Form)
        If Not CYear Then Exit Sub
        frmOwner = owner
        If TypeOf owner Is frmPersons Then
            If Not RCheck(CurrentUser_Value, 101) Then Exit Sub
            ImportKind = Kind.Persons
            Cols = {"Code", "PName", "MTel", "STel", "SAddress", "Description"}
            Captions = {"کد", "نام شخص", "موبایل", "تلفن محل کار", "آدرس محل کار", "توضیحات"}
            Text = "ورود اشخاص از فایل"
        ElseIf TypeOf owner Is frmGood OrElse TypeOf owner Is frmGoodInvoice Then
            If Not RCheck(CurrentUser_Value, 201) Then Exit Sub
            ImportKind = Kind.Goods
            Cols = {"Code", "GName", "RUnit", "Fi", "Fi1", "Description"}
            Captions = {"کد کالا", "نام کالا", "واحد", "فی خرید", "فی فروش1", "توضیحات"}
            Text = "ورود کالاها از فایل"
        ElseIf TypeOf owner Is frmInVoiceFF OrElse TypeOf owner Is frmInVoiceFF2 Then
            ImportKind = Kind.Lines
            Cols = {"Code", "Tedad", "Fi"}
            Captions = {"کد کالا", "مقدار", "قیمت"}
            Text = "ورود اقلام فاکتور از فایل"
        Else
            Exit Sub
        End If

        txtColumns.Text = String.Join(" ، ", Captions)
        dgv.Columns.Clear()
        dgv.Columns.Add("RadifNo", "ردیف")
        For i As Integer = 0 To Cols.Length - 1
            dgv.Columns.Add(Cols(i), Captions(i))
        Next
        dgv.Columns.Add("Status", "وضعیت")
        chkHeader.Checked = CBool(GetRegistryValue(Name, chkHeader.Name, False))

        Dim Result As DialogResult
        Using Me
            Result = ShowDialog()
        End Using
        If Result = DialogResult.OK AndAlso ImportKind = Kind.Lines Then AddLines()
    End Sub

    Private Sub btnPath_Click(sender As Object, e As EventArgs) Handles btnPath.Click
        If ofd.ShowDialog = DialogResult.OK Then
            txtPath.Text = ofd.FileName
            ReadFile()
        End If
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        ReadFile()
    End Sub

    Private Sub txtPath_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPath.KeyDown
        If e.KeyCode = Keys.Enter Then ReadFile()
    End Sub

    Private Sub chkHeader_CheckedChanged(sender As Object, e As EventArgs) Handles chkHeader.CheckedChanged
        If dgv.RowCount > 0 Then ReadFile()
    End Sub

    ''' <summary>
    ''' Splits a line at the delimiter; a field in double quotes may hold the delimiter, and "" in it
    ''' stands for one quote.
    ''' </summary>
    Private Function SplitLine(ByVal Line As String, ByVal Delimiter As Char) As List(Of String)
        Dim Fields As New List(Of String)
        Dim sb As New StringBuilder
        Dim Quoted As Boolean = False
        Dim i As Integer = 0
        While i < Line.Length
            Dim c As Char = Line(i)
            If Quoted Then
                If c = """"c Then
                    If i + 1 < Line.Length AndAlso Line(i + 1) = """"c Then
                        sb.Append(""""c)
                        i += 1
                    Else
                        Quoted = False
                    End If
                Else
                    sb.Append(c)
                End If
            ElseIf c = """"c Then
                Quoted = True
            ElseIf c = Delimiter Then
                Fields.Add(sb.ToString.Trim)
                sb.Clear()
            Else
                sb.Append(c)
            End If
            i += 1
        End While
        Fields.Add(sb.ToString.Trim)
        Return Fields
    End Function

    Private Function Number(ByVal s As String, ByRef Value As Double) As Boolean
        Return Double.TryParse(s.Replace(",", ""), NumberStyles.Float, CultureInfo.InvariantCulture, Value)
    End Function

    Private Sub ReadFile()
        dgv.Rows.Clear()
        Dim FileName As String = txtPath.Text.Trim
        If Not File.Exists(FileName) Then
            MsgBox("فایل انتخاب شده وجود ندارد", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtPath.Focus()
            Exit Sub
        End If
        Dim Lines As String()
        Try
            Lines = File.ReadAllLines(FileName, Encoding.UTF8)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            MsgBox("امکان خواندن فایل وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End Try

        ' Codes and names already met in the file, so a repeat inside the file is caught too.
        Dim Seen As New HashSet(Of String)
        MouseWait()
        For n As Integer = 0 To Lines.Length - 1
            If n = 0 AndAlso chkHeader.Checked Then Continue For
            Dim Line As String = Lines(n)
            If String.IsNullOrWhiteSpace(Line) Then Continue For
            Dim Delimiter As Char = ","c
            If Line.Contains(vbTab) Then
                Delimiter = ControlChars.Tab
            ElseIf Line.Contains(";") AndAlso Not Line.Contains(",") Then
                Delimiter = ";"c
            End If
            Dim f As List(Of String) = SplitLine(Line, Delimiter)
            Dim vals(Cols.Length + 1) As Object
            vals(0) = dgv.RowCount + 1
            For i As Integer = 0 To Cols.Length - 1
                vals(i + 1) = If(i < f.Count, f(i), String.Empty)
            Next
            vals(Cols.Length + 1) = RowFault(vals, Seen)
            dgv.Rows.Add(vals)
            If vals(Cols.Length + 1) <> String.Empty Then dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
        Next
        MouseUnWait()
    End Sub

    Private Function Scalar(ByVal SQL As String, ByVal Value As Object) As Object
        Using cmd As New SqlCommand(SQL, cnnAccounting)
            cmd.Parameters.AddWithValue("@Value", Value)
            Return cmd.ExecuteScalar
        End Using
    End Function

    ''' <summary>
    ''' What keeps a row out, or "" when it can be taken. vals holds the row number, then the
    ''' columns in Cols order.
    ''' </summary>
    Private Function RowFault(ByVal vals As Object(), ByVal Seen As HashSet(Of String)) As String
        Dim Code As String = vals(1).ToString
        Dim d As Double
        If ImportKind = Kind.Lines Then
            If Not Number(Code, d) OrElse d < 1 OrElse Val(Scalar("select count(ID) from Good where Code=@Value", CLng(d)).ToString) < 1 Then Return "کالا پیدا نشد"
            If Not Number(vals(2).ToString, d) OrElse d <= 0 Then Return "مقدار نامعتبر است"
            If vals(3).ToString <> String.Empty AndAlso (Not Number(vals(3).ToString, d) OrElse d < 0) Then Return "قیمت نامعتبر است"
            Return String.Empty
        End If

        Dim Table As String = IIf(ImportKind = Kind.Persons, "Persons", "Good")
        Dim NameCol As String = Cols(1)
        Dim PName As String = vals(2).ToString
        If PName = String.Empty Then Return "نام خالی است"
        If Code <> String.Empty Then
            If Not Number(Code, d) OrElse d < 1 OrElse d <> Math.Floor(d) OrElse d > UInteger.MaxValue Then Return "کد نامعتبر است"
            If Seen.Contains("C" & CLng(d)) OrElse Val(Scalar("select count(ID) from " & Table & " where Code=@Value", CLng(d)).ToString) > 0 Then Return "کد تکراری است"
        End If
        If Seen.Contains("N" & PName) OrElse Val(Scalar("select count(ID) from " & Table & " where " & NameCol & "=@Value", PName).ToString) > 0 Then Return "نام تکراری است"
        If ImportKind = Kind.Goods Then
            For i As Integer = 4 To 5
                If vals(i).ToString <> String.Empty AndAlso (Not Number(vals(i).ToString, d) OrElse d < 0) Then Return "قیمت نامعتبر است"
            Next
        End If
        If Code <> String.Empty Then Seen.Add("C" & CLng(Val(Code.Replace(",", ""))))
        Seen.Add("N" & PName)
        Return String.Empty
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim Rows = dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("Status").Value.ToString = String.Empty).ToList
        If Rows.Count = 0 Then
            MsgBox("ردیفی برای ورود وجود ندارد", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If
        SetRegistryValue(Name, chkHeader.Name, chkHeader.Checked, Microsoft.Win32.RegistryValueKind.String)
        Select Case ImportKind
            Case Kind.Persons
                If Not ImportPersons(Rows) Then Exit Sub
            Case Kind.Goods
                If Not ImportGoods(Rows) Then Exit Sub
            Case Kind.Lines
                LineRows.Clear()
                For Each r As DataGridViewRow In Rows
                    LineRows.Add({r.Cells("Code").Value.ToString, r.Cells("Tedad").Value.ToString, r.Cells("Fi").Value.ToString})
                Next
        End Select
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Function Cell(ByVal r As DataGridViewRow, ByVal Col As String) As String
        Return r.Cells(Col).Value.ToString.Trim
    End Function

    Private Function ImportPersons(ByVal Rows As List(Of DataGridViewRow)) As Boolean
        Dim DA As New DAPerson, n As Integer = 0
        For Each r As DataGridViewRow In Rows
            Dim p As New BOPerson
            ' A row without a code takes the next free one.
            Dim Code As Long = Val(Cell(r, "Code").Replace(",", ""))
            If Code < 1 Then Code = MaxCode("Persons", cnnAccounting)
            p.Code = CUInt(Code)
            p.PName = Cell(r, "PName")
            p.MTel = Cell(r, "MTel")
            p.STel = Cell(r, "STel")
            p.SAddress = Cell(r, "SAddress")
            p.Description = Cell(r, "Description")
            p.Active = True
            ' Nothing means the row was not written (DAPerson has shown the message).
            If DA.Insert(p) Is Nothing Then Exit For
            n += 1
        Next
        InsertToLog("ورود " & n & " شخص از فایل", 8)
        MsgBox(n & " شخص ثبت شد", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        If n > 0 AndAlso Not frmOwner.IsDisposed Then DirectCast(frmOwner, frmPersons).btnOK_Click(Nothing, EventArgs.Empty)
        Return n > 0
    End Function

    Private Function ImportGoods(ByVal Rows As List(Of DataGridViewRow)) As Boolean
        ' The goods list shows goods of a department only, so each good takes the first one.
        Dim PtID As Object = Nothing
        Using cmd As New SqlCommand("select min(ID) from Part", cnnAccounting)
            PtID = cmd.ExecuteScalar
        End Using
        If IsNothing(PtID) OrElse IsDBNull(PtID) Then
            MsgBox("ابتدا یک بخش تعریف نمایید", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Return False
        End If
        Dim n As Integer = 0
        For Each r As DataGridViewRow In Rows
            Dim Code As Long = Val(Cell(r, "Code").Replace(",", ""))
            If Code < 1 Then Code = MaxCode("Good", cnnAccounting)
            Dim Fi As Double = 0, Fi1 As Double = 0
            Number(Cell(r, "Fi"), Fi)
            Number(Cell(r, "Fi1"), Fi1)
            ' As frmGoodInsert defines a good: no group or warehouse, one unit, active, and 0/False
            ' in the prices and settings not given.
            If stpGood(Enums.TriAction.Insert, Code, String.Empty, Cell(r, "GName"), DBNull.Value, DBNull.Value, PtID,
                       Fi, Fi1, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, 0.0, False, False, False, False, False,
                       1.0, Cell(r, "RUnit"), String.Empty, 0, 0.0, 0.0, 0.0, False, 0.0, False, 0.0, True, Cell(r, "Description"), 0, 0, True) < 1 Then Exit For
            n += 1
        Next
        InsertToLog("ورود " & n & " کالا از فایل", 17)
        MsgBox(n & " کالا ثبت شد", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        If n > 0 AndAlso Not frmOwner.IsDisposed Then
            If TypeOf frmOwner Is frmGood Then
                DirectCast(frmOwner, frmGood).btnOK_Click(Nothing, EventArgs.Empty)
            Else
                DirectCast(frmOwner, frmGoodInvoice).btnRefresh.PerformClick()
            End If
        End If
        Return n > 0
    End Function

    ''' <summary>
    ''' Enters each row through the invoice's own line entry, as typed: the good by its code, then
    ''' the quantity, the price where the invoice's price box takes typing, and the confirm button,
    ''' whose Enter adds the line (with the invoice's prices, tax, discount and stock checks).
    ''' </summary>
    Private Sub AddLines()
        Dim f As Object = frmOwner
        If frmOwner.IsDisposed Then Exit Sub
        frmOwner.Activate()
        Dim n As Integer = 0
        For Each Row As String() In LineRows
            Dim Code As Double, Tedad As Double, Fi As Double
            Number(Row(0), Code)
            Number(Row(1), Tedad)
            f.ActiveControl = f.cboGName
            f.cboGName.SelectedValue = CLng(Code)
            If f.cboGName.SelectedValue Is Nothing Then Continue For
            ' Leaving the good fills its units and prices.
            f.ActiveControl = f.txtTedad
            f.txtTedad.Text = Tedad.ToString(CultureInfo.InvariantCulture)
            If Row(2) <> String.Empty AndAlso f.cboFi.DropDownStyle <> ComboBoxStyle.DropDownList AndAlso Number(Row(2), Fi) Then f.cboFi.Text = Fi.ToString(CultureInfo.InvariantCulture)
            f.ActiveControl = f.btnOK
            ' A good with several prices first sends the focus to the price list; the next confirm
            ' takes the price shown.
            If f.ActiveControl Is f.cboFi Then
                f.ActiveControl = f.txtTedad
                f.ActiveControl = f.btnOK
            End If
            n += 1
        Next
        InsertToLog("ورود " & n & " قلم فاکتور از فایل", 3)
    End Sub
End Class
