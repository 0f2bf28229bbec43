' Stand-in for the Windows Media Player type library (WMPLib): there is no COM and no wmp.dll here.
' It keeps the play states that the program reads and that the stand-in control itself needs.
Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum

End Namespace
