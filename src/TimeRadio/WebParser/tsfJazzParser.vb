' Downloads a song-information text, decodes it as Big5, and splits it on '|' into the two
' infoString slots. The outcomes are the same three as the other parser: parsed values, the error
' pair when no '|' is present, or the connecting text when the request or read fails.
Imports System.IO
Imports System.Net
Imports System.Text

Namespace TimeRadio.WebParser
Class tsfJazzParser
    Inherits basicParser
    Public Overrides Function updateInfo() As String()
        Dim connected As Boolean = True
        Dim Url As String = "http://www.tsfjazz.com/getSongInformations.php"
        Dim Html As String = ""

        Try

            Dim req As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
            req.Timeout = webRequestTimeOut
            Dim resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
            Dim respStream As Stream = resp.GetResponseStream()
            Dim encode As Encoding = Encoding.GetEncoding("big5")
            Dim sr As New StreamReader(respStream, encode)
            Html = sr.ReadToEnd()
            resp.Close()
            sr.Close()
        Catch
            connected = False
        End Try

        If connected Then
            If Html.Contains("|") Then
                ' Contains guarantees at least two pieces, so stmp(1) exists. For "A|B|C" the
                ' result is "A" and "B", and later pieces are ignored. For "A|" the second slot is
                ' an empty string.
                Dim stmp As String() = Html.Split("|"c)

                infoString(0) = stmp(0)
                infoString(1) = stmp(1)
            Else
                infoString(0) = "發生錯誤"
                infoString(1) = "無法取得電台資訊!"

            End If

        Else
            ' A failed or timed-out request reports the connecting state instead of an error.
            infoString(0) = "連接中"
            infoString(1) = ""
        End If

        Return infoString
    End Function

End Class

End Namespace
