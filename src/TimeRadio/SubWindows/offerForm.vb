Namespace TimeRadio.SubWindows
Public Class offerForm
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A click on the donate picture hands the visit to toolManager's single shared instance.
    ''' </summary>
    Private Sub donatePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WebProgram.toolManager.getInstance.visitPayPalPage()
    End Sub
End Class
End Namespace
