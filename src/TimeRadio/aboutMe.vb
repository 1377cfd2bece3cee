Namespace TimeRadio
''' <summary>
''' A window with no behaviour of its own: the constructor only builds its controls.
''' </summary>
Public Class aboutMe
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
