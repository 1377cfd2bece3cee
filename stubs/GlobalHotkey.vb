' Stand-in for JLib.Hotkey.GlobalHotkey, an outside library that registers system-wide hotkeys.
' A desktop-wide grab belongs to the host; this stand-in watches the program's own key messages and
' raises Pressed when its key combination is pressed while the program has the keyboard.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace JLib.Hotkey
    Public Class GlobalHotkey
        Implements IMessageFilter

        Private Const WM_KEYDOWN As Integer = &H100
        Private Const WM_SYSKEYDOWN As Integer = &H104
        Private ReadOnly combination As Keys

        Public Event Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)

        Public Sub New(ByVal key As Keys, ByVal shift As Boolean, ByVal control As Boolean, ByVal alt As Boolean, ByVal windows As Boolean)
            combination = key
            If shift Then combination = combination Or Keys.Shift
            If control Then combination = combination Or Keys.Control
            If alt Then combination = combination Or Keys.Alt
            ' The Windows key is no modifier a WinForms key message carries; it is not watched.
        End Sub

        Public Sub Register(ByVal windowControl As Control)
            Application.AddMessageFilter(Me)
        End Sub

        Public Sub Unregister()
            Application.RemoveMessageFilter(Me)
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
            Dim key As Keys = CType(m.WParam.ToInt32() And &HFFFF, Keys)
            If (key Or Control.ModifierKeys) <> combination Then Return False
            Dim e As New HandledEventArgs(True)
            RaiseEvent Pressed(Me, e)
            Return e.Handled
        End Function
    End Class
End Namespace
