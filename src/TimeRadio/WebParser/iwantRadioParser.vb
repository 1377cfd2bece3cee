' Reads Title and Author from the media player's current item rather than a web page; when the
' author is empty, the title is blanked too.
Imports TimeAndOpenBroweser

Namespace TimeRadio.WebParser
Class iwantRadioParser
    Inherits basicParser


    Public Overrides Function updateInfo() As String()
        infoString(0) = mainFrame.getInstance.axWindowsMediaPlayer1.currentMedia.getItemInfo("Title")
        infoString(1) = mainFrame.getInstance.axWindowsMediaPlayer1.currentMedia.getItemInfo("Author")
        If infoString(1) = "" Then
            infoString(0) = ""

        End If

        Return infoString
    End Function
End Class
End Namespace
