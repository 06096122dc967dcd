Imports System.Threading

''' <summary>
''' Runs test code on one STA thread that keeps a message loop, as the program's own UI thread
''' does, and answers the program's dialogs and message boxes from a timer that ticks inside
''' their modal loops.
''' </summary>
Public Module Ui
    Private marshal As Control
    Private ReadOnly ready As New ManualResetEvent(False)
    Private ReadOnly waiters As New List(Of Func(Of Action))
    Private tmr As Windows.Forms.Timer
    Private ReadOnly answered As New HashSet(Of Form)

    ''' <summary>The texts of the message boxes the program showed, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; with none queued, OK or Yes is pressed.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)

    Private Sub EnsureThread()
        If marshal IsNot Nothing Then Return
        Dim t As New Thread(Sub()
                                marshal = New Control()
                                Dim h = marshal.Handle
                                tmr = New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tmr.Tick, AddressOf Tick
                                tmr.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each w In waiters.ToArray()
            Dim a = w()
            If a IsNot Nothing Then
                waiters.Remove(w)
                ' Run after this tick returns, so that a dialog the action opens still gets ticks.
                marshal.BeginInvoke(a)
            End If
        Next
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" AndAlso answered.Add(f) Then
                Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                Dim want = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.None)
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                ' Mono's message box buttons carry their answer in their text, not in DialogResult.
                Dim isAnswer = Function(x As Button, r As DialogResult) x.DialogResult = r OrElse x.Text.Replace("&", "") = r.ToString()
                Dim b = buttons.FirstOrDefault(Function(x) If(want = DialogResult.None, isAnswer(x, DialogResult.OK) OrElse isAnswer(x, DialogResult.Yes), isAnswer(x, want)))
                If b Is Nothing Then b = buttons.FirstOrDefault()
                If b IsNot Nothing Then marshal.BeginInvoke(New Action(AddressOf b.PerformClick)) Else marshal.BeginInvoke(New Action(AddressOf f.Close))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the action on the UI thread and rethrows what it throws. An action still running after
    ''' two minutes (a dialog nobody answers) fails the test, and the dialogs then open are closed so
    ''' that the next test finds the main window alone. Called on the UI thread itself (from inside
    ''' another Run or a dialog's handler), the action runs there directly.
    ''' </summary>
    Public Sub Run(action As Action)
        EnsureThread()
        If Not marshal.InvokeRequired Then
            action()
            Return
        End If
        Dim err As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        marshal.BeginInvoke(Sub()
                                Try
                                    action()
                                Catch ex As Exception
                                    err = ex
                                Finally
                                    done.Set()
                                End Try
                            End Sub)
        If Not done.WaitOne(TimeSpan.FromMinutes(2)) Then
            marshal.BeginInvoke(Sub()
                                    For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
                                        If f.Modal Then f.Close()
                                    Next
                                End Sub)
            done.WaitOne(TimeSpan.FromSeconds(30))
            Throw New TimeoutException("UI: the action did not finish")
        End If
        If err IsNot Nothing Then Throw New Exception("UI: " & err.ToString, err)
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Dim r As T
        Run(Sub() r = f())
        Return r
    End Function

    ''' <summary>Runs the action on the UI thread and returns the form of that type it opened.</summary>
    Public Function Open(Of T As Form)(action As Action) As T
        Return Run(Function()
                       Dim before = Application.OpenForms.OfType(Of T)().ToList()
                       action()
                       Return Application.OpenForms.OfType(Of T)().Last(Function(x) Not before.Contains(x))
                   End Function)
    End Function

    Public Sub CloseAll(Of T As Form)()
        Run(Sub()
                For Each f In Application.OpenForms.OfType(Of T)().ToArray()
                    f.Close()
                Next
            End Sub)
    End Sub

    ''' <summary>A double-click on a grid row, raised the way the grid raises it (CellDoubleClick).</summary>
    Public Sub DoubleClickRow(g As DataGridView, row As Integer)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(g, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    ''' <summary>A mouse double-click on a grid row (CellMouseDoubleClick).</summary>
    Public Sub DoubleClick(g As DataGridView, row As Integer)
        Dim m = GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(g, {New DataGridViewCellMouseEventArgs(0, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
    End Sub

    ''' <summary>The open form of that type, or Nothing.</summary>
    Public Function Opened(Of T As Form)() As T
        Return Run(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault())
    End Function

    Public Sub Close(f As Form)
        If f Is Nothing Then Return
        Run(Sub() If Not f.IsDisposed Then f.Close())
    End Sub

    ''' <summary>
    ''' Once a visible form of type TForm shows (a modal dialog included), runs the action on it
    ''' on the UI thread; each call answers one showing.
    ''' </summary>
    Public Sub OnShown(Of TForm As Form)(action As Action(Of TForm))
        EnsureThread()
        marshal.Invoke(Sub() waiters.Add(Function() As Action
                                             Dim f = Application.OpenForms.OfType(Of TForm)().FirstOrDefault(Function(x) x.Visible)
                                             If f Is Nothing Then Return Nothing
                                             Return Sub() action(f)
                                         End Function))
    End Sub

    ''' <summary>Runs a tool of this machine (xdotool, xprop, lpstat) and returns what it printed, trimmed.</summary>
    Public Function X(tool As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(tool, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim s = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return s.Trim()
        End Using
    End Function

    ''' <summary>Forgets the message boxes seen and the answers and waiters not used.</summary>
    Public Sub Reset()
        EnsureThread()
        marshal.Invoke(Sub()
                           waiters.Clear()
                           Messages.Clear()
                           Answers.Clear()
                       End Sub)
    End Sub
End Module
