' Stand-in for DocuTrackProSE.InputBoxDialog, an outside input-box class: it hands on to
' Microsoft.VisualBasic.Interaction.InputBox.
Namespace DocuTrackProSE
    Public Class InputBoxDialog
        Public Shared Function InputBox(ByVal prompt As String, ByVal title As String, ByVal defaultResponse As String) As String
            Return Microsoft.VisualBasic.Interaction.InputBox(prompt, title, defaultResponse)
        End Function
    End Class
End Namespace
