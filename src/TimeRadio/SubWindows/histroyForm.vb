' Shows play-history text from the toolManager instance in a text box. The text is read when the
' form loads and read again on each click of the update button.
Namespace TimeRadio.SubWindows
Public Class histroyForm
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub histroyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim str As String = WebProgram.toolManager.getInstance.getHistoryPlay()
        Me.historyTextBox.Text = str
    End Sub

    Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim str As String = WebProgram.toolManager.getInstance.getHistoryPlay()
        Me.historyTextBox.Text = str
    End Sub
End Class
End Namespace
