' Declares Plugin as a public class with no members.
Namespace Types
Public Class Plugin

End Class
End Namespace
