' Entry of the stand-in programs: "serve FOLDER PORT" runs the local web stand-in; "regedit ARGS"
' and "cmd" stand in for regedit.exe and cmd.exe (see RegistryTools.vb).
Module StubMain
    Function Main(ByVal args As String()) As Integer
        Select Case args(0)
            Case "serve"
                Dim server As New WebServer(args(1), Integer.Parse(args(2)))
                Console.WriteLine("serving " & args(1) & " on 127.0.0.1:" & server.Port.ToString())
                server.Serve()
            Case "regedit"
                Return RegistryTools.Regedit(args.Skip(1).ToArray())
            Case "cmd"
                Return RegistryTools.Cmd()
        End Select
        Return 0
    End Function
End Module
