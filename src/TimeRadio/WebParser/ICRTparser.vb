' Downloads a now-playing page over HTTP, decodes it as Big5 and takes the text inside the div
' with id myDiv as the title. It fills infoString for the caller, with an empty second element. A
' failed request gives a connecting message, and a page without that div gives an error pair.
Imports TimeAndOpenBroweser

Namespace TimeRadio.WebParser
Class ICRTparser
    Inherits basicParser

    Public Overrides Function updateInfo() As String()
        Dim con As Boolean = True

        Dim urlAddress As String = "http://www.icrt.com.tw/live/nowplaying.php"
        Dim html As String = ""
        Try
            Dim request As System.Net.HttpWebRequest

            request = CType(System.Net.WebRequest.Create(urlAddress), System.Net.HttpWebRequest)
            ' A timeout throws inside the Try, so it is handled like any other failure.
            request.Timeout = webRequestTimeOut
            Dim response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)

            Dim resStream As IO.Stream = response.GetResponseStream()
            Dim encoder As Text.Encoding = Text.Encoding.GetEncoding("big5")
            Dim stmReader As New IO.StreamReader(resStream, encoder)

            html = stmReader.ReadToEnd()

            response.Close()
            stmReader.Close()
        Catch
            con = False
        End Try

        If con Then
            If html.Contains("<div id=""myDiv"">") Then
                Dim cutHead As String = html.Substring(html.IndexOf("<div id=""myDiv"">"))
                Dim temp(0) As String
                temp(0) = "</div>"

                ' The tail is split at each closing div tag, so element 0 holds the myDiv content;
                ' for example, the opening div tag, a line feed and "Song - Artist" become "Song -
                ' Artist" once the tag and line feed are removed and the text is trimmed.
                Dim ICRTString As String() = cutHead.Split(temp, System.StringSplitOptions.RemoveEmptyEntries)
                Dim tempStr As String = ICRTString(0).Replace("<div id=""myDiv"">" & vbLf, "")
                tempStr = tempStr.Trim()

                infoString(0) = tempStr
                infoString(1) = ""
            Else
                infoString(0) = "發生錯誤"
                infoString(1) = "無法取得電台資訊!"
            End If
        Else
            infoString(0) = "連接中"
            infoString(1) = ""
        End If

        Return infoString

    End Function
End Class
End Namespace
