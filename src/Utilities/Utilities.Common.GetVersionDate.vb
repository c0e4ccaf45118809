' Builds a date from the assembly version: the base date plus Build days plus Revision times two
' seconds, so Build 3, Revision 30 adds 3 days and 60 seconds.
Namespace Utilities
Class Common
    Friend Shared Function GetVersionDate() As Date
        Dim vVer As System.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        Dim dDate As New Date(2000, 1, 1)
        dDate = dDate.AddDays(vVer.Build)
        dDate = dDate.AddSeconds(vVer.Revision * 2)
        Return dDate
    End Function
End Class
End Namespace
