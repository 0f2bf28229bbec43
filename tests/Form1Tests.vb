Imports System.IO
Imports System.Windows.Forms
Imports AxWMPLib
Imports WMPLib
Imports Windows_Media_Player_Revamped
Imports Xunit

' Each job through Form1 as the program creates it, by clicking its buttons on the shown form, with the
' stand-in player behind it. A timer closes (or answers) every box or dialog that a click opens.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own form,
    ''' player and empty list of boxes.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly player As AxWindowsMediaPlayer
    ''' <summary>
    ''' Title of each box or dialog the timer found, in the order found; tests check its count or
    ''' its titles.
    ''' </summary>
    Private ReadOnly boxes As New List(Of String)

    Public Sub New()
        ' The form is shown before the player is looked up and before any click, as the program
        ' would have it. A control named WMP1 of another type makes the cast throw.
        form.Show()
        player = CType(form.Controls("WMP1"), AxWindowsMediaPlayer)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' PerformClick returns only after any box it opens is shut. Meanwhile the modal loop keeps
    ''' ticking this 100 ms timer, so it can close or answer the box. If nothing opens, the click
    ''' returns before any tick and boxes stays empty.
    ''' </summary>
    Private Sub Click(buttonName As String, Optional answer As Action(Of Form) = Nothing)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' ToList takes a copy first, since closing a box changes Application.OpenForms
                    ' during the loop.
                    For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList()
                        boxes.Add(box.Text)
                        If answer Is Nothing Then box.Close() Else answer(box)
                    Next
                End Sub
            timer.Start()
            CType(form.Controls(buttonName), Button).PerformClick()
        End Using
    End Sub

    ' Loads a file into the stand-in and brings it to the given state and position.
    Private Sub Load(state As WMPPlayState, position As Double)
        player.URL = "clip.mp4"
        If state <> WMPPlayState.wmppsStopped Then player.Ctlcontrols.play()
        If state = WMPPlayState.wmppsPaused Then player.Ctlcontrols.pause()
        ' The position is set last because setting URL puts it back to 0; this setter keeps the
        ' state.
        player.Ctlcontrols.currentPosition = position
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowWithThePlayerAndSevenButtons()
        Dim shown As String = Nothing
        ' The program's entry point runs on its own thread with its own message loop. IsBackground
        ' keeps that thread from holding the process open if its window never closes.
        Dim program As New Threading.Thread(
            Sub()
                ' This timer is made on the program's thread and polls every 500 ms. Closing the
                ' main window it finds ends the program's run, so Invoke returns.
                Dim timer As New Timer With {.Interval = 500}
                AddHandler timer.Tick,
                    Sub()
                        Dim window As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Windows Media Player Revamped" AndAlso f IsNot form)
                        If window Is Nothing Then Return
                        timer.Stop()
                        ' Buttons go in by their text, other controls by type name, in the
                        ' window's Controls order.
                        shown = String.Join(",", From c As Control In window.Controls Select If(TypeOf c Is Button, c.Text, c.GetType().Name))
                        window.Close()
                    End Sub
                timer.Start()
                GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
            End Sub) With {.IsBackground = True}
        program.Start()
        ' Join returns False if the program has not finished within 30 s, which fails the test.
        Assert.True(program.Join(30000))
        Assert.Equal("Forwards,Backwards,Stop,About,Pause,Play,Open,AxWindowsMediaPlayer", shown)
    End Sub

    <Fact>
    Public Sub OpenPlaysTheChosenFile()
        Dim file As String = Path.Combine(Path.GetTempPath(), "wmp-open-test.mp4")
        ' 16 zero bytes, so the chosen file exists when the dialog accepts it.
        IO.File.WriteAllBytes(file, New Byte(15) {})
        Dim fileTypes As String = Nothing
        Click("Button1", Sub(dialog)
                             fileTypes = String.Join(",", dialog.Controls.OfType(Of ComboBox).First().Items.Cast(Of Object))
                             ' Typing the full path into the focused control and accepting picks
                             ' the file without browsing.
                             dialog.ActiveControl.Text = file
                             dialog.AcceptButton.PerformClick()
                         End Sub)
        Assert.Equal("Video Files,All Files", fileTypes)
        Assert.Equal(file, player.URL)
        Assert.Equal(WMPPlayState.wmppsPlaying, player.playState)
    End Sub

    <Fact>
    Public Sub OpenCancelledLeavesThePlayerAsItWas()
        Load(WMPPlayState.wmppsPaused, 7)
        ' With no answer the timer just closes the dialog, so nothing is chosen and the player
        ' must keep URL, state and position.
        Click("Button1")
        Assert.Single(boxes)
        Assert.Equal("clip.mp4", player.URL)
        Assert.Equal(WMPPlayState.wmppsPaused, player.playState)
        Assert.Equal(7.0, player.Ctlcontrols.currentPosition)
    End Sub

    <Fact>
    Public Sub PlayResumesFromPaused()
        Load(WMPPlayState.wmppsPaused, 4)
        Click("Button2")
        Assert.Equal(WMPPlayState.wmppsPlaying, player.playState)
        Assert.Equal(4.0, player.Ctlcontrols.currentPosition)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub PausePausesWhilePlaying()
        Load(WMPPlayState.wmppsPlaying, 4)
        Click("Button3")
        Assert.Equal(WMPPlayState.wmppsPaused, player.playState)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub AboutShowsTheInformationBox()
        Click("Button4")
        Assert.Equal({"About WMP Revamped"}, boxes)
    End Sub

    <Fact>
    Public Sub StopStopsAndGoesBackToTheStart()
        Load(WMPPlayState.wmppsPlaying, 4)
        Click("Button5")
        Assert.Equal(WMPPlayState.wmppsStopped, player.playState)
        Assert.Equal(0.0, player.Ctlcontrols.currentPosition)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub BackwardsGoesBackFiveSecondsButNeverBelowZero()
        Load(WMPPlayState.wmppsPaused, 8)
        Click("Button6")
        ' 8 − 5 = 3, then 3 − 5 = −2, which must stop at 0.
        Assert.Equal(3.0, player.Ctlcontrols.currentPosition)
        Click("Button6")
        Assert.Equal(0.0, player.Ctlcontrols.currentPosition)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub ForwardsGoesOnFiveSeconds()
        Load(WMPPlayState.wmppsPlaying, 2)
        Click("Button7")
        ' 2 + 5 = 7.
        Assert.Equal(7.0, player.Ctlcontrols.currentPosition)
    End Sub

    <Fact>
    Public Sub PlayPauseAndStopShowAMessageWhenThereIsNothingToDo()
        Load(WMPPlayState.wmppsPlaying, 4)
        ' Play while already playing, then pause and stop while stopped: each of the three clicks
        ' must open one box.
        Click("Button2")
        Assert.Equal(WMPPlayState.wmppsPlaying, player.playState)
        Load(WMPPlayState.wmppsStopped, 0)
        Click("Button3")
        Assert.Equal(WMPPlayState.wmppsStopped, player.playState)
        Click("Button5")
        Assert.Equal(WMPPlayState.wmppsStopped, player.playState)
        Assert.Equal(3, boxes.Count)
    End Sub

    <Fact>
    Public Sub SeekingDoesNothingWhenNeitherPlayingNorPaused()
        ' A new player has no file and an undefined state. This setter keeps that state, so the
        ' position is 10 while neither playing nor paused.
        player.Ctlcontrols.currentPosition = 10
        Click("Button6")
        Click("Button7")
        Assert.Equal(10.0, player.Ctlcontrols.currentPosition)
        Assert.Empty(boxes)
    End Sub
End Class
