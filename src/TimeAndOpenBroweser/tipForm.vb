' Keeps one tip window, placed near the bottom-right corner of the primary screen, that shows the
' current title and artist. When its label is clicked, it passes mainFrame's song info to
' toolMan's searchNowPlaying. Closing only hides it, so getInstance keeps returning the same form.
Imports TimeRadio.WebParser
Imports System.ComponentModel
Namespace TimeAndOpenBroweser
Public Class tipForm


    Dim Sheight As Double = Screen.PrimaryScreen.Bounds.Height
    Dim Swidth As Double = Screen.PrimaryScreen.Bounds.Width
    Dim toolMan As WebProgram.toolManager = WebProgram.toolManager.getInstance

    Private Shared instance As tipForm

    Public Shared ReadOnly Property getInstance() As tipForm
        Get
            If instance Is Nothing Then
                instance = New tipForm()
            End If
            Return tipForm.instance
        End Get
    End Property

    Private Sub New()
        MyBase.New()
        InitializeComponent()


        Dim tipLocation As New Point(100, 100)
        ' Offsets keep the form clear of the screen edges; a 1080-high screen and a 200-high form
        ' give Y = 1080 - 200 - 35 = 845.
        tipLocation.Y = CInt(Sheight) - Me.Height - 35
        tipLocation.X = CInt(Swidth) - Me.Width - 10

        Me.Location = tipLocation

    End Sub


    Public Sub setTipFormText(ByVal str() As String)
        ' str needs at least two elements, and elements 0 and 1 are joined with a space.
        tipLabel.Text = "TimeRadio正在播放: " & vbNewLine & vbLf & str(0) + " " + str(1)

    End Sub

    Private Sub tipLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipLabel.Click
        toolMan.searchNowPlaying(mainFrame.getInstance.getSongInfo())
    End Sub


    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cancelling the close hides the form without disposing it, so the shared instance stays
        ' usable.
        e.Cancel = True
        Me.Visible = False

    End Sub

    Private Sub tipForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
