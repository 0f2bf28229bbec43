''' <summary>
''' Drives an embedded Windows Media Player control (WMP1) from buttons that open a file, play,
''' pause, stop, skip 5 seconds either way and show an about box. Each handler reads the control's
''' playState first, so clicks act only in states where the action changes something and otherwise
''' show a notice or do nothing.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Filter = "Video Files|*.mp4;*.avi;*.mkv;*.wmv|All Files|*.*"

        ' Only a confirmed pick loads media; Cancel leaves whatever is loaded untouched.
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            WMP1.URL = openFileDialog.FileName
            WMP1.Ctlcontrols.play()
        End If
        ' Dispose runs whether or not a file was chosen.
        openFileDialog.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Any state other than playing, including paused or stopped, leads to play.
        If WMP1.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
            WMP1.Ctlcontrols.play()
        Else
            MessageBox.Show("The video is already playing.")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If WMP1.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            WMP1.Ctlcontrols.pause()
        Else
            MessageBox.Show("The video is already paused.")
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim aboutText As String = "WMP Revamped is an open-source media player that aims to provide an enhanced user experience and additional features compared to the original Windows Media Player."
        MessageBox.Show(aboutText, "About WMP Revamped", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Stop is only sent from playing or paused; any other state shows the notice.
        If WMP1.playState = WMPLib.WMPPlayState.wmppsPlaying OrElse WMP1.playState = WMPLib.WMPPlayState.wmppsPaused Then
            WMP1.Ctlcontrols.stop()
        Else
            MessageBox.Show("The video is already stopped.")
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Seeking applies only while playing or paused; in other states the click does nothing.
        If WMP1.playState = WMPLib.WMPPlayState.wmppsPlaying OrElse WMP1.playState = WMPLib.WMPPlayState.wmppsPaused Then
            Dim currentPosition As Double = WMP1.Ctlcontrols.currentPosition
            currentPosition -= 5 ' Rewind by 5 seconds
            ' At 3.2 seconds, 3.2 - 5 gives -1.8, which is clamped to 0 so playback jumps to the
            ' start.
            If currentPosition < 0 Then
                currentPosition = 0
            End If
            WMP1.Ctlcontrols.currentPosition = currentPosition
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Same guard as rewind; for example, 12.0 seconds becomes 17.0.
        If WMP1.playState = WMPLib.WMPPlayState.wmppsPlaying OrElse WMP1.playState = WMPLib.WMPPlayState.wmppsPaused Then
            Dim currentPosition As Double = WMP1.Ctlcontrols.currentPosition
            currentPosition += 5 ' Fast-forward by 5 seconds
            WMP1.Ctlcontrols.currentPosition = currentPosition
        End If
    End Sub

End Class
