' Lets the user assign a hotkey to each of six player actions, writing every captured key straight
' into the action structs of the shared toolManager instance. On load, showAllHotKey renders each
' stored struct as text through showStructKey. Each key box's KeyDown handler rewrites both its
' own text, through showKeys, and its struct. Edits change the shared structs at once, and the
' cancel button does not restore them. Only submit and default re-register the hotkeys through
' mainFrame, always unregistering before registering.
Imports WebProgram
Imports TimeAndOpenBroweser

Namespace TimeRadio.SubWindows
Public Class defineKeyForm
	''' <summary>
	''' Every handler below mutates this instance's structs in place, so the stored keys change on
	''' each key press, before submit.
	''' </summary>
	Private toolMan As toolManager = toolManager.getInstance
	Public Sub New()

		' 此為設計工具所需的呼叫。
		InitializeComponent()

	End Sub
	''' <summary>
	''' Builds the text in the fixed order Ctrl, Alt, key name, e.g. Ctrl=True, Alt=False,
	''' key=Keys.P gives "Ctrl+P". It adds no forced "Alt+" because the handlers already store
	''' Alt=True for a bare key.
	''' </summary>
	Private Function showStructKey(ByVal hks As toolManager.hotKeyStruct) As String
		Dim haveHotKey As String = ""
		If hks.Ctrl = True Then
			haveHotKey = haveHotKey & "Ctrl+"
		End If
		If hks.Alt = True Then
			haveHotKey = haveHotKey & "Alt+"
		End If
		haveHotKey = haveHotKey & hks.key.ToString
		Return haveHotKey
	End Function

	''' <summary>
	''' Ctrl held with P gives "Ctrl+P". F5 alone gives "Alt+F5". A bare Ctrl press gives just
	''' "Ctrl+", because its key code is skipped below.
	''' </summary>
	Private Function showKeys(ByVal e As System.Windows.Forms.KeyEventArgs) As String
		Dim haveHotKey As String = ""
		'按下Ctrl就顯示Ctrl+....以此類推 
		If e.Control = True Then
			haveHotKey = haveHotKey & "Ctrl+"
		End If
		If e.Alt = True Then
			haveHotKey = haveHotKey & "Alt+"
		End If
		' Menu is the key code of Alt and ControlKey that of Ctrl. Skipping them keeps a lone
		' modifier from showing as "Ctrl+ControlKey".
		If e.KeyCode <> System.Windows.Forms.Keys.Menu _
		AndAlso e.KeyCode <> System.Windows.Forms.Keys.ControlKey Then
			'顯示所按下的按鈕
			haveHotKey = haveHotKey & e.KeyCode.ToString
		End If
		If haveHotKey.Contains("Ctrl") OrElse haveHotKey.Contains("Alt") Then
			Return haveHotKey
		Else
			'強制將個別單獨一個按鍵視為Alt+按鍵使用，以免干擾正常輸入
			Return "Alt+" & haveHotKey
		End If

	End Function
	''' <summary>
	''' The six key-box handlers below follow the same pattern. The pressed key and Ctrl are
	''' stored; with no modifier held, Alt is forced on, matching the "Alt+" shown by showKeys.
	''' </summary>
	Private Sub volDowntextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		volDowntextBox.Text = showKeys(e)
		' This runs on every key-down, including a bare Ctrl press, where the stored key becomes
		' Keys.ControlKey.
		toolMan.actionVolDown.key = e.KeyCode
		toolMan.actionVolDown.Ctrl = e.Control
		If e.Control = False AndAlso e.Alt = False Then
			toolMan.actionVolDown.Alt = True
		Else
			toolMan.actionVolDown.Alt = e.Alt
		End If

	End Sub
	Private Sub volUptextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		volUptextBox.Text = showKeys(e)
		toolMan.actionVolUp.key = e.KeyCode
		toolMan.actionVolUp.Ctrl = e.Control
		If e.Control = False AndAlso e.Alt = False Then
			toolMan.actionVolUp.Alt = True
		Else
			toolMan.actionVolUp.Alt = e.Alt
		End If
	End Sub
	Private Sub playtextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		playtextBox.Text = showKeys(e)
		toolMan.actionPlay.key = e.KeyCode
		toolMan.actionPlay.Ctrl = e.Control
		If e.Control = False AndAlso e.Alt = False Then
			toolMan.actionPlay.Alt = True
		Else
			toolMan.actionPlay.Alt = e.Alt
		End If
	End Sub

	Private Sub pausetextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		pausetextBox.Text = showKeys(e)
		toolMan.actionPause.key = e.KeyCode
		toolMan.actionPause.Ctrl = e.Control
		If e.Control = False AndAlso e.Alt = False Then
			toolMan.actionPause.Alt = True
		Else
			toolMan.actionPause.Alt = e.Alt
		End If
	End Sub

	Private Sub showTiptextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		showTiptextBox.Text = showKeys(e)
		toolMan.actionShowTip.key = e.KeyCode
		toolMan.actionShowTip.Ctrl = e.Control
		If e.Control = False AndAlso e.Alt = False Then
			toolMan.actionShowTip.Alt = True
		Else
			toolMan.actionShowTip.Alt = e.Alt
		End If
	End Sub

	Private Sub minMaxtextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		minMaxtextBox.Text = showKeys(e)
		toolMan.actionMinMax.key = e.KeyCode
		toolMan.actionMinMax.Ctrl = e.Control
		If e.Control = False AndAlso e.Alt = False Then
			toolMan.actionMinMax.Alt = True
		Else
			toolMan.actionMinMax.Alt = e.Alt
		End If
	End Sub

	Private Sub submitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' The old combinations are released first, so the edited structs can then be registered
		' without clashing with the previous registration.
		mainFrame.getInstance.unRegeditHotKey()
		mainFrame.getInstance.RegeditHotKey()
		mainFrame.getInstance.setMenuRegHotKey(True)

		' Setting DialogResult closes a form shown with ShowDialog and hands OK back to the
		' caller.
		DialogResult = System.Windows.Forms.DialogResult.OK
	End Sub

	Private Sub cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub defineKeyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
		showAllHotKey()
	End Sub
	Private Sub showAllHotKey()
		volDowntextBox.Text = showStructKey(toolMan.actionVolDown)
		volUptextBox.Text = showStructKey(toolMan.actionVolUp)
		playtextBox.Text = showStructKey(toolMan.actionPlay)
		pausetextBox.Text = showStructKey(toolMan.actionPause)
		showTiptextBox.Text = showStructKey(toolMan.actionShowTip)
		minMaxtextBox.Text = showStructKey(toolMan.actionMinMax)
	End Sub

	''' <summary>
	''' Restores the default structs, redraws all six boxes and re-registers them. It still returns
	''' Cancel and does not call setMenuRegHotKey.
	''' </summary>
	Private Sub defaultButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		toolMan.initialDefaultHotKeyStruct()
		showAllHotKey()
		mainFrame.getInstance.unRegeditHotKey()
		mainFrame.getInstance.RegeditHotKey()
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub
End Class
End Namespace
