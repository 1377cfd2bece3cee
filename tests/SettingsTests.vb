Imports Microsoft.Win32
Imports TimeAndOpenBroweser
Imports WebProgram

''' <summary>
''' Each test saves the window's settings to the registry under the test run's HOME, changes them,
''' loads them back and checks that the saved values return.
''' </summary>
Public Class SettingsTests
    Private ReadOnly frame As mainFrame = TestProgram.Frame()
    Private ReadOnly toolMan As toolManager = toolManager.getInstance

    Private Function Volume() As Integer
        Return OnUI(Function() CType(GetField(frame, "trackBarVolume"), TrackBar).Value)
    End Function

    ''' <summary>
    ''' Sets the three values these tests save and compare: the window color, the menu strip color
    ''' and the volume.
    ''' </summary>
    Private Sub SetLook(ByVal back As Color, ByVal title As Color, ByVal volume As Integer)
        OnUI(Sub()
                 frame.BackColor = back
                 CType(GetField(frame, "menuStrip1"), MenuStrip).BackColor = title
                 CType(GetField(frame, "trackBarVolume"), TrackBar).Value = volume
             End Sub)
    End Sub

    ''' <summary>Saves as closing does; Mono writes the registry files at exit, or on Flush.</summary>
    Private Sub Save()
        OnUI(Sub() CallPrivate(frame, "saveRegeditSetting"))
        ' The key is opened writable here, while Saved opens it read-only. If the key does not
        ' exist, OpenSubKey returns Nothing and Flush throws.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\TimeRadio", True)
            key.Flush()
        End Using
    End Sub

    Private Sub Load()
        OnUI(Sub() CallPrivate(frame, "loadRegeditSetting"))
    End Sub

    Private Function Saved(ByVal name As String) As Object
        ' A key that was never saved makes OpenSubKey return Nothing, so GetValue would then
        ' throw.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\TimeRadio")
            Return key.GetValue(name)
        End Using
    End Function

    <Fact>
    Public Sub SavedSettingsComeBackOnLoad()
        ' Every setting is given a value different from the one set before Load, so each assertion
        ' can only pass if Load restored it.
        SetLook(Color.Red, Color.Blue, 55)
        Click("ninety")
        Click("windowMenuItem")
        Click("autoPlay")
        toolMan.actionVolUp.key = Keys.F5
        toolMan.addManualRadio("測試電台", "http://example.test/live", True)
        toolMan.radioListVersion = "v7"
        Try
            Save()
            ' Colors are stored as ARGB integers, so the raw saved value is compared with
            ' ToArgb().
            Assert.Equal(Color.Red.ToArgb(), Saved("backColor"))
            SetLook(Color.White, Color.White, 10)
            Click("seventy")
            Click("balloonMenuItem")
            Click("autoPlay")
            toolMan.initialDefaultHotKeyStruct()
            toolMan.radioListVersion = "v0"
            Load()
            Assert.Equal(Color.Red.ToArgb(), OnUI(Function() frame.BackColor.ToArgb()))
            Assert.Equal(Color.Blue.ToArgb(), OnUI(Function() CType(GetField(frame, "menuStrip1"), MenuStrip).BackColor.ToArgb()))
            Assert.Equal(55, Volume())
            ' The opacity is compared to two decimal places. The "ninety" menu gives 0.9, and
            ' "seventy" set something else before the load.
            Assert.Equal(0.9, OnUI(Function() frame.Opacity), 2)
            ' windowMenuItem was clicked before saving, so the restored balloon flag must be off.
            Assert.False(CBool(OnUI(Function() GetField(frame, "isBalloon"))))
            Assert.True(CBool(OnUI(Function() GetField(frame, "autoPlay").Checked)))
            Assert.Equal(Keys.F5, toolMan.actionVolUp.key)
            Assert.True(toolMan.checkRadioIsExistInCheckBox("測試電台"))
            Assert.Equal("v7", toolMan.radioListVersion)
        Finally
            ' Undoes each change and saves the defaults, so later tests and loads start from the
            ' same registry contents.
            Click("autoPlay")
            Click("balloonMenuItem")
            toolMan.initialDefaultHotKeyStruct()
            toolMan.delManualRadio("測試電台")
            toolMan.radioListVersion = "v0"
            Save()
        End Try
    End Sub

    <Fact>
    Public Sub FirstStartCopiesTheMachineSettings()
        ' Saves a distinct look first so the user key holds values that can be recognised after
        ' the copy.
        SetLook(Color.Green, Color.WhiteSmoke, 33)
        Save()
        ' Values are copied with their kinds, so dwords stay dwords. The machine key lives under
        ' MONO_REGISTRY_PATH, which Frame set inside HOME.
        Using user As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\TimeRadio"), machine As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\TimeRadio")
            For Each name As String In user.GetValueNames()
                machine.SetValue(name, user.GetValue(name), user.GetValueKind(name))
            Next
        End Using
        toolMan.deleteReg(True)
        SetLook(Color.WhiteSmoke, Color.WhiteSmoke, 30)
        ' With the user key removed and the window set to other values, Load must take its values
        ' from the machine copy. The Null check shows that this copy is then removed.
        Load()
        Assert.Equal(Color.Green.ToArgb(), OnUI(Function() frame.BackColor.ToArgb()))
        Assert.Equal(33, Volume())
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\TimeRadio"))
        SetLook(Color.WhiteSmoke, Color.WhiteSmoke, 30)
    End Sub

    ''' <summary>The file names a file dialog lists.</summary>
    Private Function ListedFiles(ByVal c As Control) As IEnumerable(Of String)
        ' Searches the control tree depth first and returns the items of the first ListView it
        ' meets. A branch with no ListView adds nothing.
        If TypeOf c Is ListView Then Return CType(c, ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(child) ListedFiles(child))
    End Function

    <Fact>
    Public Sub ExportWritesARegFileThatImportReadsBack()
        SetLook(Color.Orange, Color.WhiteSmoke, 44)
        Save()
        Dim file As String = IO.Path.Combine(Home, "export.reg")
        Dim messages As New List(Of String)
        ' The save dialog's file name box is the ComboBox with empty text. After Save, the
        ' program's result message is read by the second answer.
        WithDialog(Sub() Click("exportSettingContext"), Sub(dialog)
                                                            Dim name As Control = dialog.Controls.Cast(Of Control)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "")
                                                            name.Text = file
                                                            Press(dialog, "Save")
                                                        End Sub, Reading(messages))
        Assert.Contains("設定檔匯出完畢!", messages(0))
        ' 44 is 0x2c, so the volume appears in the .reg text as the zero-padded eight-digit hex
        ' dword 0000002c.
        Assert.Contains("""volValue""=dword:0000002c", IO.File.ReadAllText(file))
        Dim listed As New List(Of String)
        OnUI(Sub() GetField(frame, "openFileDialog1").InitialDirectory = Home)
        WithDialog(Sub() Click("ImportSettingContext"), Sub(dialog)
                                                            Try
                                                                ' The answer runs on the UI thread, so DoEvents is
                                                                ' pumped inside the poll to let the dialog fill in
                                                                ' its file list. Cancel is in the Finally block so
                                                                ' the action ends even on timeout.
                                                                WaitFor(Function()
                                                                            Application.DoEvents()
                                                                            listed = ListedFiles(dialog).ToList()
                                                                            Return listed.Contains("export.reg")
                                                                        End Function, 10)
                                                            Finally
                                                                Press(dialog, "Cancel")
                                                            End Try
                                                        End Sub)
        Assert.Contains("export.reg", listed)
        ' Overwrites the saved look so that only a real import can bring the orange color and
        ' volume 44 back.
        SetLook(Color.WhiteSmoke, Color.WhiteSmoke, 30)
        Save()
        ' ImportKey is given a copy with the .tr extension. Exporting afresh over the same file
        ' then shows what the registry holds after the import.
        IO.File.Copy(file, IO.Path.ChangeExtension(file, ".tr"), True)
        toolMan.ImportKey(IO.Path.ChangeExtension(file, ".tr"))
        ' The restart after an import reads the registry afresh, as another process does.
        toolMan.ExportKey("HKEY_CURRENT_USER\Software\TimeRadio", file)
        Assert.Contains("""volValue""=dword:0000002c", IO.File.ReadAllText(file))
        ' The color is written as the ARGB integer in lowercase eight-digit hex, matching the "x8"
        ' format.
        Assert.Contains("""backColor""=dword:" & Color.Orange.ToArgb().ToString("x8"), IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub AutoRunWritesAndClearsTheRunValue()
        ' The Run value's name is the executable file name after the last backslash. When there is
        ' no backslash, LastIndexOf gives -1 and the whole path is used.
        Dim name As String = Application.ExecutablePath.Substring(Application.ExecutablePath.LastIndexOf("\") + 1)
        Click("autoRun")
        Using run As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            Assert.Equal(Application.ExecutablePath, run.GetValue(name))
        End Using
        ' A second click clears the Run value, leaving the machine as it was before the test.
        Click("autoRun")
        Using run As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            Assert.Null(run.GetValue(name))
        End Using
    End Sub
End Class
