Module modMain

    ''' <summary>
    '''  The main entry point for the Application.
    ''' </summary>
    <STAThread>
    Public Sub Main(args As String())
        AppDomain.CurrentDomain.SetData("DataDirectory", AppDomain.CurrentDomain.SetupInformation.ApplicationBase + "Data")
        Application.EnableVisualStyles()
        If args.Length = 0 Then
            frmMain.ShowDialog()
        Else
            frmAttach.ShowDialog()
        End If


    End Sub

End Module
