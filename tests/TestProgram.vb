' Test helper: starts the program as its Sub Main does, on a UI thread of its own, with its
' settings in a folder of the test run, and reaches the window's controls the way clicks do.
Imports System.Reflection
Imports System.Threading
Imports TimeAndOpenBroweser

Public Module TestProgram
    ''' <summary>
    ''' The test run's HOME, where Mono keeps the user's registry: the README's test command makes
    ''' it a new temporary folder, so no test touches a real user's settings.
    ''' </summary>
    Public ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    ''' <summary>The folder the web stand-in serves as http://HOST/PATH.</summary>
    Public ReadOnly Web As String = IO.Path.Combine(Home, "web")
    ''' <summary>The file the test's own IExplore.exe, first on PATH, writes each URL to.</summary>
    Public ReadOnly Browsed As String = IO.Path.Combine(Home, "browsed.txt")
    ''' <summary>The station box as the start left it, before any test acted.</summary>
    Public StartStations As String()
    Public StartSelected As String
    Private ReadOnly Gate As New Object()
    Private ReadOnly Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' The main window, started once per test run through Program.Main; its Load ends by
    ''' registering the hotkeys, which are on by default.
    ''' </summary>
    Public Function Frame() As mainFrame
        SyncLock Gate
            If GetField(GetType(mainFrame), "instance") Is Nothing Then
                If Not Home.StartsWith(IO.Path.GetTempPath().TrimEnd("/"c)) Then Throw New InvalidOperationException("Run the tests with HOME set to a new temporary folder, as the README says.")
                Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(Home, "machine"))
                Dim bin As String = IO.Path.Combine(Home, "bin")
                IO.Directory.CreateDirectory(bin)
                IO.File.WriteAllText(IO.Path.Combine(bin, "IExplore.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & Browsed & "'" & vbLf)
                Process.Start("chmod", "+x " & IO.Path.Combine(bin, "IExplore.exe")).WaitForExit()
                Dim stubs As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "path"))
                Environment.SetEnvironmentVariable("PATH", bin & IO.Path.PathSeparator & stubs & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
                Dim server As New WebServer(Web, 0)
                server.Start()
                Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & server.Port.ToString())
                Dim ui As New Thread(AddressOf Program.Main)
                ui.IsBackground = True
                ui.SetApartmentState(ApartmentState.STA)
                ui.Start()
                WaitFor(Function() GetField(GetType(mainFrame), "instance") IsNot Nothing AndAlso mainFrame.getInstance.key_volDown IsNot Nothing)
                ' The start's one-shot update checks ask the web stand-in shortly after the window
                ' opens; they are left to end before a test serves the files they read.
                WaitFor(Function() Not CType(GetField(mainFrame.getInstance, "checkVersionTimer"), Timers.Timer).Enabled AndAlso Not CType(GetField(mainFrame.getInstance, "checkRadioVersionTimer"), Timers.Timer).Enabled)
                Thread.Sleep(2000)
                StartStations = OnUI(Function() CType(GetField(mainFrame.getInstance, "comboBox1"), ComboBox).Items.Cast(Of String)().ToArray())
                StartSelected = OnUI(Function() CType(GetField(mainFrame.getInstance, "comboBox1"), ComboBox).SelectedItem.ToString())
            End If
        End SyncLock
        Return mainFrame.getInstance
    End Function

    ''' <summary>Puts a page at http://HOST/PATH of the web stand-in; Nothing takes it away.</summary>
    Public Sub Serve(ByVal url As String, ByVal page As String, Optional ByVal encoding As String = "utf-8")
        Dim target As New Uri(url)
        Dim file As String = IO.Path.Combine(Web, target.Host, target.AbsolutePath.TrimStart("/"c))
        If target.AbsolutePath = "/" Then file = IO.Path.Combine(file, "index.html")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        If page Is Nothing Then
            IO.File.Delete(file)
        Else
            IO.File.WriteAllText(file, page, System.Text.Encoding.GetEncoding(encoding))
        End If
    End Sub

    Public Function GetField(ByVal owner As Object, ByVal name As String) As Object
        Dim t As Type = If(TypeOf owner Is Type, DirectCast(owner, Type), owner.GetType())
        Dim target As Object = If(TypeOf owner Is Type, Nothing, owner)
        If t.GetField(name, Flags) Is Nothing Then Return t.GetProperty(name, Flags).GetValue(target)
        Return t.GetField(name, Flags).GetValue(target)
    End Function

    Public Sub SetField(ByVal owner As Object, ByVal name As String, ByVal value As Object)
        owner.GetType().GetField(name, Flags).SetValue(owner, value)
    End Sub

    Public Function CallPrivate(ByVal owner As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return owner.GetType().GetMethod(name, Flags).Invoke(owner, args)
    End Function

    ''' <summary>The URL the browser is opened with while the action runs.</summary>
    Public Function BrowserUrl(ByVal action As Action) As String
        IO.File.Delete(Browsed)
        action()
        WaitFor(Function() IO.File.Exists(Browsed) AndAlso IO.File.ReadAllText(Browsed).EndsWith(vbLf))
        Return IO.File.ReadAllText(Browsed).TrimEnd()
    End Function

    <Runtime.InteropServices.DllImport("libc")>
    Private Function dup(ByVal fd As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libc")>
    Private Function dup2(ByVal oldFd As Integer, ByVal newFd As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libc", CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Private Function open(ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libc")>
    Private Function close(ByVal fd As Integer) As Integer
    End Function

    ''' <summary>What native code, such as the Messenger stand-in, prints while the action runs.</summary>
    Public Function NativeOutput(ByVal action As Action) As String
        Dim file As String = IO.Path.Combine(Home, "stdout.txt")
        Dim saved As Integer = dup(1)
        Dim fd As Integer = open(file, &H241, &O644)
        dup2(fd, 1)
        close(fd)
        Try
            action()
        Finally
            dup2(saved, 1)
            close(saved)
        End Try
        Return IO.File.ReadAllText(file)
    End Function

    ''' <summary>Runs the action on the window's UI thread.</summary>
    Public Sub OnUI(ByVal action As Action)
        Frame().Invoke(action)
    End Sub

    Public Function OnUI(Of T)(ByVal f As Func(Of T)) As T
        Return DirectCast(Frame().Invoke(f), T)
    End Function

    ''' <summary>Clicks the control or menu item of that field name, in the main window or the one given.</summary>
    Public Sub Click(ByVal name As String, Optional ByVal window As Form = Nothing)
        OnUI(Sub() CallPrivate(GetField(If(window, Frame()), name), "OnClick", EventArgs.Empty))
    End Sub

    ''' <summary>Chooses the station in the station box as a user's pick does.</summary>
    Public Sub Choose(ByVal station As String)
        OnUI(Sub()
                 Dim box As ComboBox = GetField(Frame(), "comboBox1")
                 box.SelectedItem = station
                 CallPrivate(Frame(), "comboBox1_SelectionChangeCommitted", box, EventArgs.Empty)
             End Sub)
    End Sub

    Public Function Text(ByVal name As String) As String
        Return OnUI(Function() CStr(GetField(Frame(), name).Text))
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("condition not met")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Starts the action on the UI thread and hands each modal window it opens, in turn, to the
    ''' next answer, which reads it and closes it; then waits for the action to end.
    ''' </summary>
    Public Sub WithDialog(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)())
        Dim seen As New List(Of Form)(OnUI(Function() Application.OpenForms.Cast(Of Form)().ToArray()))
        Dim result As IAsyncResult = Frame().BeginInvoke(action)
        For Each answer As Action(Of Form) In answers
            Dim dialog As Form = Nothing
            WaitFor(Function()
                        dialog = OnUI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not seen.Contains(f) AndAlso Not TypeOf f Is tipForm))
                        Return dialog IsNot Nothing
                    End Function)
            seen.Add(dialog)
            OnUI(Sub() answer(dialog))
        Next
        If Not result.AsyncWaitHandle.WaitOne(20000) Then Throw New TimeoutException("the action still waits on a window")
        Frame().EndInvoke(result)
    End Sub

    ''' <summary>The message a message box shows, with its title.</summary>
    Public Function MessageOf(ByVal box As Form) As String
        Dim texts As New List(Of String) From {box.Text}
        For Each f As FieldInfo In box.GetType().GetFields(Flags)
            If f.FieldType Is GetType(String) Then texts.Add(CStr(f.GetValue(box)))
        Next
        Return String.Join(vbLf, texts)
    End Function

    ''' <summary>Clicks the button of that text in a dialog.</summary>
    Public Sub Press(ByVal box As Form, ByVal buttonText As String)
        For Each c As Control In box.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = buttonText Then
                DirectCast(c, Button).PerformClick()
                Return
            End If
        Next
        Throw New ArgumentException("no button " & buttonText & " in " & MessageOf(box))
    End Sub

    ''' <summary>An answer that types the text into an input box and presses OK.</summary>
    Public Function Typing(ByVal text As String) As Action(Of Form)
        Return Sub(box)
                   box.Controls.OfType(Of TextBox)().First().Text = text
                   Press(box, "OK")
               End Sub
    End Function

    ''' <summary>An answer that presses the button of that text.</summary>
    Public Function Pressing(ByVal buttonText As String) As Action(Of Form)
        Return Sub(box) Press(box, buttonText)
    End Function

    ''' <summary>An answer that keeps the message of a box in the list and closes the box.</summary>
    Public Function Reading(ByVal messages As List(Of String)) As Action(Of Form)
        Return Sub(box)
                   messages.Add(MessageOf(box))
                   box.Close()
               End Sub
    End Function

    ''' <summary>The open window of that title.</summary>
    Public Function Window(ByVal title As String) As Form
        Return OnUI(Function() Application.OpenForms.Cast(Of Form)().First(Function(f) f.Visible AndAlso f.Text = title))
    End Function
End Module
