Imports System.Drawing.Printing
Imports Accounting

''' <summary>Printing: a list's print button opens the report view, which paginates its rows.</summary>
<Collection("Program")>
Public Class PrintTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    ''' <summary>The print holds each row of the log, its time as hh:mm (the log keeps hh:mm:ss text).</summary>
    <Fact>
    Public Sub UserLogPrintShowsRowsTimesAndPages()
        Dim rows, shown, pages As Integer
        Dim times, printed As String()
        Ui.Run(Sub()
                   ProgramFixture.Main.rmnuUserLogs.PerformClick()
                   Dim logs = Application.OpenForms.OfType(Of frmLogs)().Single()
                   logs.btnOK.PerformClick()
                   rows = logs.dgv.Rows.Count
                   times = logs.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("ITime").Value).Substring(0, 5)).ToArray()
                   logs.mnuAllRows.PerformClick()
                   Dim view = Application.OpenForms.OfType(Of frmCReporting)().Last()
                   shown = view.dgv.Rows.Count
                   printed = view.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("ITime").Value)).ToArray()
                   ' The same PrintPage the preview draws, counted page by page.
                   Dim pc As New PreviewPrintController()
                   view.pd.PrintController = pc
                   view.pd.Print()
                   pages = pc.GetPreviewPageInfo().Length
                   view.Close()
                   logs.Close()
               End Sub)
        Assert.True(rows > 0)
        Assert.Equal(rows, shown)
        Assert.Equal(times, printed)
        Assert.True(pages >= 1)
    End Sub

    ''' <summary>
    ''' The report view comes up in front: its window is the top of openbox's stacking order and is
    ''' transient for the main window's, which keeps it above the main window while that runs as a
    ''' modal dialog (as the program's start shows it).
    ''' </summary>
    <Fact>
    Public Sub UserLogPrintComesUpInFront()
        Dim view = UserLogView()
        Try
            Dim title = Ui.Run(Function() view.Text)
            ' _NET_CLIENT_LIST_STACKING lists the windows bottom to top.
            Dim top = Function() X("xprop", "-root _NET_CLIENT_LIST_STACKING").Split(" "c).Last()
            ProgramFixture.Wait(Function() X("xdotool", "getwindowname " & top()) = title, 10)
            Dim owner = X("xprop", "-id " & top() & " WM_TRANSIENT_FOR").Split(" "c).Last()
            Assert.Equal(Ui.Run(Function() ProgramFixture.Main.Text), X("xdotool", "getwindowname " & owner))
        Finally
            Close(view)
        End Try
    End Sub

    ''' <summary>The preview's print button sends the report to the default printer (CUPS's PDF printer here).</summary>
    <Fact>
    Public Sub PreviewsPrintButtonSendsTheReportToThePrinter()
        Dim jobs = Function() X("lpstat", "-W all -o").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        Dim before = jobs()
        Dim view = UserLogView()
        Try
            Ui.OnShown(Of PrintPreviewDialog)(Sub(p)
                                                  Dim tb = p.Controls.OfType(Of ToolBar)().Single()
                                                  GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                                      Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
                                                  p.Close()
                                              End Sub)
            Ui.Run(Sub() view.btnPrint.PerformClick())
            ProgramFixture.Wait(Function() jobs() > before, 30)
        Finally
            Close(view)
        End Try
    End Sub

    ''' <summary>The report view of the user log's print (all rows), from the ribbon.</summary>
    Private Shared Function UserLogView() As frmCReporting
        Return Open(Of frmCReporting)(Sub()
                                           ProgramFixture.Main.rmnuUserLogs.PerformClick()
                                           Dim logs = Application.OpenForms.OfType(Of frmLogs)().Single()
                                           logs.btnOK.PerformClick()
                                           logs.mnuAllRows.PerformClick()
                                           logs.Close()
                                       End Sub)
    End Function
End Class
