''' <summary>
''' Lets an administrator grant or withdraw permissions for the user selected in frmUsers. MeIni
''' builds a tree of up to three levels from the Restriction table, then adds storage, cash, bank
''' and user rows under fixed parent keys. Each node is ticked from RCheck for that user and the
''' form is shown modally. Ticking a node ticks its whole subtree. OK deletes the user's stored
''' permissions and inserts one row per ticked node.
''' </summary>
Public Class frmRestriction
    Dim ds As New DataSet
    Dim cmd As SqlClient.SqlCommand

    Friend Sub MeIni()
        If CYear = False Then Exit Sub
        If RCheck(CurrentUser_Value, 10005, True) = False Then Exit Sub

        'ظاهری
        On Error Resume Next
        FormSettings(Me, False, 0)
        Me.Text = frmUsers.dgv.SelectedRows(0).Cells("UName").Value
        ' The Tag holds the selected user's ID. Every RCheck and stpURestriction call below uses
        ' it.
        Me.Tag = frmUsers.dgv.SelectedRows(0).Cells("ID").Value
        '///کاربری
        If LoadData("select * from Restriction where RLevel=0 order by RName", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            ' Node keys are the restriction IDs, so the later levels can find their parent by key.
            Me.tvw.Nodes.Add(_r("ID"), _r("RName")).Tag = _r("ID")
            Me.tvw.Nodes(Me.tvw.Nodes.Count - 1).Checked = RCheck(Me.Tag, _r("ID"), False)
        Next
        ' The second level is rows whose RLevel is a top-level ID. The parent node is looked up by
        ' that RLevel string.
        If LoadData("select * from Restriction where RLevel in(select ID from Restriction where RLevel=0)", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            Me.tvw.Nodes(_r("RLevel").ToString).Nodes.Add(_r("ID"), _r("RName")).Tag = _r("ID")
            Me.tvw.Nodes(_r("RLevel").ToString).Nodes(Me.tvw.Nodes(_r("RLevel").ToString).Nodes.Count - 1).Checked = RCheck(Me.Tag, _r("ID"), False)
        Next
        If LoadData("select * from Restriction where RLevel in(select ID from Restriction where RLevel not like '0')", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            ' Finds the grandparent by dropping the last character of RLevel. For example, RLevel
            ' "90001" gives grandparent "9000" and parent "90001".
            Me.tvw.Nodes(_r("RLevel").ToString.Remove(_r("RLevel").ToString.Length - 1)).Nodes(_r("Rlevel").ToString).Nodes.Add(_r("ID"), _r("RName")).Tag = _r("ID")
            Me.tvw.Nodes(_r("RLevel").ToString.Remove(_r("RLevel").ToString.Length - 1)).Nodes(_r("RLevel").ToString).Nodes(Me.tvw.Nodes(_r("RLevel").ToString.Remove(_r("RLevel").ToString.Length - 1)).Nodes(_r("RLevel").ToString).Nodes.Count - 1).Checked = RCheck(Me.Tag, _r("ID"), False)
        Next
        '///موجودی
        If LoadData("select ID,SName from Storage order by SName", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            ' Storage rows go under node "4000", with key and Tag "4000" followed by the storage
            ' ID. For example, ID 7 gives "40007".
            Me.tvw.Nodes("4000").Nodes.Add("4000" & _r("ID"), _r("SName")).Tag = "4000" & _r("ID")
            Me.tvw.Nodes("4000").Nodes(Me.tvw.Nodes("4000").Nodes.Count - 1).Checked = RCheck(Me.Tag, "4000" & _r("ID"), False)
        Next
        '///صندوق
        If LoadData("select ID,CName from Cash order by CName", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            ' Each cash row is added twice, once under "90001" and once under "90002", and each
            ' copy is ticked separately.
            Me.tvw.Nodes("9000").Nodes("90001").Nodes.Add("90001" & _r("ID"), _r("CName")).Tag = "90001" & _r("ID")
            Me.tvw.Nodes("9000").Nodes("90001").Nodes(Me.tvw.Nodes("9000").Nodes("90001").Nodes.Count - 1).Checked = RCheck(Me.Tag, "90001" & _r("ID"), False)
            Me.tvw.Nodes("9000").Nodes("90002").Nodes.Add("90002" & _r("ID"), _r("CName")).Tag = "90002" & _r("ID")
            Me.tvw.Nodes("9000").Nodes("90002").Nodes(Me.tvw.Nodes("9000").Nodes("90002").Nodes.Count - 1).Checked = RCheck(Me.Tag, "90002" & _r("ID"), False)
        Next
        '///بانک 
        If LoadData("select ID,BName from Bank order by BName", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            Me.tvw.Nodes("10000").Nodes.Add("10000" & _r("ID"), _r("BName")).Tag = "10000" & _r("ID")
            Me.tvw.Nodes("10000").Nodes(Me.tvw.Nodes("10000").Nodes.Count - 1).Checked = RCheck(Me.Tag, "10000" & _r("ID"), False)
        Next
        If LoadData("select ID,UName from Users order by UName", "Restriction", ds, cnnAccounting, True) = False Then Exit Sub
        For Each _r As DataRow In ds.Tables("Restriction").Rows
            ' Each user row is added twice in the same way, under "200001" and under "200002".
            Me.tvw.Nodes("20000").Nodes("200001").Nodes.Add("200001" & _r("ID"), _r("UName")).Tag = "200001" & _r("ID")
            Me.tvw.Nodes("20000").Nodes("200001").Nodes(Me.tvw.Nodes("20000").Nodes("200001").Nodes.Count - 1).Checked = RCheck(Me.Tag, "200001" & _r("ID"), False)
            Me.tvw.Nodes("20000").Nodes("200002").Nodes.Add("200002" & _r("ID"), _r("UName")).Tag = "200002" & _r("ID")
            Me.tvw.Nodes("20000").Nodes("200002").Nodes(Me.tvw.Nodes("20000").Nodes("200002").Nodes.Count - 1).Checked = RCheck(Me.Tag, "200002" & _r("ID"), False)
        Next
        ' The dialog opens only after every load succeeded. An earlier LoadData failure returns
        ' without showing the form.
        ShowDialog()
    End Sub

    Private Sub tvw_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw.AfterCheck
        For Each _n As TreeNode In e.Node.Nodes
            ' Setting a child's Checked raises AfterCheck again, so the new state cascades down to
            ' the grandchildren as well.
            _n.Checked = e.Node.Checked
        Next
    End Sub

    Private Sub frmRestriction_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Clears all of the user's permissions before re-inserting. If the delete reports 0,
        ' nothing is inserted.
        If stpURestriction(Enums.TriAction.Delete, Me.Tag, 0) = 0 Then Exit Sub
        ' Walks the three tree levels and inserts the Tag of each ticked node. It returns at the
        ' first insert that reports 0, without closing the form or logging.
        For Each _n As TreeNode In Me.tvw.Nodes
            If _n.Checked = True Then
                If stpURestriction(Enums.TriAction.Insert, Me.Tag, _n.Tag) = 0 Then Exit Sub
            End If
            For Each _c As TreeNode In _n.Nodes
                If _c.Checked = True Then
                    If stpURestriction(Enums.TriAction.Insert, Me.Tag, _c.Tag) = 0 Then Exit Sub
                End If
                For Each _g As TreeNode In _c.Nodes
                    If _g.Checked = True Then
                        If stpURestriction(Enums.TriAction.Insert, Me.Tag, _g.Tag) = 0 Then Exit Sub
                    End If
                Next
            Next
        Next
        Me.btnClose.PerformClick()
        ' Logs using the name from the row still selected in frmUsers.
        InsertToLog("ثبت مجوز  کاربر " + frmUsers.dgv.SelectedRows(0).Cells("UName").Value, 0)

    End Sub

    Private Sub frmRestriction_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its window handle is gone, unless it is already disposing.
        If Not Disposing Then Me.Dispose()
    End Sub
End Class
