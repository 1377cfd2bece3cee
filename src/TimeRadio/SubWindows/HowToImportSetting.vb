Namespace TimeRadio.SubWindows
''' <summary>
''' A window with no behaviour of its own: the constructor only builds its controls.
''' </summary>
Public Class HowToImportSetting
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
