''' <summary>
''' Starts the program with mainFrame's single shared instance as its main window.
''' </summary>
Module Program
    <STAThread()> _
    Sub Main()
        Application.Run(TimeAndOpenBroweser.mainFrame.getInstance)
    End Sub
End Module
