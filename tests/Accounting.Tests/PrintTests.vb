Imports System.Drawing.Printing
Imports Accounting

''' <summary>Printing: a list's print button opens the report view, which paginates its rows.</summary>
<Collection("Program")>
Public Class PrintTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub UserLogPrintShowsRowsAndPages()
        Dim rows, shown, pages As Integer
        Ui.Run(Sub()
                   ProgramFixture.Main.rmnuUserLogs.PerformClick()
                   Dim logs = Application.OpenForms.OfType(Of frmLogs)().Single()
                   logs.btnOK.PerformClick()
                   rows = logs.dgv.Rows.Count
                   logs.mnuAllRows.PerformClick()
                   Dim view = Application.OpenForms.OfType(Of frmCReporting)().Last()
                   shown = view.dgv.Rows.Count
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
        Assert.True(pages >= 1)
    End Sub
End Class
