' Fetches a page with the inherited webRequestTimeOut, decodes it as Big5 and treats the body as
' pipe-separated text whose first two fields become infoString. A failed request reports "連接中"
' rather than an error, and a body with no "|" reports an error pair.
Imports System.Text
Imports System.Net
Imports System.IO
Namespace TimeRadio.WebParser
Class skyFmParser : Inherits basicParser
	Public Overrides Function updateInfo() As String()
		Dim getInfoSuccessful As Boolean = True
		Dim autoUrl As String = "http://www.sky.fm/play/lovemusic"
		Dim pageString As String = ""

		'取得目前歌曲資訊
		Try
			Dim req As HttpWebRequest = HttpWebRequest.Create(autoUrl)
			req.Timeout = webRequestTimeOut
			Dim res As HttpWebResponse = req.GetResponse()
			Dim resStream As Stream = res.GetResponseStream()
			Dim resEncode As Encoding = System.Text.Encoding.GetEncoding("big5")
			Dim resReader As StreamReader = New StreamReader(resStream, resEncode)
			pageString = resReader.ReadToEnd()
			res.Close()
			resReader.Close()
		Catch
			getInfoSuccessful = False
		End Try
		'整理資料
		If getInfoSuccessful Then
			If pageString.Contains("|") Then
				' The Contains check guarantees at least two parts, so splited(1) exists. For
				' "a|b|c" it stores "a" and "b" and ignores the rest.
				Dim splited() As String = pageString.Split("|"c)
				infoString(0) = splited(0)
				infoString(1) = splited(1)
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
