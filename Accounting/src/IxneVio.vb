' Shared Windows Forms helpers for the accounting screens: a module-wide SQL Server connection,
' loaders that fill DataSets or DataTables while showing a wait cursor and a message box on
' failure, small grid, list and text box helpers, settings kept in the registry, number-to-words
' text and stock balance checks for invoice rows. LoadData and MaxCode open their connection when
' needed and leave it open. RCheck, both LoadTable overloads and the quantity checks run commands
' on a connection they expect to be open already. GridSettings and the quantity checks go through
' SetRegistryValue and GetRegistryValue, which share one key path. Option Compare Text makes
' string = and <> in the module case-insensitive, so a RowState of "update" matches "Update".
Option Compare Text
Imports System.Data.SqlClient
Module IxneVio
#Region "Global vars "
    ''' <summary>
    ''' Declared without As, so these module fields are Object-typed, each starting as an empty
    ''' string.
    ''' </summary>
    Friend CurrentUser_Text = "", CurrentUser_Value = "", strV = String.Empty
    Friend CYear As Boolean = True
    ''' <summary>
    ''' strCur is the number format of amounts and quantities; gMsgTitle and strTitle are message box titles.
    ''' </summary>
    Friend Const strCur As String = Numbers.NumberFormat, gMsgTitle As String = msgText.FarsTitle, strTitle As String = msgText.FarsTitle
#End Region


#Region "FocusNextControl Method & R1"

    Friend clcCRViewer As New Collection
#End Region


    Friend IFCounter As Integer = 0,
        OFCounter As Integer = 0,
        IFMCounter As Integer = 0,
        OFMCounter As Integer = 0,
        IFPCounter As Integer = 0,
        OFPCounter As Integer = 0

    Friend IVCollection As New Microsoft.VisualBasic.Collection
    Friend dsAccounting As New DataSet
    ''' <summary>
    ''' Created with no connection string; it must be given one, for example from GetConnString,
    ''' before any helper here runs a command on it.
    ''' </summary>
    Friend cnnAccounting As New SqlConnection

    ''' <summary>
    ''' Late-bound: any TextBoxBase sender, such as a TextBox or MaskedTextBox, gets all its text
    ''' selected, and other senders are ignored, so one handler can serve mixed controls.
    ''' </summary>
    Friend Sub Sel(sender As Object)
        If TypeOf (sender) Is TextBoxBase Then
            sender.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Rebinds a list or combo box to a new source. Members are cleared and DataSource set to
    ''' Nothing first because ListControl ignores a reassignment of the same source object and
    ''' throws when ValueMember names a field the current source lacks; clearing lets the same or a
    ''' differently shaped source bind fresh. With NullSelectedIndex left True the control ends with
    ''' no item selected instead of its first row.
    ''' </summary>
    Friend Sub RefreshDataSource(ByRef lc As System.Windows.Forms.ListControl, DataSource As Object, _
                                 DisplayMember As String, ValueMember As String, _
                                 Optional NullSelectedIndex As Boolean = True)
        lc.ValueMember = String.Empty
        lc.DisplayMember = String.Empty
        lc.DataSource = Nothing
        lc.DataSource = DataSource
        lc.DisplayMember = DisplayMember
        lc.ValueMember = ValueMember
        If NullSelectedIndex Then
            lc.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Moves focus to the next tab-stop control inside senderParent when Enter is pressed,
    ''' descending into nested containers and wrapping from the last control to the first;
    ''' senderParent is late-bound and needs a SelectNextControl method, as every Control has.
    ''' </summary>
    Friend Sub FocusNextControl(senderParent As Object, sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Enter Then senderParent.SelectNextControl(sender, True, True, True, True)
    End Sub
    ''' <summary>
    ''' KeyPress variant: Enter arrives as the carriage-return character, whose code 13 equals
    ''' Keys.Enter, so the same focus move happens.
    ''' </summary>
    Friend Sub FocusNextControl(senderParent As Object, sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Enter Then
            senderParent.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Reads the named entry of the application configuration's connectionStrings section; a name
    ''' that is not configured makes the indexer return Nothing and the ConnectionString access
    ''' throw.
    ''' </summary>
    Friend Function GetConnString(Optional CSName As String = "DaltanorCS") As String
        Return Configuration.ConfigurationManager.ConnectionStrings(CSName).ConnectionString
    End Function
    ''' <summary>
    ''' Writes a running row number into the first cell of each row. With InVisible True only
    ''' visible rows are counted, so rows that are visible, hidden, visible get 1, unchanged, 2;
    ''' otherwise each row gets Index + 1, hidden rows included, so the same rows get 1, 2, 3.
    ''' </summary>
    Friend Sub Radif(dgv As DataGridView, Optional InVisible As Boolean = False)
        If InVisible Then
            Dim k As Long = 0
            For Each dgvr As DataGridViewRow In dgv.Rows
                If dgvr.Visible Then
                    k += 1
                    dgvr.Cells(0).Value = k
                End If
            Next
        Else
            For Each dgvr As DataGridViewRow In dgv.Rows
                dgvr.Cells(0).Value = dgvr.Index + 1
            Next
        End If
    End Sub
    Friend Sub FormSettings(frm As Form, Optional Save As Boolean = False, Optional D As Integer = 0)
        Dim x As Boolean, y As Boolean, w As Boolean, h As Boolean, st As Boolean
    End Sub
    ''' <summary>
    ''' Selects one row and scrolls it into view. A negative Index is clamped to 0; an Index past
    ''' the last row, or an empty grid, raises errors that On Error Resume Next swallows, leaving a
    ''' multi-select grid with its selection cleared. ClearSelection runs only for multi-select
    ''' grids, since single selection replaces itself.
    ''' </summary>
    Friend Sub SelRow(dgv As DataGridView, Index As Integer)
        On Error Resume Next
        If dgv.MultiSelect Then
            dgv.ClearSelection()
        End If
        If Index < 0 Then Index = 0
        dgv.Rows(Index).Selected = True
        If Not dgv.Rows(Index).Displayed Then
            dgv.FirstDisplayedScrollingRowIndex = Index
        End If
    End Sub
    ''' <summary>
    ''' Sets the wait cursor for the UI thread; most loaders below pair it with MouseUnWait on both
    ''' their success and error paths.
    ''' </summary>
    Friend Sub MouseWait()
        Cursor.Current = Cursors.WaitCursor
    End Sub
    Friend Sub MouseUnWait()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Makes typed text safe inside a RowFilter LIKE '%...%' literal: ' is doubled, and [, ], * and %
    ''' are put in brackets so they match themselves. Example: O'Neil [a*b] gives O''Neil [[]a[*]b[]].
    ''' </summary>
    Friend Function EscapeLike(Text As String) As String
        Dim sb As New System.Text.StringBuilder
        ' An empty Text gives an empty result; Nothing is not accepted and fails at the loop.
        For Each c As Char In Text
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' True for a key that types a character, which opens a combo's list. Control keys are not, nor
    ''' are the arrow, paging, Insert, Delete and function keys, whose key codes Chr would turn into
    ''' printable characters (Left is 37, "%").
    ''' </summary>
    Friend Function IsTypingKey(KeyCode As Keys) As Boolean
        ' Pass KeyEventArgs.KeyCode rather than KeyData, because modifier bits push the value past
        ' the range Chr accepts. Keys.PageUp to Keys.Help spans 33 to 47 and Keys.F1 to Keys.F24
        ' spans 112 to 135. Examples: Keys.A (65) gives True, Keys.Back (8) is a control character
        ' and Keys.Delete (46) falls in the paging range, so both give False.
        Return Not Char.IsControl(Chr(KeyCode)) AndAlso Not (KeyCode >= Keys.PageUp AndAlso KeyCode <= Keys.Help) AndAlso Not (KeyCode >= Keys.F1 AndAlso KeyCode <= Keys.F24)
    End Function
    ''' <summary>
    ''' Centres sender horizontally inside sender.Parent; senderParent only gates the move through
    ''' its Created flag, so before that window exists the current Left is returned unchanged. The
    ''' halved difference is a Double rounded to even on assignment: parent width 300 and control
    ''' width 101 give 99.5 and a Left of 100.
    ''' </summary>
    Friend Function Center(sender As Object, senderParent As Object) As Integer
        If senderParent.Created Then
            sender.Left = ((sender.Parent.Width - sender.Width) / 2)
        End If
        Return sender.Left
    End Function
    ''' <summary>
    ''' Vertical counterpart of Center, setting Top from the Height of sender.Parent.
    ''' </summary>
    Friend Function Middle(sender As Object, senderParent As Object) As Integer
        If senderParent.Created Then
            sender.Top = ((sender.Parent.Height - sender.Height) / 2)
        End If
        Return sender.Top
    End Function

    ''' <summary>
    ''' Saves or restores column widths under the registry key GridSettings\FormName.GridName, one
    ''' string value per column Name. Restore must run after the columns exist and the grid sits on
    ''' a form, since FindForm returns Nothing for a detached grid and the key cannot be built. A
    ''' column with no stored value keeps its current width, which is passed as the default, so a
    ''' renamed column starts over.
    ''' </summary>
    Friend Sub GridSettings(dgv As DataGridView, Optional Save As Boolean = False)
        If Save Then
            For Each dgvc As DataGridViewColumn In dgv.Columns
                SetRegistryValue("GridSettings\" & dgv.FindForm.Name & "." & dgv.Name, dgvc.Name, dgvc.Width, Microsoft.Win32.RegistryValueKind.String)
            Next
        Else
            For Each dgvc As DataGridViewColumn In dgv.Columns
                dgvc.Width = GetRegistryValue("GridSettings\" & dgv.FindForm.Name & "." & dgv.Name, dgvc.Name, dgvc.Width)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the next free Code as MAX(Code) + 1, optionally within one DID. DID is an Integer
    ''' whose Nothing is 0, so DID 0 cannot act as a filter and means all rows. Codes 5 and 9 give
    ''' 10; an empty table's NULL maximum and any SqlException both give 1. A closed cnn is opened
    ''' here and left open.
    ''' </summary>
    Friend Function MaxCode(TableName As String, cnn As SqlClient.SqlConnection, Optional ByVal DID As Integer = Nothing) As Long
        Dim CodeValue = Nothing
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandText = "select max(Code) from " & TableName
            If DID <> Nothing Then
                cmd.CommandText += " where DID=" & DID
            End If
            cmd.Connection = cnn
            If cnn.State = ConnectionState.Closed Then cnn.Open()
            Try
                CodeValue = cmd.ExecuteScalar()
                If IsNothing(CodeValue) OrElse IsDBNull(CodeValue) Then CodeValue = 0
            Catch ex As SqlException
                CodeValue = 0
            End Try
        End Using
        Return CodeValue + 1
    End Function
    ''' <summary>
    ''' KeyPress filter that lets through only the characters in strFilter, compared
    ''' case-insensitively. Codes up to 26, such as Backspace 8, Enter 13 and Ctrl+letter keys, pass
    ''' untouched, while Escape (27) and every printable key are checked. With strFilter
    ''' "0123456789", typing 7 passes, and typing a sets KeyChar from an empty string, which
    ''' converts to character 0.
    ''' </summary>
    Friend Sub TextBoxFiltering(strFilter As String, ByRef e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) > 26 Then
            If InStr(strFilter, e.KeyChar, vbTextCompare) = 0 Then
                e.KeyChar = String.Empty
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pops the first Delimiter-separated field off InText, which is ByRef and shortened on each
    ''' call. "a;b;c" returns "a" and leaves "b;c"; later calls return "b" and "c" and leave InText
    ''' empty, after which every call returns an empty string. Loop on InText rather than on the
    ''' result, so an empty field such as the middle of "a;;b" does not end the loop early.
    ''' </summary>
    Friend Function readMultiVariable(ByRef InText As String, Optional Delimiter As String = ";") As String
        If InText = vbNullString Then
            readMultiVariable = String.Empty
        Else
            Dim MyI As Integer, MyStr As String
            MyI = InStr(InText, Delimiter)
            If MyI > 0 Then
                MyStr = Left(InText, MyI - 1)
                InText = Right(InText, Len(InText) - MyI)
            Else
                MyStr = InText
                InText = ""
            End If
            readMultiVariable = MyStr
        End If
    End Function
    ''' <summary>
    ''' Trims the caller's FileName in place, since it is ByRef. Dir with no attribute argument does
    ''' not match folders, so a folder path gives False, while a wildcard pattern counts as existing
    ''' when any file matches it. Malformed paths raise errors that are swallowed and turn into
    ''' False.
    ''' </summary>
    Friend Function ExistFile(ByRef FileName As String) As Boolean
        On Error Resume Next
        FileName = Trim(FileName)
        If FileName = "" Then ExistFile = False : Exit Function
        If Dir(FileName) = "" Then
            ExistFile = False
        Else
            ExistFile = True
        End If
        If Err.Number > 0 Then
            ExistFile = False
        End If
    End Function

    ''' <summary>
    ''' Reformats the text of an amount box as the user types and returns the new text; sender is
    ''' late-bound and needs Text and SelectionStart. Fix removes every decimal point for
    ''' whole-number fields and Positive removes every minus sign; each of those edits returns at
    ''' once with the caret at the end.
    ''' </summary>
    Friend Function FormatCur(sender As Object, Optional Fix As Boolean = False, Optional Positive As Boolean = False) As String
        If Fix Then
            If sender.Text.Contains(".") Then
                sender.Text = sender.Text.Replace(".", "")
                sender.SelectionStart = sender.Text.Length
                Return sender.Text
            End If
        End If
        If Positive Then
            If sender.Text.Contains("-") Then
                sender.Text = sender.Text.Replace("-", "")
                sender.SelectionStart = sender.Text.Length
                Return sender.Text
            End If
        End If
        ' A doubled leading minus loses one sign, so "--5" becomes "-5".
        If sender.Text.StartsWith("--") Then
            sender.Text = sender.Text.Remove(0, 1)
            sender.SelectionStart = sender.Text.Length
        End If
        ' A lone "-", or a negative that still reads as zero such as "-0", is returned untouched
        ' so the user can keep typing digits; otherwise a second decimal point typed at the end is
        ' dropped, "1.2." becoming "1.2".
        If sender.Text.StartsWith("-") AndAlso Val(sender.Text.Trim().Replace(",", "")) = 0 Then
            Return sender.Text
        ElseIf sender.Text.EndsWith(".") AndAlso sender.Text.Substring(0, sender.Text.Length - 1).Contains(".") Then
            sender.Text = sender.Text.Substring(0, sender.Text.Length - 1)
            sender.SelectionStart = sender.Text.Length
        End If
        ' A trailing point, and a decimal ending in 0 such as "1.50" that formatting would shorten
        ' to "1.5", are returned as typed so the next digit can follow.
        If sender.Text.EndsWith(".") Then
            Return sender.Text
        Else
            Dim x As Boolean = True
            ' After reformatting, the caret goes to the end unless it was at the start beforehand;
            ' a zero result always puts it at the end.
            If sender.SelectionStart = 0 Then
                x = False
            End If
            If sender.Text.Contains(".") AndAlso sender.Text.EndsWith("0") Then
                Return sender.Text
            Else
                ' Commas are removed before Val, which stops at the first character it cannot read
                ' ("1,234" would give 1); "###,0.####" then regroups thousands and rounds to four
                ' decimals, so "1234567" becomes "1,234,567" and "1.23456" becomes "1.2346".
                sender.Text = Format(Val(sender.Text.Trim().Replace(",", "")), "###,0.####")
                If Val(sender.Text.Trim().Replace(",", "")) = 0 Then
                    x = True
                End If

                If x Then
                    sender.SelectionStart = sender.Text.Length
                End If
                Return sender.Text

            End If


        End If

    End Function
    Friend Function stpLoadData(stpName As String, TableName As String, ByRef ds As DataSet, ParamArray Param() As String) As Boolean
        MouseWait()
        If ds.Tables.Contains(TableName) Then
            ds.Tables(TableName).Clear()
        End If
        Dim da As SqlDataAdapter
        Try
            Dim cmd As New SqlCommand(stpName, cnnAccounting)
            cmd.CommandType = CommandType.StoredProcedure
            Dim spm() As String
            For p As Integer = 0 To Param.Length - 1
                spm = Param(p).Split("|")
                cmd.Parameters.AddWithValue(spm(0), spm(1))

            Next
            da = New SqlDataAdapter(cmd)
            da.Fill(ds, TableName)
            da.Dispose()
            MouseUnWait()
            stpLoadData = True
        Catch ex As Exception
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & TableName & vbNewLine & ex.Message, MsgBoxStyle.Critical, Err.Number)
            If da IsNot Nothing Then da.Dispose()
            MouseUnWait()
            stpLoadData = False
        End Try
    End Function

    ''' <summary>
    ''' OleDb counterpart of LoadData for a caller-supplied connection; with Clr False the existing
    ''' rows stay and new ones are added. Only OleDbException is caught: the single error code
    ''' tested gets a short dedicated message, any other shows the general message with the
    ''' provider's text, and both return False, while other exception types reach the caller.
    ''' </summary>
    Friend Function OleDbLoadData(SQL As String, TableName As String, ByRef ds As DataSet, _
                                  cnn As System.Data.OleDb.OleDbConnection, Optional ByVal Clr As Boolean = True) As Boolean
        Dim da As System.Data.OleDb.OleDbDataAdapter = Nothing
        MouseWait()
        If Clr AndAlso ds.Tables.Contains(TableName) Then
            ds.Tables(TableName).Clear()
        End If
        Try
            da = New System.Data.OleDb.OleDbDataAdapter(SQL, cnn)
            da.Fill(ds, TableName)
            da.Dispose()
            MouseUnWait()
            OleDbLoadData = True
        Catch ex As System.Data.OleDb.OleDbException
            If ex.ErrorCode = -2147467259 Then
                MsgBox("صفحه ای به این نام وجود ندارد", MsgBoxStyle.Critical, "خطا")
            Else
                MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.ErrorCode)
            End If
            da.Dispose()
            MouseUnWait()
            OleDbLoadData = False
        End Try
    End Function
    ''' <summary>
    ''' Fills the ds table TableName from SQL on cnn, or on cnnAccounting when none is given. The
    ''' connection is opened here if it is not open and stays open afterwards, since Fill leaves an
    ''' already-open connection as it found it. Clr True empties the table first; with False the
    ''' fill adds to its rows, or updates them where the table has a primary key. Finally restores
    ''' the cursor after success, after a reported SqlException, and before any other exception
    ''' propagates.
    ''' </summary>
    Friend Function LoadData(SQL As String, TableName As String, ByRef ds As DataSet, _
                              Optional cnn As SqlClient.SqlConnection = Nothing, Optional ByVal Clr As Boolean = True) As Boolean
        If cnn Is Nothing Then cnn = cnnAccounting
        MouseWait()
        If Clr Then
            If ds.Tables.Contains(TableName) Then
                ds.Tables(TableName).Clear()
            End If
        End If
        If cnn.State <> ConnectionState.Open Then cnn.Open()
        Using da As New SqlDataAdapter(SQL, cnn)
            Try
                da.Fill(ds, TableName)
                Return True
            Catch ex As SqlException
                MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "حسابداری فارس")
                Return False
            Finally
                MouseUnWait()
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Loads SQL results into an existing DataTable through a reader; cnn must already be open,
    ''' because ExecuteReader does not open it. With Clr False the current rows stay and
    ''' DataTable.Load merges the new ones in. A SqlException is reported with its error number as
    ''' the title, the cursor is reset and False is returned.
    ''' </summary>
    Friend Function LoadTable(SQL As String, dt As DataTable, _
                            cnn As SqlClient.SqlConnection, Optional ByVal Clr As Boolean = True) As Boolean
        Try
            If Clr Then
                dt.Clear()
            End If
            Using cmd As New SqlCommand(SQL, cnn)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                dt.Load(dr)
                Return True
            End Using

        Catch ex As SqlException
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
            MouseUnWait()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns a new DataTable with the query's rows, or Nothing both when the query returns no
    ''' rows and after a reported SqlException, so callers must test for Nothing rather than for an
    ''' empty table; cnn must already be open.
    ''' </summary>
    Friend Function LoadTable(SQL As String, cnn As SqlClient.SqlConnection) As DataTable
        Try
            MouseWait()
            Dim dr As SqlDataReader
            Using cmd As New SqlCommand(SQL, cnn)
                dr = cmd.ExecuteReader
            End Using
            If dr.HasRows Then
                Dim dt As New DataTable
                dt.Load(dr)
                Return dt
            Else
                ' In the empty case the reader is closed here so the connection is free for
                ' further commands.
                dr.Close()
                Return Nothing
            End If
        Catch ex As SqlException
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return Nothing
        Finally
            MouseUnWait()
        End Try
    End Function
    ''' <summary>
    ''' Same flow as LoadData but on the given connection without opening it, so Fill opens and
    ''' closes it when it is closed; any exception type, not only SqlException, is reported with the
    ''' table name and gives False.
    ''' </summary>
    Friend Function LoadDataTimer(SQL As String, TableName As String, ByRef ds As DataSet, _
                          cnn As SqlClient.SqlConnection, Optional ByVal Clr As Boolean = True) As Boolean
        Dim da As SqlDataAdapter = Nothing
        MouseWait()
        If Clr Then
            If ds.Tables.Contains(TableName) Then
                ds.Tables(TableName).Clear()
            End If
        End If
        Try
            da = New SqlDataAdapter(SQL, cnn)
            da.Fill(ds, TableName)
            da.Dispose()
            MouseUnWait()
            Return True
        Catch ex As Exception
            MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات قابل مشاهده نیست" & vbNewLine & TableName & vbNewLine & ex.Message, MsgBoxStyle.Critical, Err.Number)
            da.Dispose()
            MouseUnWait()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Spells an integer from 0 to 999 as words, recursively: 0 gives an empty string, and 1 to 9
    ''' and 10 to 19 come straight from the word lists by index.
    ''' </summary>
    Private Function NT(ByVal N As Integer) As String
        If (N = 0) Then
            Return String.Empty
        ElseIf (N < 10) Then
            Return Choose(N, "يك", "دو", "سه", "چهار", "پنج", "شش", "هفت", "هشت", "نه")
        ElseIf (N < 20) Then
            Return Choose(N - 9, "ده", "يازده", "دوازده", "سيزده", "چهارده", "پانزده", "شانزده", "هفده", "هجده", "نوزده")
        ElseIf (N < 100) Then
            ' Above 19, a number with a nonzero remainder is split into its round part and the
            ' rest, joined by " و ", so 47 becomes NT(40) & " و " & NT(7); a round number is
            ' recognised by integer and real division agreeing and picks its word directly, 40
            ' taking the third tens entry.
            If (N Mod 10 > 0) Then
                NT = NT((N \ 10) * 10) + " و " + NT(N Mod 10)
            End If
            If ((N \ 10) - 1 = (N / 10) - 1) Then
                Return Choose((N / 10) - 1, "بيست", "سي", "چهل", "پنجاه", "شصت", "هفتاد", "هشتاد", "نود")
            End If
        ElseIf (N < 1000) Then
            ' Hundreds follow the same pattern: 305 is NT(300) & " و " & NT(5), and 300 takes the
            ' third hundreds word. Values of 1000 or more match no branch and return Nothing, so
            ' callers keep N below 1000.
            If (N Mod 100 > 0) Then
                NT = NT((N \ 100) * 100) + " و " + NT(N Mod 100)
            End If
            If ((N \ 100) = (N / 100)) Then
                Return Choose((N / 100), "يكصد", "دويست", "سيصد", "چهارصد", "پانصد", "ششصد", "هفتصد", "هشتصد", "نهصد")
            End If
        End If
    End Function

    ''' <summary>
    ''' Spells a number as words by splitting its absolute value into three-digit groups from
    ''' billions down to units, spelling each group with NT and adding the thousand, million or
    ''' billion word after each nonzero group. The sign is dropped, a blank result becomes the zero
    ''' word, and a runtime error yields an empty string.
    ''' </summary>
    Friend Function Cnt(ByVal No As Double) As String
        Dim ID As Double, N As Integer
        Dim Text As String = ""
        On Error Resume Next
        Dim J As Integer = 3
        ID = Math.Abs(No)
        While J >= 0
            ' Worked example 1,234: the billion and million groups are 0 and add nothing; the
            ' thousand group is 1, giving the word for one plus the thousand word, ID drops to 234
            ' and " و" is appended; the units group adds NT(234), ID reaches 0 and the loop ends.
            N = Int(ID / (10 ^ (J * 3)))
            ID -= N * (10 ^ (J * 3))

            Dim Txt As String = NT(N)
            If Txt <> "" Then
                Text += Txt
                Select Case J
                    Case 1
                        Text += "  هزار"
                    Case 2
                        Text += "  ميليون"
                    Case 3
                        Text += "  ميليارد"
                End Select
            End If
            J -= 1
            ' The loop stops as soon as nothing remains, so 5,000,000 ends right after the million
            ' group with no trailing joiner; the joiner is added only after a nonzero group while
            ' more remains.
            If (ID <= 0) Then Exit While
            If (N > 0) Then Text += " و"
        End While
        If Trim(Text) = "" Then
            Text = "صفر"
        End If
        If Err.Number Then Text = "" : Err.Clear()
        Cnt = Text
    End Function
    ''' <summary>
    ''' Reads a whole file into a byte array; a missing or unreadable file makes the FileStream
    ''' constructor throw to the caller.
    ''' </summary>
    Friend Function GetPhoto(filePath As String) As Byte()
        Dim fs As New System.IO.FileStream(filePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim br As New System.IO.BinaryReader(fs)
        Dim photo As Byte()
        photo = br.ReadBytes(fs.Length)
        br.Close()
        fs.Close()
        Return photo
    End Function
    ''' <summary>
    ''' Permission check. UID 1 passes at once without a query. Otherwise TH is given the UID and
    ''' RID digits concatenated, for UID 12 and RID 3 the text "123", together with strH, and its
    ''' result is looked up as the RID of a URestriction row for this UID; a matching row means
    ''' allowed. No row means refused, with a message unless msg is False. cnnAccounting must
    ''' already be open.
    ''' </summary>
    Friend Function RCheck(ByVal UID As Long, ByVal RID As Long, Optional ByVal msg As Boolean = True) As Boolean
        If UID = 1 Then
            RCheck = True
            Exit Function
        End If
        Dim S As String = TH(UID & RID, strH)
        Dim N = Nothing
        Using cmd As New SqlClient.SqlCommand()
            cmd.CommandText = "select count(UID) from URestriction where UID=@UID and RID=@RID"
            cmd.Parameters.AddWithValue("@UID", UID)
            cmd.Parameters.AddWithValue("@RID", If(S, String.Empty))
            cmd.Connection = cnnAccounting
            N = cmd.ExecuteScalar()
        End Using
        If IsNothing(N) OrElse IsDBNull(N) Then N = 0
        If N = 0 Then
            If msg Then MsgBox("شما مجوز لازم براي دسترسي به اين قسمت را نداريد", MsgBoxStyle.Critical, "حسابداری فارس")
            RCheck = False
        Else
            RCheck = True
        End If
    End Function
    ''' <summary>
    ''' Recreates an empty table named TableName in ds from column specs "Name|Type", where Type is
    ''' a System type name, so "Amount|Decimal" adds a System.Decimal column. Any existing table of
    ''' that name is removed with its rows first, so the schema always matches the latest call; type
    ''' names outside the System namespace do not resolve in this short form.
    ''' </summary>
    Friend Sub PrintTable(ByRef ds As DataSet, ByVal TableName As String, ParamArray CN() As String)
        If ds.Tables.Contains(TableName) Then
            ds.Tables.Remove(TableName)
        End If
        ds.Tables.Add(TableName)
        Dim Temp() As String
        For j As Long = 0 To CN.Length - 1
            Temp = CN(j).Split("|")
            ds.Tables(TableName).Columns.Add(Temp(0), Type.GetType("System." & Temp(1)))
        Next
    End Sub

    ''' <summary>
    ''' Stock balance check for an invoice row. It returns 0 when the row may go ahead, and the
    ''' negative balance R when the balance would drop below zero and the user answers No. It is
    ''' skipped when pnlBottom.Tag is 0, SID is below 1 or the chkGood setting is False. Balances
    ''' are SUM(Tedad) over IVHistory rows of this GID and SID whose invoice has Main=1. Each Prop
    ''' filter is added only when its Key is nonzero, an omitted Key being 0. A NULL sum becomes ""
    ''' through ToString, and Val turns that into 0.
    ''' </summary>
    Friend Function QuantityCheckFF(frm As frmInVoiceFF, frmState As String, RowState As String, IDate As String, Tedad As Double, GName As String, GID As Long, SID As Long, _
                               Optional ByVal OldSID As Long = Nothing, _
                               Optional ByVal OldIDate As String = "", Optional ByVal IVHID As Long = Nothing, _
                               Optional ByVal Prop1 As String = "", Optional ByVal Key1 As Integer = Nothing, _
                               Optional ByVal Prop2 As String = "", Optional ByVal Key2 As Integer = Nothing, _
                               Optional ByVal Prop3 As String = "", Optional ByVal Key3 As Integer = Nothing, _
                               Optional ByVal Prop4 As String = "", Optional ByVal Key4 As Integer = Nothing, _
                               Optional ByVal Prop5 As String = "", Optional ByVal Key5 As Integer = Nothing, _
                               Optional ByVal Prop6 As String = "", Optional ByVal Key6 As Integer = Nothing, _
                               Optional ByVal OldProp1 As String = "", _
                               Optional ByVal OldProp2 As String = "", _
                               Optional ByVal OldProp3 As String = "", _
                               Optional ByVal OldProp4 As String = "", _
                               Optional ByVal OldProp5 As String = "", _
                               Optional ByVal OldProp6 As String = "") As Double
        If frm.pnlBottom.Tag = 0 OrElse SID < 1 OrElse GetRegistryValue("Settings", "chkGood", True) = False Then
            Return Nothing
        End If

        Dim R As Double
        Dim cmd As SqlClient.SqlCommand
        Dim msg As String = "این عمل موجب منفی شدن موجودی کالای زیر می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"
        Dim msgH As String = "این عمل موجب منفی شدن موجودی کالای زیر در تاریخ " & IDate & " می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"
        Dim msgH2 As String = "این عمل موجب منفی شدن موجودی کالای زیر در تاریخ " & OldIDate & " می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"


        ' First case, when pnlTop.Tag is -2 or -22 or the quantity is negative. With RowState
        ' Update, the row's own stored line (ID = IVHID) is left out so its old quantity is not
        ' counted against itself. The whole-history balance minus |Tedad| is checked first. If
        ' that stays non-negative, the balance limited to documents dated on or before IDate is
        ' checked: a total of 10 with only 4 by IDate and Tedad -5 gives R = -1 and the dated
        ' warning.
        If (frm.pnlTop.Tag = -2 OrElse frm.pnlTop.Tag = -22) OrElse Tedad < 0 Then

            If RowState <> "Update" Then
                cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
            Else
                cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
            End If

            If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", Prop1.Trim)
            If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", Prop2.Trim)
            If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", Prop3.Trim)
            If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", Prop4.Trim)
            If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", Prop5.Trim)
            If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", Prop6.Trim)

            cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1)"

            R = Val(cmd.ExecuteScalar.ToString) - Math.Abs(Tedad)

            If R < 0 Then
                If MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                    QuantityCheckFF = Nothing
                Else
                    QuantityCheckFF = R
                End If
            Else
                If RowState <> "Update" Then
                    cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
                Else
                    cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
                End If

                If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", Prop1.Trim)
                If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", Prop2.Trim)
                If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", Prop3.Trim)
                If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", Prop4.Trim)
                If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", Prop5.Trim)
                If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", Prop6.Trim)

                cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1 and SanadID in(select ID from Sanad where IDate<=@IDate))"
                cmd.Parameters.AddWithValue("@IDate", If(IDate, String.Empty))

                R = Val(cmd.ExecuteScalar.ToString) - Math.Abs(Tedad)

                If R < 0 Then
                    If MsgBox(msgH, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                        QuantityCheckFF = Nothing
                    Else
                        QuantityCheckFF = R
                    End If
                End If
            End If
        ElseIf (frm.pnlTop.Tag = -1 OrElse frm.pnlTop.Tag = -11) AndAlso frmState = "Update" AndAlso RowState = "Update" Then

            ' Second case, editing a saved row on a saved form when pnlTop.Tag is -1 or -11: the
            ' balance of the old SID and old property values, without this row and up to OldIDate,
            ' is checked. If date, SID and every keyed property are unchanged, the new Tedad is
            ' added to it, so others 3 and Tedad -5 give R = -2; otherwise the row has left that
            ' bucket, which must stay non-negative on its own.
            cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & OldSID.ToString, cnnAccounting)
            If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", OldProp1.Trim)
            If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", OldProp2.Trim)
            If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", OldProp3.Trim)
            If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", OldProp4.Trim)
            If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", OldProp5.Trim)
            If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", OldProp6.Trim)
            cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1 and SanadID in(select ID from Sanad where IDate<=@IDate))"
            cmd.Parameters.AddWithValue("@IDate", If(OldIDate, String.Empty))

            If OldIDate = IDate AndAlso OldSID = SID AndAlso (Key1 = Nothing OrElse OldProp1 = Prop1) AndAlso (Key2 = Nothing OrElse OldProp2 = Prop2) AndAlso (Key3 = Nothing OrElse OldProp3 = Prop3) AndAlso (Key4 = Nothing OrElse OldProp4 = Prop4) _
                AndAlso (Key5 = Nothing OrElse OldProp5 = Prop5) AndAlso (Key6 = Nothing OrElse OldProp6 = Prop6) Then
                R = Val(cmd.ExecuteScalar.ToString) + Tedad
            Else : R = Val(cmd.ExecuteScalar.ToString)
            End If

            If R < 0 Then
                If MsgBox(msgH2, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                    QuantityCheckFF = Nothing
                Else
                    QuantityCheckFF = R
                End If
            Else

                ' If that passes, the same old bucket is checked again up to the latest date among
                ' documents with DID -2 or -22 that hold this GID, and the warning text is rebuilt
                ' with that date; cmd2 runs once for the parameter and once for the message.
                cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & OldSID.ToString, cnnAccounting)
                If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", OldProp1.Trim)
                If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", OldProp2.Trim)
                If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", OldProp3.Trim)
                If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", OldProp4.Trim)
                If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", OldProp5.Trim)
                If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", OldProp6.Trim)
                Dim cmd2 As New SqlClient.SqlCommand("select max(IDate) from Sanad where (DID=-2 or DID=-22) and ID in(select SanadID from InVoice where Main=1 and ID in(select IVID from IVHistory where GID=" & GID.ToString & "))", cnnAccounting)
                cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1 and SanadID in(select ID from Sanad where IDate<=@IDate))"
                cmd.Parameters.AddWithValue("@IDate", cmd2.ExecuteScalar.ToString)
                msgH2 = "این عمل موجب منفی شدن موجودی کالای زیر در تاریخ " & cmd2.ExecuteScalar.ToString & " می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"

                If OldIDate = IDate AndAlso OldSID = SID AndAlso (Key1 = Nothing OrElse OldProp1 = Prop1) AndAlso (Key2 = Nothing OrElse OldProp2 = Prop2) AndAlso (Key3 = Nothing OrElse OldProp3 = Prop3) AndAlso (Key4 = Nothing OrElse OldProp4 = Prop4) _
                    AndAlso (Key5 = Nothing OrElse OldProp5 = Prop5) AndAlso (Key6 = Nothing OrElse OldProp6 = Prop6) Then
                    R = Val(cmd.ExecuteScalar.ToString) + Tedad
                Else : R = Val(cmd.ExecuteScalar.ToString)
                End If

                If R < 0 Then
                    If MsgBox(msgH2, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                        QuantityCheckFF = Nothing
                    Else
                        QuantityCheckFF = R
                    End If
                Else

                    ' Last, the old bucket is checked over the whole history with no date limit,
                    ' using the undated warning.
                    cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & OldSID.ToString, cnnAccounting)
                    If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", OldProp1.Trim)
                    If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", OldProp2.Trim)
                    If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", OldProp3.Trim)
                    If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", OldProp4.Trim)
                    If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", OldProp5.Trim)
                    If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", OldProp6.Trim)
                    cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1)"

                    If OldIDate = IDate AndAlso OldSID = SID AndAlso (Key1 = Nothing OrElse OldProp1 = Prop1) AndAlso (Key2 = Nothing OrElse OldProp2 = Prop2) AndAlso (Key3 = Nothing OrElse OldProp3 = Prop3) AndAlso (Key4 = Nothing OrElse OldProp4 = Prop4) _
                        AndAlso (Key5 = Nothing OrElse OldProp5 = Prop5) AndAlso (Key6 = Nothing OrElse OldProp6 = Prop6) Then
                        R = Val(cmd.ExecuteScalar.ToString) + Tedad
                    Else : R = Val(cmd.ExecuteScalar.ToString)
                    End If

                    If R < 0 Then
                        If MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                            QuantityCheckFF = Nothing
                        Else
                            QuantityCheckFF = R
                        End If
                    End If
                End If
            End If
        End If


    End Function
    ''' <summary>
    ''' Same checks as QuantityCheckFF for frmInVoiceFF2, reading the same pnlTop and pnlBottom
    ''' tags; the bodies are identical apart from the form type and result name, so a change to one
    ''' has to be repeated in the other.
    ''' </summary>
    Friend Function QuantityCheckFF2(frm As frmInVoiceFF2, frmState As String, RowState As String, IDate As String, Tedad As Double, GName As String, GID As Long, SID As Long, _
                           Optional ByVal OldSID As Long = Nothing, _
                           Optional ByVal OldIDate As String = "", Optional ByVal IVHID As Long = Nothing, _
                           Optional ByVal Prop1 As String = "", Optional ByVal Key1 As Integer = Nothing, _
                           Optional ByVal Prop2 As String = "", Optional ByVal Key2 As Integer = Nothing, _
                           Optional ByVal Prop3 As String = "", Optional ByVal Key3 As Integer = Nothing, _
                           Optional ByVal Prop4 As String = "", Optional ByVal Key4 As Integer = Nothing, _
                           Optional ByVal Prop5 As String = "", Optional ByVal Key5 As Integer = Nothing, _
                           Optional ByVal Prop6 As String = "", Optional ByVal Key6 As Integer = Nothing, _
                           Optional ByVal OldProp1 As String = "", _
                           Optional ByVal OldProp2 As String = "", _
                           Optional ByVal OldProp3 As String = "", _
                           Optional ByVal OldProp4 As String = "", _
                           Optional ByVal OldProp5 As String = "", _
                           Optional ByVal OldProp6 As String = "") As Double
        If frm.pnlBottom.Tag = 0 OrElse SID < 1 OrElse GetRegistryValue("Settings", "chkGood", True) = False Then
            Return Nothing
        End If

        Dim R As Double
        Dim cmd As SqlClient.SqlCommand
        Dim msg As String = "این عمل موجب منفی شدن موجودی کالای زیر می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"
        Dim msgH As String = "این عمل موجب منفی شدن موجودی کالای زیر در تاریخ " & IDate & " می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"
        Dim msgH2 As String = "این عمل موجب منفی شدن موجودی کالای زیر در تاریخ " & OldIDate & " می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"


        If (frm.pnlTop.Tag = -2 OrElse frm.pnlTop.Tag = -22) OrElse Tedad < 0 Then

            If RowState <> "Update" Then
                cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
            Else
                cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
            End If

            If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", Prop1.Trim)
            If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", Prop2.Trim)
            If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", Prop3.Trim)
            If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", Prop4.Trim)
            If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", Prop5.Trim)
            If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", Prop6.Trim)

            cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1)"

            R = Val(cmd.ExecuteScalar.ToString) - Math.Abs(Tedad)

            If R < 0 Then
                If MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                    QuantityCheckFF2 = Nothing
                Else
                    QuantityCheckFF2 = R
                End If
            Else
                If RowState <> "Update" Then
                    cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
                Else
                    cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & SID.ToString, cnnAccounting)
                End If

                If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", Prop1.Trim)
                If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", Prop2.Trim)
                If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", Prop3.Trim)
                If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", Prop4.Trim)
                If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", Prop5.Trim)
                If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", Prop6.Trim)

                cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1 and SanadID in(select ID from Sanad where IDate<=@IDate))"
                cmd.Parameters.AddWithValue("@IDate", If(IDate, String.Empty))

                R = Val(cmd.ExecuteScalar.ToString) - Math.Abs(Tedad)

                If R < 0 Then
                    If MsgBox(msgH, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                        QuantityCheckFF2 = Nothing
                    Else
                        QuantityCheckFF2 = R
                    End If
                End If
            End If
        ElseIf (frm.pnlTop.Tag = -1 OrElse frm.pnlTop.Tag = -11) AndAlso frmState = "Update" AndAlso RowState = "Update" Then

            cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & OldSID.ToString, cnnAccounting)
            If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", OldProp1.Trim)
            If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", OldProp2.Trim)
            If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", OldProp3.Trim)
            If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", OldProp4.Trim)
            If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", OldProp5.Trim)
            If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", OldProp6.Trim)
            cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1 and SanadID in(select ID from Sanad where IDate<=@IDate))"
            cmd.Parameters.AddWithValue("@IDate", If(OldIDate, String.Empty))

            If OldIDate = IDate AndAlso OldSID = SID AndAlso (Key1 = Nothing OrElse OldProp1 = Prop1) AndAlso (Key2 = Nothing OrElse OldProp2 = Prop2) AndAlso (Key3 = Nothing OrElse OldProp3 = Prop3) AndAlso (Key4 = Nothing OrElse OldProp4 = Prop4) _
                AndAlso (Key5 = Nothing OrElse OldProp5 = Prop5) AndAlso (Key6 = Nothing OrElse OldProp6 = Prop6) Then
                R = Val(cmd.ExecuteScalar.ToString) + Tedad
            Else : R = Val(cmd.ExecuteScalar.ToString)
            End If

            If R < 0 Then
                If MsgBox(msgH2, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                    QuantityCheckFF2 = Nothing
                Else
                    QuantityCheckFF2 = R
                End If
            Else

                cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & OldSID.ToString, cnnAccounting)
                If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", OldProp1.Trim)
                If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", OldProp2.Trim)
                If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", OldProp3.Trim)
                If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", OldProp4.Trim)
                If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", OldProp5.Trim)
                If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", OldProp6.Trim)
                Dim cmd2 As New SqlClient.SqlCommand("select max(IDate) from Sanad where (DID=-2 or DID=-22) and ID in(select SanadID from InVoice where Main=1 and ID in(select IVID from IVHistory where GID=" & GID.ToString & "))", cnnAccounting)
                cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1 and SanadID in(select ID from Sanad where IDate<=@IDate))"
                cmd.Parameters.AddWithValue("@IDate", cmd2.ExecuteScalar.ToString)
                msgH2 = "این عمل موجب منفی شدن موجودی کالای زیر در تاریخ " & cmd2.ExecuteScalar.ToString & " می شود" & vbNewLine & GName & vbNewLine & "آيا ادامه مي دهيد؟"

                If OldIDate = IDate AndAlso OldSID = SID AndAlso (Key1 = Nothing OrElse OldProp1 = Prop1) AndAlso (Key2 = Nothing OrElse OldProp2 = Prop2) AndAlso (Key3 = Nothing OrElse OldProp3 = Prop3) AndAlso (Key4 = Nothing OrElse OldProp4 = Prop4) _
                    AndAlso (Key5 = Nothing OrElse OldProp5 = Prop5) AndAlso (Key6 = Nothing OrElse OldProp6 = Prop6) Then
                    R = Val(cmd.ExecuteScalar.ToString) + Tedad
                Else : R = Val(cmd.ExecuteScalar.ToString)
                End If

                If R < 0 Then
                    If MsgBox(msgH2, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                        QuantityCheckFF2 = Nothing
                    Else
                        QuantityCheckFF2 = R
                    End If
                Else

                    cmd = New SqlClient.SqlCommand("select sum(Tedad) from IVHistory where ID<>" & IVHID.ToString & " and GID=" & GID.ToString & " and SID=" & OldSID.ToString, cnnAccounting)
                    If Key1 <> Nothing Then cmd.CommandText &= " and Prop1=@Prop1" : cmd.Parameters.AddWithValue("@Prop1", OldProp1.Trim)
                    If Key2 <> Nothing Then cmd.CommandText &= " and Prop2=@Prop2" : cmd.Parameters.AddWithValue("@Prop2", OldProp2.Trim)
                    If Key3 <> Nothing Then cmd.CommandText &= " and Prop3=@Prop3" : cmd.Parameters.AddWithValue("@Prop3", OldProp3.Trim)
                    If Key4 <> Nothing Then cmd.CommandText &= " and Prop4=@Prop4" : cmd.Parameters.AddWithValue("@Prop4", OldProp4.Trim)
                    If Key5 <> Nothing Then cmd.CommandText &= " and Prop5=@Prop5" : cmd.Parameters.AddWithValue("@Prop5", OldProp5.Trim)
                    If Key6 <> Nothing Then cmd.CommandText &= " and Prop6=@Prop6" : cmd.Parameters.AddWithValue("@Prop6", OldProp6.Trim)
                    cmd.CommandText &= " and IVID in(select ID from InVoice where Main=1)"

                    If OldIDate = IDate AndAlso OldSID = SID AndAlso (Key1 = Nothing OrElse OldProp1 = Prop1) AndAlso (Key2 = Nothing OrElse OldProp2 = Prop2) AndAlso (Key3 = Nothing OrElse OldProp3 = Prop3) AndAlso (Key4 = Nothing OrElse OldProp4 = Prop4) _
                        AndAlso (Key5 = Nothing OrElse OldProp5 = Prop5) AndAlso (Key6 = Nothing OrElse OldProp6 = Prop6) Then
                        R = Val(cmd.ExecuteScalar.ToString) + Tedad
                    Else : R = Val(cmd.ExecuteScalar.ToString)
                    End If

                    If R < 0 Then
                        If MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, "حسابداری فارس") = MsgBoxResult.Yes Then
                            QuantityCheckFF2 = Nothing
                        Else
                            QuantityCheckFF2 = R
                        End If
                    End If
                End If
            End If
        End If


    End Function
    ''' <summary>
    ''' Returns the month name for 1 to 12 of the Persian solar calendar, with a space on each side
    ''' for joining into date text; any other number returns Nothing.
    ''' </summary>
    Friend Function DMonth(Month As Integer) As String
        Select Case Month
            Case 1
                Return " فروردین "
            Case 2
                Return " اردیبهشت "
            Case 3
                Return " خرداد "
            Case 4
                Return " تیر "
            Case 5
                Return " مرداد "
            Case 6
                Return " شهریور "
            Case 7
                Return " مهر "
            Case 8
                Return " آبان "
            Case 9
                Return " آذر "
            Case 10
                Return " دی "
            Case 11
                Return " بهمن "
            Case 12
                Return " اسفند "
        End Select
    End Function
    ''' <summary>
    ''' Writes ValueName under HKEY_LOCAL_MACHINE\SOFTWARE in a fixed subkey, followed by the
    ''' application's startup folder path and KeyName, so each install folder keeps its own
    ''' settings. Values of String kind pass through CStr, so a column width of 120 is stored as
    ''' "120". Writing under HKLM needs rights the user may lack; failures show the exception
    ''' message and are otherwise ignored.
    ''' </summary>
    Friend Sub SetRegistryValue(ByVal KeyName As String, ByVal ValueName As _
                           String, ByVal Value As Object, _
                           Optional ByVal ValueKind As _
                           Microsoft.Win32.RegistryValueKind = _
                           Microsoft.Win32.RegistryValueKind.String)
        Try
            'CreateSubKey checks for the key.
            'If it doesn't exist, it's created.
            My.Computer.Registry.LocalMachine. _
                CreateSubKey("SOFTWARE\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName)

            'Set value in the registry
            My.Computer.Registry.SetValue( _
                "HKEY_LOCAL_MACHINE\SOFTWARE\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName, _
                ValueName, If(ValueKind = Microsoft.Win32.RegistryValueKind.String, CStr(Value), Value), ValueKind)

            My.Computer.Registry.LocalMachine.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "حسابداری فارس")

        End Try
    End Sub
    ''' <summary>
    ''' Reads a value from the same path; values written as strings come back as strings, for
    ''' late-bound conversion by the caller. Both paths missing, or any exception after its message
    ''' box, give DefaultValue.
    ''' </summary>
    Friend Function GetRegistryValue(ByVal KeyName As String, _
       ByVal ValueName As String, _
       Optional ByVal DefaultValue As Object = "") As Object
        Try
            Dim retVal As Object
            retVal = ""

            'Get value from registry
            retVal = My.Computer.Registry.GetValue( _
                "HKEY_LOCAL_MACHINE\SOFTWARE\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName, _
                ValueName, DefaultValue)
            ' Registry.GetValue returns Nothing only when the key is missing and DefaultValue when
            ' just the value is missing, so the Wow6432Node path, where a 32-bit process on 64-bit
            ' Windows has its writes redirected, is tried only when the key itself is absent.
            If retVal Is Nothing Then
                retVal = My.Computer.Registry.GetValue( _
                "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName, _
                ValueName, DefaultValue)
            End If
            My.Computer.Registry.LocalMachine.Close()

            'If result is nothing then return default
            'value
            If retVal Is Nothing Then
                Return DefaultValue
            End If
            'Return result
            Return retVal
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "حسابداری فارس")
            'Return default value
            Return DefaultValue
        End Try

    End Function
    ''' <summary>
    ''' Fills the control's custom autocomplete list with the column's values from every table row
    ''' and switches it to suggest-and-append from that list; ctl is late-bound, so any control with
    ''' these properties works. DBNull values become empty entries and duplicates are kept.
    ''' </summary>
    Public Sub AutoComplete(ctl As Object, dt As DataTable, ColumnName As String)
        Dim MyCol As New AutoCompleteStringCollection
        For Each R As DataRow In dt.Rows
            MyCol.Add(R(ColumnName).ToString)
        Next
        ctl.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ctl.AutoCompleteSource = AutoCompleteSource.CustomSource
        ctl.AutoCompleteCustomSource = MyCol
    End Sub
    ''' <summary>
    ''' DataView variant: it reads the underlying Table's rows, so the view's RowFilter and Sort do
    ''' not affect the list, and it replaces only the custom source, leaving AutoCompleteMode and
    ''' AutoCompleteSource as already set.
    ''' </summary>
    Public Sub AutoComplete(ctl As Object, dt As DataView, ColumnName As String)
        Dim MyCol As New AutoCompleteStringCollection
        For Each R As DataRow In dt.Table.Rows
            MyCol.Add(R(ColumnName).ToString)
        Next
        ctl.AutoCompleteCustomSource = Nothing
        ctl.AutoCompleteCustomSource = MyCol
    End Sub


End Module
