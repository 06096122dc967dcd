' A user control around the combo box cboFilter that narrows its list as the user types and, on
' Enter, turns the typed text into a selected item. The properties only store the table and column
' names; Load binds them to the combo, and the key handlers later rebind either the full table or
' a filtered DataView through RefreshDataSource. Enter tries three lookups in a fixed order, each
' only while nothing is selected: the text as a numeric value, the SpecialCode column, then a
' BarCode table query. The text captured on KeyUp is shared with DropDownClosed to restore what
' the user typed.
Imports System.Drawing.Design


Public Class FilterableComboBox

    ''' <summary>
    ''' Declared without a type, so it is an Object; it holds the trimmed text as of the last key
    ''' release.
    ''' </summary>
    Dim cboFilterTxt = String.Empty
    Private DataSourceValue As DataTable
    Private DisplayMemberValue As String
    Private ValueMemberValue As String

    ''' <summary>
    ''' The setter only stores the name until Load binds it, while the getter reads the inner combo,
    ''' so before Load a set value is not read back.
    ''' </summary>
    Public Property ValueMember() As String
        Get
            Return cboFilter.ValueMember
        End Get
        Set(ByVal value As String)
            ValueMemberValue = value
        End Set
    End Property
    Public Property DisplayMember() As String
        Get
            Return cboFilter.DisplayMember
        End Get
        Set(ByVal value As String)
            DisplayMemberValue = value
        End Set
    End Property
    ''' <summary>
    ''' The full, unfiltered table; handlers compare cboFilter.DataSource with it to tell whether a
    ''' filtered view is currently bound.
    ''' </summary>
    Public Property DataSource() As DataTable
        Get
            Return DataSourceValue
        End Get
        Set(ByVal value As DataTable)
            DataSourceValue = value
        End Set
    End Property

    ''' <summary>
    ''' The stored DataSource, DisplayMember and ValueMember must all be set before Load, because
    ''' this is the only place they are first bound.
    ''' </summary>
    Private Sub FilterableComboBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshDataSource(cboFilter, DataSourceValue, DisplayMemberValue, ValueMemberValue, False)
    End Sub

    ''' <summary>
    ''' Numeric text is left alone so an item code typed by the user stays in the box; otherwise the
    ''' typed text is restored when nothing was picked, and a selection with blank text is cleared.
    ''' </summary>
    Private Sub cboFilter_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFilter.DropDownClosed
        If IsNumeric(cboFilterTxt) Then
            Exit Sub
        End If
        If cboFilter.SelectedItem Is Nothing Then
            cboFilter.SelectedIndex = -1
            cboFilter.Text = cboFilterTxt
        Else
            If String.IsNullOrWhiteSpace(cboFilter.Text) Then cboFilter.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboFilter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboFilter.KeyUp
        cboFilterTxt = cboFilter.Text.Trim
    End Sub

    Private Sub cboFilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFilter.Enter
        Sel(sender)
    End Sub

    Private Sub cboFilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFilter.Leave
        cboFilter.Text = cboFilter.Text.Trim
    End Sub

    Private Sub cboFilter_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cboFilter.PreviewKeyDown
        ' Opening the list as soon as a typing key goes down lets the filtered items show while
        ' the user types.
        If IsTypingKey(e.KeyCode) Then
            cboFilter.DroppedDown = True
        End If
    End Sub

    Private Sub cboFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboFilter.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            ' Lookups run in order: numeric value, then SpecialCode, then barcode, each only while
            ' SelectedValue is still Nothing.
            If Not String.IsNullOrWhiteSpace(cboFilter.Text) Then
                cboFilter.Text = cboFilter.Text.Trim
                Dim SelText As Object = cboFilter.Text
                If cboFilter.SelectedValue Is Nothing AndAlso IsNumeric(cboFilter.Text) Then
                    ' The full table is rebound first so the value lookup sees every row, not just
                    ' the filtered ones; typing "125" selects the item whose value member is 125.
                    If cboFilter.DataSource IsNot DataSource Then RefreshDataSource(cboFilter, DataSource, cboFilter.DisplayMember, cboFilter.ValueMember, True)
                    If Long.TryParse(SelText, Nothing) Then cboFilter.SelectedValue = CLng(SelText)
                End If
                If IsNothing(sender.SelectedValue) Then
                    ' Single quotes are doubled for the DataTable expression, so O'Neil becomes
                    ' 'O''Neil'; the rebinding then uses the fixed columns GName and Code.
                    Dim filterStr As String = String.Format("SpecialCode = '{0}'", CStr(SelText).Replace("'", "''"))
                    Dim results As DataRow() = DataSource.Select(filterStr)
                    If results.Length > 0 Then
                        If sender.DataSource IsNot DataSource Then RefreshDataSource(sender, DataSource, "GName", "Code", True)
                        sender.SelectedValue = results(0)("Code")
                    End If
                End If
                ' The string-to-Boolean conversion makes the 14th character of strV, padded with
                ' "0" to 20 characters, a flag: "1" turns the barcode lookup on, and a missing
                ' character becomes "0" and turns it off.
                If sender.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                    Using cmd As New SqlClient.SqlCommand
                        ' cnnAccounting must be open here; ExecuteScalar returns Nothing when no
                        ' barcode row matches and DBNull when GID is null, and both are skipped.
                        cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                        cmd.Parameters.AddWithValue("@BarCode", SelText)
                        cmd.Connection = cnnAccounting
                        Dim GId = cmd.ExecuteScalar
                        If Not IsDBNull(GId) AndAlso Not IsNothing(GId) Then
                            Dim filterStr As String = String.Format("ID = {0}", GId)
                            Dim results As DataRow() = DataSource.Select(filterStr)
                            ' The rebind comes before the match check, so even an unmatched
                            ' barcode leaves the full table bound.
                            If sender.DataSource IsNot DataSource Then RefreshDataSource(sender, DataSource, "GName", "Code", True)
                            If results.Length > 0 Then
                                sender.SelectedValue = results(0)("Code")
                            End If
                        End If
                    End Using
                End If
            End If
        End If
    End Sub

    Private Sub cboFilter_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFilter.TextUpdate
        ' Without a value member the control has not been bound yet, so there is nothing to
        ' filter.
        If String.IsNullOrWhiteSpace(cboFilter.ValueMember) Then
            Exit Sub
        End If
        Dim txt As Object = cboFilter.Text
        If Not String.IsNullOrWhiteSpace(txt) Then
            Dim DV As New DataView(DataSource)
            ' The filter keeps rows whose display column contains the text anywhere; typing "pen"
            ' keeps "Pen" and "Open file" alike, since DataView comparisons ignore case by
            ' default.
            DV.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(txt), cboFilter.DisplayMember)
            ' When nothing matches, the full list is shown rather than an empty one.
            If DV.Count > 0 Then
                RefreshDataSource(cboFilter, DV, cboFilter.DisplayMember, cboFilter.ValueMember, True)
            Else
                If cboFilter.DataSource IsNot DataSource Then RefreshDataSource(cboFilter, DataSource, cboFilter.DisplayMember, cboFilter.ValueMember, True)
            End If
        Else
            RefreshDataSource(cboFilter, DataSource, cboFilter.DisplayMember, cboFilter.ValueMember, True)
        End If
        ' Rebinding replaces the combo's text, so the typed text is put back and the caret moved
        ' to its end so typing can continue.
        cboFilter.Text = txt
        cboFilter.SelectionStart = cboFilter.Text.Length
    End Sub

End Class
