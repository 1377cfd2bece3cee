' Downloads the station home page as UTF-8 and extracts the now-playing artist and title from the
' HTML after the marker "現在播放", storing them in the inherited infoString array. A failed or empty
' download stores a failure message. If the marker is missing or comes after the upcoming-song
' marker "即將播放", "DJ Time" is stored instead. Otherwise the text between the full-width colon and
' "</span>" loses up to two opening anchor tags and leftover markup, then is split on " - ".
Imports System.Text
Imports System.Net
Imports System.IO
Namespace TimeRadio.WebParser
Class kissRadioParser : Inherits basicParser
	Public Overrides Function updateInfo() As String()
		Dim getInfoSuccessful As Boolean = True
		Dim autoUrl As String = "http://www.kiss.com.tw/"
		Dim pageString As String = ""

		'取得目前歌曲資訊
		Try
			Dim req As HttpWebRequest = HttpWebRequest.Create(autoUrl)
			req.Accept = "*/*"
			req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.1.4322)"
			req.AllowAutoRedirect = True
			req.Referer = autoUrl
			Dim res As HttpWebResponse = req.GetResponse()
			Dim resStream As Stream = res.GetResponseStream()
			Dim resEncode As Encoding = System.Text.Encoding.GetEncoding("utf-8")
			Dim resReader As StreamReader = New StreamReader(resStream, resEncode)
			pageString = resReader.ReadToEnd()
			' Only the response stream is closed here. If any step above throws, the pageString
			' collected so far is ignored.
			resStream.Close()
		Catch
			getInfoSuccessful = False
		End Try
		'整理資料
		If getInfoSuccessful AndAlso pageString <> "" Then
			Dim indexFirst As Integer = 0
			Dim indexEnd As Integer = 0
			Dim removeLength As Integer = 0
			Dim releasedInfo As String = ""

			Dim first As Integer = pageString.IndexOf("現在播放")
			Dim nextSong As Integer = pageString.IndexOf("即將播放")
			' With first=500 and nextSong=300 the upcoming section comes first, so the else branch
			' reports "DJ Time". A page with no upcoming marker (nextSong=-1) is still parsed.
			If first <> -1 AndAlso (first < nextSong OrElse nextSong = -1) Then
				releasedInfo = pageString.Substring(pageString.IndexOf("現在播放"))
				indexFirst = releasedInfo.IndexOf("：")
				indexEnd = releasedInfo.IndexOf("</span>")
				' With the colon at 12 and "</span>" at 60, Substring(12, 48) keeps the colon and
				' the text before the span end; the colon is dropped later. If "</span>" is
				' missing or precedes the colon, the length is not positive and the whole tail is
				' kept.
				removeLength = indexEnd - indexFirst

				If removeLength > 0 Then
					releasedInfo = releasedInfo.Substring(indexFirst, removeLength)
				End If

				' This pass and the next each remove one opening anchor, from "<a href" through
				' the two characters of the closing quote and bracket, so two linked names are
				' both reduced to text.
				indexFirst = releasedInfo.IndexOf("<a href")
				indexEnd = releasedInfo.IndexOf(""">")
				removeLength = indexEnd - indexFirst + 2
				' When neither tag is found, -1 - -1 + 2 gives 2, so nothing is removed; without an
				' anchor nothing is removed either.
				If indexFirst <> -1 AndAlso removeLength > 2 Then
					releasedInfo = releasedInfo.Remove(indexFirst, removeLength)
				End If

				indexFirst = releasedInfo.IndexOf("<a href")
				indexEnd = releasedInfo.IndexOf(""">") + 2
				removeLength = indexEnd - indexFirst
				If indexFirst <> -1 AndAlso removeLength > 2 Then
					releasedInfo = releasedInfo.Remove(indexFirst, removeLength)
				End If


				releasedInfo = releasedInfo.Replace("</a>", "")
				releasedInfo = releasedInfo.Replace("：", "")
				' Only the "<" character is removed here, not whole tags.
				releasedInfo = releasedInfo.Replace("<", "")

				Dim splitString() As String = New String(0) {}
				splitString(0) = " - "
				Dim splited() As String = releasedInfo.Split(splitString, System.StringSplitOptions.RemoveEmptyEntries)
				' With fewer than two parts, infoString keeps whatever it held before this call.
				If (splited.Length >= 2) Then
					infoString(0) = splited(0)
					infoString(1) = splited(1)
				End If
			Else
				infoString(0) = "DJ Time"
				infoString(1) = ""
			End If


		Else
			infoString(0) = "歌曲資訊取得失敗"
			infoString(1) = ""
		End If
		Return infoString
	End Function
End Class
End Namespace
