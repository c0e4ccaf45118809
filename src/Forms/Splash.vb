Namespace Forms
''' <summary>
''' Shown by Common.Startup.Main while the main window is built; GUI.Splash.Status writes to
''' labStatus and Main's Load closes it.
''' </summary>
Public Class Splash

End Class
End Namespace
