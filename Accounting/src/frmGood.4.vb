' Handles the goods form's name combo box, which lets the user pick a good by name or find one by
' code, special code or barcode. FillcboGName loads the Good table into the shared dataset under
' the name GName, and the combo handlers bind the combo to that table or to filtered views of it.
' KeyUp records the typed text in GNameTxt so DropDownClosed can restore it. On Enter, KeyDown
' tries each lookup in turn, and later lookups run only while nothing is selected.
Imports System.Data.SqlClient


Partial Public Class frmGood
    Inherits System.Windows.Forms.Form

    Private Function FillcboGName(Optional ByVal FilterColName As String = Nothing) As Boolean
        If Not LoadData("select ID,Code,SpecialCode,GName,Description from Good order by GName", "GName", ds, cnnAccounting, True) Then Return False
        ' Making Code the key lets rows be found by Code, and setting it fails if two goods share
        ' a Code.
        ds.Tables("GName").PrimaryKey = New DataColumn() {ds.Tables("GName").Columns("Code")}
        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        AutoComplete(txtDescription, ds.Tables("GName"), "Description")
        Return True
    End Function
    Private Sub cboGName_TextUpdate(sender As Object, e As EventArgs)
        ' An empty ValueMember means the combo has not been bound yet, so there is nothing to
        ' filter.
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub
        Dim txt = cboGName.Text
        If Not String.IsNullOrWhiteSpace(txt) Then
            Dim dv = New DataView(ds.Tables("GName"))
            ' Typing "bolt" narrows the list to names containing "bolt". Escaping keeps wildcard
            ' and quote characters in the text from changing the filter.
            dv.RowFilter = $"GName LIKE '%{EscapeLike(txt)}%'"
            If dv.Count > 0 Then
                RefreshDataSource(cboGName, dv, "GName", "Code", True)
            Else
                ' With no matches the full list comes back, but it is only rebound when the combo
                ' is not already showing it.
                If cboGName.DataSource IsNot ds.Tables("GName") Then
                    RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                End If
            End If
        Else
            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
        End If
        ' Rebinding replaces the combo's text, so the typed text is put back and the caret moved
        ' to its end.
        cboGName.Text = txt
        cboGName.SelectionStart = cboGName.Text.Length
    End Sub
    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboGName.DropDownClosed
        ' Numeric text is left alone so that code lookups on Enter still see it.
        If IsNumeric(GNameTxt) Then Exit Sub
        If cboGName.SelectedItem Is Nothing Then
            cboGName.SelectedIndex = -1
            cboGName.Text = GNameTxt
        End If
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboGName.KeyUp
        GNameTxt = cboGName.Text.Trim
    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        Sel(sender)
    End Sub

    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub
    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
                cboGName.Text = cboGName.Text.Trim
                Dim txt = cboGName.Text
                ' If the user typed 125 and nothing is selected, the full table is bound so that
                ' any row can match, and then 125 is tried as a Code.
                If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(cboGName.Text) Then
                    If cboGName.DataSource IsNot ds.Tables("GName") Then
                        RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    End If
                    If Long.TryParse(txt, Nothing) Then cboGName.SelectedValue = CLng(txt)

                End If
                If IsNothing(cboGName.SelectedValue) Then
                    ' Doubling the quotes keeps a typed apostrophe from breaking the filter
                    ' expression.
                    Dim rowFilter = $"SpecialCode = '{txt.Replace("'", "''")}'"
                    Dim rows = ds.Tables("GName").Select(rowFilter)
                    If rows.Length > 0 Then
                        If cboGName.DataSource IsNot ds.Tables("GName") Then
                            RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        End If

                        cboGName.SelectedValue = rows(0).Item("Code")
                    End If
                End If
                ' This runs only when the character at index 13 of strV converts to True. Padding
                ' with "0" makes a short strV count as False.
                If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                    Using cmd As New SqlCommand
                        cmd.CommandText = "select GID from BarCode where BarCode=@BarCode"
                        cmd.Parameters.AddWithValue("@BarCode", txt)
                        cmd.Connection = cnnAccounting
                        Dim GID = cmd.ExecuteScalar
                        If Not (IsDBNull(GID) OrElse IsNothing(GID)) Then
                            Dim rowFilter = $"ID = {GID}"
                            Dim rows = ds.Tables("GName").Select(rowFilter)
                            ' The full table is bound before selecting, because a filtered view
                            ' might not contain the row found through the barcode.
                            If cboGName.DataSource IsNot ds.Tables("GName") Then
                                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                            End If
                            If rows.Length > 0 Then
                                cboGName.SelectedValue = rows(0).Item("Code")
                            End If
                        End If
                    End Using
                End If
            End If
            ' Focus moves on after Enter whether or not any lookup matched.
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub
    Private Sub frmGood_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Insert, Delete and F2 act as shortcuts for the form's insert, delete and update buttons.
        If e.KeyCode = Keys.Insert Then btnInsert.PerformClick()
        If e.KeyCode = Keys.Delete Then btnDelete.PerformClick()
        If e.KeyCode = Keys.F2 Then btnUpdate.PerformClick()
    End Sub

End Class
