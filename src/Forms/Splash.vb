Namespace Forms
''' <summary>
''' Shown by Common.Startup.Main while the main window is built; GUI.Splash.Status writes to
''' labStatus and Main's Load closes it.
''' </summary>
Public Class Splash

    ''' <summary>
    ''' No message loop runs while the splash is up, and under Mono Refresh paints only the form's
    ''' own window, so each label, a window of its own, is painted here as well.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        For Each Child As Control In Controls
            Child.Update()
        Next
    End Sub

End Class
End Namespace
