' Stand-ins for the Windows programs regedit.exe, cmd.exe and REG, which these machines lack,
' written against Mono's own registry. Called forms only: "regedit /e FILE KEY" exports a key's
' values to a .reg text file, "regedit FILE" imports one, "REG COPY SRC DST /f" copies a key, and
' cmd reads such lines from its input until "exit".
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Public Module RegistryTools
    ''' <summary>Opens HKEY_CURRENT_USER\... or HKEY_LOCAL_MACHINE\... as Windows names them.</summary>
    Private Function OpenKey(ByVal name As String, ByVal create As Boolean) As RegistryKey
        Dim parts As String() = name.TrimEnd("\"c).Split({"\"c}, 2)
        Dim root As RegistryKey
        ' Only these two roots are known here, while regedit and REG also take HKEY_CLASSES_ROOT,
        ' HKEY_USERS and HKEY_CURRENT_CONFIG.
        Select Case parts(0).ToUpperInvariant()
            Case "HKEY_CURRENT_USER", "HKCU"
                root = Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE", "HKLM"
                root = Registry.LocalMachine
            Case Else
                Throw New ArgumentException("Invalid key name: " & name)
        End Select
        If parts.Length = 1 Then Return root
        Return If(create, root.CreateSubKey(parts(1)), root.OpenSubKey(parts(1)))
    End Function

    Public Function Regedit(ByVal args As String()) As Integer
        ' Here the export writes only the named key's own values, while regedit also writes every
        ' subkey beneath it.
        If args.Length = 3 AndAlso args(0).ToLowerInvariant() = "/e" Then
            Using key As RegistryKey = OpenKey(args(2), False)
                If key Is Nothing Then Return Fail("Cannot export " & args(2) & ": the key does not exist.")
                Dim reg As New StringBuilder("Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf)
                reg.Append("[" & key.Name & "]" & vbCrLf)
                For Each name As String In key.GetValueNames()
                    reg.Append("""" & Escape(name) & """=" & Format(key.GetValue(name), key.GetValueKind(name)) & vbCrLf)
                Next
                File.WriteAllText(args(1), reg.ToString(), Encoding.Unicode)
            End Using
            Return 0
        End If
        If args.Length = 1 Then Return Import(args(0))
        Return Fail("Usage: regedit /e FILE KEY | regedit FILE")
    End Function

    Private Function Format(ByVal value As Object, ByVal kind As RegistryValueKind) As String
        Select Case kind
            Case RegistryValueKind.DWord
                Return "dword:" & CInt(value).ToString("x8")
            Case RegistryValueKind.Binary
                Return "hex:" & String.Join(",", DirectCast(value, Byte()).Select(Function(b) b.ToString("x2")))
            ' Every kind other than DWord and Binary is written as a quoted string here, while
            ' regedit writes expandable, multi-string and QWord values as hex(2), hex(7) and
            ' hex(b).
            Case Else
                Return """" & Escape(value.ToString()) & """"
        End Select
    End Function

    Private Function Escape(ByVal text As String) As String
        Return text.Replace("\", "\\").Replace("""", "\""")
    End Function

    Private Function Unescape(ByVal text As String) As String
        Return text.Replace("\""", """").Replace("\\", "\")
    End Function

    Private Function Import(ByVal file As String) As Integer
        If Not IO.File.Exists(file) Then Return Fail("Cannot import " & file & ": the file does not exist.")
        Dim key As RegistryKey = Nothing
        ' Only quoted value names are read, so regedit's @ lines for a key's default value are
        ' skipped here.
        Dim valueLine As New Regex("^""((?:[^""\\]|\\.)*)""=(.*)$")
        For Each line As String In IO.File.ReadAllLines(file).Select(Function(l) l.Trim())
            Dim m As Match = valueLine.Match(line)
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                If key IsNot Nothing Then key.Close()
                key = OpenKey(line.Trim("["c, "]"c), True)
            ElseIf m.Success AndAlso key IsNot Nothing Then
                Dim name As String = Unescape(m.Groups(1).Value)
                Dim data As String = m.Groups(2).Value
                If data.StartsWith("dword:") Then
                    key.SetValue(name, Convert.ToInt32(data.Substring(6), 16), RegistryValueKind.DWord)
                ElseIf data.StartsWith("hex:") Then
                    Dim bytes As Byte() = data.Substring(4).Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(h) Convert.ToByte(h.Trim(), 16)).ToArray()
                    key.SetValue(name, bytes, RegistryValueKind.Binary)
                Else
                    key.SetValue(name, Unescape(data.Trim("""")))
                End If
            End If
        Next
        If key IsNot Nothing Then key.Close()
        Return 0
    End Function

    Public Function Reg(ByVal args As String()) As Integer
        ' Here /f and any other switch are ignored and subkeys are always copied, while REG COPY
        ' copies subkeys only with /s.
        If args.Length < 3 OrElse args(0).ToUpperInvariant() <> "COPY" Then Return Fail("Usage: REG COPY SRC DST /f")
        Using source As RegistryKey = OpenKey(args(1), False)
            If source Is Nothing Then Return Fail("ERROR: The system was unable to find the specified registry key or value.")
            Using target As RegistryKey = OpenKey(args(2), True)
                Copy(source, target)
            End Using
        End Using
        Console.WriteLine("The operation completed successfully.")
        Return 0
    End Function

    Private Sub Copy(ByVal source As RegistryKey, ByVal target As RegistryKey)
        For Each name As String In source.GetValueNames()
            target.SetValue(name, source.GetValue(name), source.GetValueKind(name))
        Next
        For Each name As String In source.GetSubKeyNames()
            Using child As RegistryKey = source.OpenSubKey(name), childCopy As RegistryKey = target.CreateSubKey(name)
                Copy(child, childCopy)
            End Using
        Next
    End Sub

    ''' <summary>Runs the regedit and REG lines of its input until "exit".</summary>
    Public Function Cmd() As Integer
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing AndAlso line.Trim().ToLowerInvariant() <> "exit"
            Dim words As String() = Regex.Matches(line, "(""[^""]*""|\S)+").Cast(Of Match)().Select(Function(w) w.Value.Replace("""", "")).ToArray()
            If words.Length > 0 Then
                Select Case words(0).ToLowerInvariant()
                    Case "regedit", "regedit.exe"
                        Regedit(words.Skip(1).ToArray())
                    Case "reg", "reg.exe"
                        Reg(words.Skip(1).ToArray())
                    Case Else
                        Console.WriteLine("'" & words(0) & "' is not recognized as a command.")
                End Select
            End If
            line = Console.ReadLine()
        Loop
        Return 0
    End Function

    Private Function Fail(ByVal message As String) As Integer
        Console.Error.WriteLine(message)
        Return 1
    End Function
End Module
