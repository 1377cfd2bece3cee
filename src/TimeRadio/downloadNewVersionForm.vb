Imports System.Net

Namespace TimeRadio
Public Class downloadNewVersionForm
    Private toolMan As WebProgram.toolManager = WebProgram.toolManager.getInstance
    Private downloadLink As String = ""
    Private downloadFileName As String = ""
    Private saveFilePath As String = ""
    ''' <summary>
    ''' Expects s(0) to be the version name, s(1) the download link and any later entries to be log
    ''' lines; an array shorter than two throws here.
    ''' </summary>
    Public Sub New(s As String())
        Me.InitializeComponent()
        downloadLink = s(1)
        ' Spaces are stripped because this name becomes the saved file name, so "Time Radio 2" is
        ' saved as "TimeRadio2.exe".
        downloadFileName = s(0).Replace(" ", "")
        setLogMsg(s)
    End Sub

    ''' <summary>
    ''' Does nothing when the link is empty, and stops if the folder dialog is not confirmed.
    ''' </summary>
    Private Sub button1_Click(sender As Object, e As EventArgs)
        If Not downloadLink = "" Then
            downloadText.Text = "請選擇儲存位址"
            If Not folderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then Return

            saveFilePath = folderBrowserDialog1.SelectedPath & "\" & downloadFileName & ".exe"
            Dim WebClient As New WebClient
            AddHandler WebClient.DownloadFileCompleted, AddressOf webClient_DownloadFileCompleted
            AddHandler WebClient.DownloadProgressChanged, AddressOf webClient_DownloadProgressChanged
            WebClient.DownloadFileAsync(New Uri(downloadLink), saveFilePath)
            ' Disabling the button blocks a second download while this one runs; only a failed or
            ' cancelled download re-enables it.
            downloadButton.Enabled = False
            downloadText.Text = "開始下載中，請稍等..."
        End If

    End Sub

    Private Sub webClient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error IsNot Nothing OrElse e.Cancelled Then
            downloadText.Text = "下載失敗!!"
            downloadButton.Enabled = True
            Return
        End If
        ' Showing the open button only on success means saveFilePath points at a finished download
        ' when openNewVersionButton_Click runs it.
        downloadText.Text = "下載完成!!"
        openNewVersionButton.Visible = True
    End Sub

    Private Sub webClient_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        DownloadProgressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' If starting the address with the default handler throws, it is opened in IExplore.exe
    ''' instead.
    ''' </summary>
    Private Sub visitWebSite_Click(sender As Object, e As EventArgs)
        Dim target As String = "http://timeradio.example/?page_id=143"
        Try
            System.Diagnostics.Process.Start(target)

        Catch
            System.Diagnostics.Process.Start("IExplore.exe", target)
        End Try
    End Sub


    Private Sub setLogMsg(s As String())
        Dim len As Integer = s.Length
        ' Starts at index 2 to skip the name and link; with exactly two entries nothing is
        ' appended.
        For i As Integer = 2 To len - 1
            newVersionLog.AppendText(vbCrLf & s(i) & vbCrLf)
        Next
    End Sub

    Private Sub openNewVersionButton_Click(sender As Object, e As EventArgs)
        Process.Start(saveFilePath)

    End Sub


End Class
End Namespace
