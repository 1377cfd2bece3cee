' Downloads a program-list page, decodes it as Big5, and extracts two space-separated values that
' follow a fixed marker. The result has one of three forms. It holds the two parsed values, or a
' pair of error strings when the marker is absent or parsing throws, or a connecting text with an
' empty second slot when the request or read fails.
Imports System.IO
Imports System.Net
Imports System.Text

Namespace TimeRadio.WebParser
	Class e_classicaParser
		Inherits basicParser
		Public Overrides Function updateInfo() As String()
			Dim connected As Boolean = True
			Dim Url As String = "http://www.e-classical.com.tw/prtasp/prtcalander/ProgSongList2.asp"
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
			' connected stays True only when the page was fully read. It turns False when any
			' request or read step throws.
			If connected Then
				If (Html.Contains("本時段節目")) Then
					Try
						' The text is taken from the colon-suffixed marker to the end. If only the
						' marker without the colon is present, IndexOf returns -1, Substring
						' throws, and the catch sets the error pair.
						Dim tarInfo As String = Html.Substring(Html.IndexOf("本時段節目:"))
						Dim sp As String() = {"主持"}
						' Only the piece before the first separator word is kept. That piece loses
						' the marker, and its closing font and br tags become a space. For
						' example, "marker:X</font><br>Y" becomes " X Y" and then splits into "X"
						' and "Y".
						Dim stmp As String() = tarInfo.Split(sp, StringSplitOptions.RemoveEmptyEntries)

						Dim stmp2 As String = stmp(0).Replace("本時段節目:", "")
						stmp2 = stmp2.Replace("</font><br>", " ")

						Dim stmp3 As String() = stmp2.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

						' Fewer than two tokens throws an index error, which is caught as the
						' error pair.
						infoString(0) = stmp3(0)
						infoString(1) = stmp3(1)
					Catch
						infoString(0) = "發生錯誤"
						infoString(1) = "無法取得電台資訊!"
					End Try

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
