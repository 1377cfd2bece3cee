' Stand-in for the Windows Media Player control (AxWMPLib.AxWindowsMediaPlayer and WMPLib), which
' these machines lack. It plays no sound: it keeps the play state, the position clock since the URL
' was set, the volume (0..100 as the real player keeps it) and the media attributes.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace WMPLib
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsScanForward = 4
        wmppsScanReverse = 5
        wmppsBuffering = 6
        wmppsWaiting = 7
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
        wmppsReconnecting = 11
        wmppsLast = 12
    End Enum

    Public Class WMPControls
        Friend state As WMPPlayState = WMPPlayState.wmppsUndefined
        Friend started As Date

        ''' <summary>
        ''' Only the state changes here; there is no play or pause method as the real controls have.
        ''' </summary>
        Public Sub [stop]()
            state = WMPPlayState.wmppsStopped
        End Sub

        Public ReadOnly Property currentPositionString() As String
            Get
                If state <> WMPPlayState.wmppsPlaying Then Return ""
                Dim t As TimeSpan = Date.Now - started
                Return String.Format("{0:00}:{1:00}", Math.Floor(t.TotalMinutes), t.Seconds)
            End Get
        End Property
    End Class

    Public Class WMPSettings
        Private _volume As Integer = 50

        Public Property volume() As Integer
            Get
                Return _volume
            End Get
            Set(ByVal value As Integer)
                _volume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property
    End Class

    Public Class WMPNetwork
        ''' <summary>Nothing is streamed, so the buffer is always full.</summary>
        Public ReadOnly Property bufferingProgress() As Integer
            Get
                Return 100
            End Get
        End Property
    End Class

    Public Class WMPMedia
        Private info As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Function getItemInfo(ByVal name As String) As String
            Dim value As String = Nothing
            If info.TryGetValue(name, value) Then Return value
            Return ""
        End Function

        Public Sub setItemInfo(ByVal name As String, ByVal value As String)
            info(name) = value
        End Sub
    End Class
End Namespace

Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private _url As String = ""
        Public ReadOnly Ctlcontrols As New WMPLib.WMPControls()
        Public ReadOnly settings As New WMPLib.WMPSettings()
        Public ReadOnly network As New WMPLib.WMPNetwork()
        Public Property currentMedia As New WMPLib.WMPMedia()
        Public Property OcxState As AxHost.State

        ''' <summary>Setting the URL opens new media and starts playing it.</summary>
        Public Property URL() As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                _url = value
                ' The new media starts with no attributes, while the real player fills them from
                ' the stream; here only setItemInfo fills them.
                currentMedia = New WMPLib.WMPMedia()
                Ctlcontrols.started = Date.Now
                ' Playing starts at once, with no transitioning or buffering state before it as
                ' the real control has.
                Ctlcontrols.state = WMPLib.WMPPlayState.wmppsPlaying
            End Set
        End Property

        Public ReadOnly Property playState() As WMPLib.WMPPlayState
            Get
                Return Ctlcontrols.state
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
