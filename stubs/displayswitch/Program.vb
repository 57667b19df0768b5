' Stand-in for Windows' display switcher (displayswitch.exe), a host program that is not rebuilt
' here. It changes no display mode and exits at once, so that the callers' WaitForExit returns
' and they read the screens again.
Module Program

    Sub Main()
    End Sub

End Module
