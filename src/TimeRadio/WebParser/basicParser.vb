' Base for station-info parsers: each updateInfo fills and returns the shared two-element
' infoString array (indices 0 and 1), using the 20000 ms request timeout.
Namespace TimeRadio.WebParser
MustInherit Class basicParser
    Protected webRequestTimeOut As Integer = 20000
    Public infoString() As String = New String(1) {}

    Public MustOverride Function updateInfo() As String()
End Class
End Namespace
