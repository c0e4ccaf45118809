' Stand-in for the BiQubic.Suite.Core library, which can't be had: string casing helpers and
' conversions, with only the members FileSieve calls.

Namespace BiQubic.Suite.Core

    Public Class [String]
        Private Shared ReadOnly Rnd As New Random()

        ''' <summary>Each character upper or lower case at random.</summary>
        Public Shared Function RandomCase(ByVal s As String) As String
            Dim chars As Char() = s.ToCharArray()
            For i As Integer = 0 To chars.Length - 1
                chars(i) = If(Rnd.Next(2) = 0, Char.ToUpper(chars(i)), Char.ToLower(chars(i)))
            Next
            Return New String(chars)
        End Function

        ''' <summary>The first letter upper case, the rest lower case.</summary>
        Public Shared Function CapitaliseInitial(ByVal s As String) As String
            Dim chars As Char() = s.ToLower().ToCharArray()
            For i As Integer = 0 To chars.Length - 1
                If Char.IsLetter(chars(i)) Then
                    chars(i) = Char.ToUpper(chars(i))
                    Exit For
                End If
            Next
            Return New String(chars)
        End Function

        ''' <summary>
        ''' Each word (split at spaces and path separators) capitalised, unless it is in the
        ''' ";"-separated ignore list (compared case-insensitively), which leaves it as it is.
        ''' </summary>
        Public Shared Function CapitaliseWords(ByVal s As String, ByVal ignore As String) As String
            Dim ignored As String() = If(ignore, "").Split(";"c)
            Return Regex.Replace(s, "[^ \\/]+", Function(m As Match)
                                                     If ignored.Contains(m.Value, StringComparer.OrdinalIgnoreCase) Then Return m.Value
                                                     Return Char.ToUpper(m.Value(0)) & m.Value.Substring(1).ToLower()
                                                 End Function)
        End Function

        ''' <summary>Characters alternately upper and lower case, starting upper: "AlTeRnAtE CaSe".</summary>
        Public Shared Function AlternateCase(ByVal s As String) As String
            Dim chars As Char() = s.ToCharArray()
            For i As Integer = 0 To chars.Length - 1
                chars(i) = If(i Mod 2 = 0, Char.ToUpper(chars(i)), Char.ToLower(chars(i)))
            Next
            Return New String(chars)
        End Function

        Public Shared Function RemoveEmptyElementsFromStringArray(ByVal array As String()) As String()
            Return array.Where(Function(e) Not String.IsNullOrEmpty(e)).ToArray()
        End Function
    End Class

    Public Class Convert

        Public Class DateTime
            ''' <summary>The date as a UK reader writes it: "15 December 2026".</summary>
            Public Shared Function ReadableDateFormatUK(ByVal value As Date) As String
                Return value.ToString("d MMMM yyyy", CultureInfo.InvariantCulture)
            End Function
        End Class

        Public Class Array
            Public Shared Function ListToStringArray(ByVal list As List(Of String)) As String()
                Return list.ToArray()
            End Function
        End Class
    End Class

End Namespace
