Namespace Interfaces
    ''' <summary>
    ''' Contract each plugin implements; ProcessItem takes one item and returns a string.
    ''' </summary>
    Public Interface IPlugin

        ' Effective from FileSieve v3.0, plugins must support plugins
        ' with the IPlugin interface. Also with this change, the
        ' exported function for a plugin will no longer be:
        ' Process (which was a Sub) but:
        ' ProcessItem (which is a Function)

        Sub Initialize()
        Sub Finalize()

        Sub StartProcessing()
        Sub EndProcessing()

        Function ProcessItem(ByVal pItem As Collections.ProcessItem) As String

    End Interface
End Namespace
