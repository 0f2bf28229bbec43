' Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer): there is no COM
' and no wmp.dll here. It keeps the file, the play state and the position for real, and shows them as
' text in its own area in place of the video that it cannot render.
Imports System.Windows.Forms
Imports WMPLib

Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Label
        Implements System.ComponentModel.ISupportInitialize

        Private _url As String = ""
        Private _playState As WMPPlayState = WMPPlayState.wmppsUndefined
        Private _position As Double

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
            BackColor = System.Drawing.Color.Black
            ForeColor = System.Drawing.Color.White
            TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            SetState(_playState, 0)
        End Sub

        Public Property OcxState As AxHost.State

        Public ReadOnly Property Ctlcontrols As PlayerControls

        Public ReadOnly Property playState As WMPPlayState
            Get
                Return _playState
            End Get
        End Property

        ' A newly set file is loaded stopped, at its start.
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(value As String)
                _url = value
                SetState(WMPPlayState.wmppsStopped, 0)
            End Set
        End Property

        Private Sub SetState(state As WMPPlayState, position As Double)
            _playState = state
            _position = position
            Text = "File: " & _url & vbCrLf & "State: " & state.ToString().Substring(5) & vbCrLf &
                "Position: " & position & " s"
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Class PlayerControls
            Private ReadOnly _player As AxWindowsMediaPlayer

            Friend Sub New(player As AxWindowsMediaPlayer)
                _player = player
            End Sub

            Public Property currentPosition As Double
                Get
                    Return _player._position
                End Get
                Set(value As Double)
                    _player.SetState(_player._playState, value)
                End Set
            End Property

            ' Play does nothing while no file is set.
            Public Sub play()
                If _player._url <> "" Then _player.SetState(WMPPlayState.wmppsPlaying, _player._position)
            End Sub

            Public Sub pause()
                If _player._playState = WMPPlayState.wmppsPlaying Then _player.SetState(WMPPlayState.wmppsPaused, _player._position)
            End Sub

            Public Sub [stop]()
                If _player._url <> "" Then _player.SetState(WMPPlayState.wmppsStopped, 0)
            End Sub
        End Class
    End Class

End Namespace
