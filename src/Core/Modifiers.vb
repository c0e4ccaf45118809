' Applies the user's case modifiers to file and directory paths, reading every choice from the
' shared fields of RuntimeSettings.Modifiers. Until GetModifierSettings sets those switches they
' are off, and both functions return their input unchanged. ProcessItem cases a file's name
' without its extension, applies the force-lower and then the force-upper word lists, rebuilds the
' path, and then cases the extension separately. ProcessDirectoryItem applies the same casing and
' word lists to a whole directory path string, with DoReplace doing the word-list step for both.
' ModifierItem is the entry type read back from the extension casing combo box.
Option Compare Text
Option Strict On
Option Explicit On

Namespace Core
    Friend Class Modifiers

        ''' <summary>
        ''' These values must match the item order in the path and filename casing combo boxes,
        ''' because RuntimeSettings casts their SelectedIndex straight to this enum.
        ''' </summary>
        Friend Enum ModifierFlag As Integer
            LowerCase = 0
            UpperCase = 1
            InitialCapitalisation = 2
            WordCapitalisation = 3
            AlternateCase = 4
            RandomCase = 5
        End Enum

        ''' <summary>
        ''' The result is the full path, not just the name. When Filename and Extension are both
        ''' on, the Extension branch cases the extension of the Filename branch's result.
        ''' </summary>
        Friend Shared Function ProcessItem(ByVal pathAndFilename As String) As String
            Dim processedFilename As String
            Dim processedExtension As String

            If RuntimeSettings.Modifiers.Filename = True Then
                ' Only the name part is cased here: "C:\a\my file.TXT" gives "my file".
                ' Force-lower runs before force-upper, so a word in both lists ends up upper case.
                processedFilename = IO.Path.GetFileNameWithoutExtension(pathAndFilename)

                'Process filename casing
                Select Case RuntimeSettings.Modifiers.FilenameCasing
                    Case Core.Modifiers.ModifierFlag.LowerCase : processedFilename = processedFilename.ToLower
                    Case Core.Modifiers.ModifierFlag.UpperCase : processedFilename = processedFilename.ToUpper
                    Case Core.Modifiers.ModifierFlag.RandomCase : processedFilename = BiQubic.Suite.Core.String.RandomCase(processedFilename)
                    Case Core.Modifiers.ModifierFlag.InitialCapitalisation : processedFilename = BiQubic.Suite.Core.String.CapitaliseInitial(processedFilename)
                    ' Only word capitalisation takes the ignore list, passed as the raw text from
                    ' the settings.
                    Case Modifiers.ModifierFlag.WordCapitalisation : processedFilename = BiQubic.Suite.Core.String.CapitaliseWords(processedFilename, RuntimeSettings.Modifiers.FilenameIgnore)
                    Case Core.Modifiers.ModifierFlag.AlternateCase : processedFilename = BiQubic.Suite.Core.String.AlternateCase(processedFilename)
                End Select

                'Process force lower replacements
                If RuntimeSettings.Modifiers.FilenameForceLower.Length > 0 Then processedFilename = DoReplace(processedFilename, RuntimeSettings.Modifiers.FilenameForceLower.Split(CChar(";")), False)

                'Process force upper replacements
                If RuntimeSettings.Modifiers.FilenameForceUpper.Length > 0 Then processedFilename = DoReplace(processedFilename, RuntimeSettings.Modifiers.FilenameForceUpper.Split(CChar(";")), True)

                ' The extension is reattached exactly as read from the original path; the Extension
                ' branch below applies its casing.
                pathAndFilename = IO.Path.Combine(IO.Path.GetDirectoryName(pathAndFilename), processedFilename) & Utilities.Filename.GetExtension(pathAndFilename)
            End If

            ' Runs on the path produced by the filename branch when that branch was on, so both
            ' changes combine in the result.
            If RuntimeSettings.Modifiers.Extension = True Then
                processedExtension = Utilities.Filename.GetExtension(pathAndFilename)

                ' A file with no extension is returned as it stands, including any change the
                ' filename branch made.
                If processedExtension.Length = 0 Then Return pathAndFilename
                ' Casing works on the bare extension, so ".TXT" becomes "TXT" here. A lone "." is
                ' kept because the length check needs more than one character.
                If processedExtension.Length > 1 AndAlso processedExtension.StartsWith(".") = True Then processedExtension = processedExtension.Substring(1)

                ' There is no WordCapitalisation case here, so that flag would leave the
                ' extension's letters unchanged; LowerCase turns "TXT" into "txt".
                Select Case RuntimeSettings.Modifiers.ExtensionCasing
                    Case Core.Modifiers.ModifierFlag.LowerCase : processedExtension = processedExtension.ToLower
                    Case Core.Modifiers.ModifierFlag.UpperCase : processedExtension = processedExtension.ToUpper
                    Case Core.Modifiers.ModifierFlag.RandomCase : processedExtension = BiQubic.Suite.Core.String.RandomCase(processedExtension)
                    Case Core.Modifiers.ModifierFlag.InitialCapitalisation : processedExtension = BiQubic.Suite.Core.String.CapitaliseInitial(processedExtension)
                    Case Core.Modifiers.ModifierFlag.AlternateCase : processedExtension = BiQubic.Suite.Core.String.AlternateCase(processedExtension)
                End Select

                ' Adds back the leading dot, whether it was stripped above or never present,
                ' before ChangeExtension uses it.
                If processedExtension.StartsWith(".") = False Then processedExtension = "." & processedExtension

                ' ChangeExtension replaces only the extension, so the returned path differs from
                ' its input only there.
                Return IO.Path.ChangeExtension(pathAndFilename, processedExtension)
            End If

            Return pathAndFilename
        End Function

        Friend Shared Function ProcessDirectoryItem(ByVal path As String) As String
            ' Nothing and empty input pass straight through without reading any setting.
            If path Is Nothing Then Return Nothing
            If path.Length = 0 Then Return ""

            If RuntimeSettings.Modifiers.Path = True Then
                ' The whole string is cased, drive and separators included, not each directory
                ' name on its own; UpperCase turns "c:\my docs" into "C:\MY DOCS".
                Select Case RuntimeSettings.Modifiers.PathCasing
                    Case Core.Modifiers.ModifierFlag.LowerCase : path = path.ToLower
                    Case Core.Modifiers.ModifierFlag.UpperCase : path = path.ToUpper
                    Case Core.Modifiers.ModifierFlag.RandomCase : path = BiQubic.Suite.Core.String.RandomCase(path)
                    Case Core.Modifiers.ModifierFlag.InitialCapitalisation : path = BiQubic.Suite.Core.String.CapitaliseInitial(path)
                    Case Core.Modifiers.ModifierFlag.WordCapitalisation : path = BiQubic.Suite.Core.String.CapitaliseWords(path, RuntimeSettings.Modifiers.PathIgnore)
                    Case Core.Modifiers.ModifierFlag.AlternateCase : path = BiQubic.Suite.Core.String.AlternateCase(path)
                End Select

                ' As for file names, the force lists follow the casing.
                If RuntimeSettings.Modifiers.PathForceLower.Length > 0 Then path = DoReplace(path, RuntimeSettings.Modifiers.PathForceLower.Split(CChar(";")), False)
                ' Because DoReplace splits only on spaces, a listed word matches only a
                ' space-separated token: in "C:\My docs\The End", "The" is not a token, only
                ' "docs\The" is.
                If RuntimeSettings.Modifiers.PathForceUpper.Length > 0 Then path = DoReplace(path, RuntimeSettings.Modifiers.PathForceUpper.Split(CChar(";")), True)
            End If

            Return path
        End Function

        ''' <summary>
        ''' Splits the text on single spaces and replaces each token that equals a listed word,
        ''' ignoring case, with that word fully upper or lower cased, while other tokens keep their
        ''' text. For example, "the Cat sat" with the list {"cat","sat"} and performUppercase True
        ''' gives "the CAT SAT".
        ''' </summary>
        Private Shared Function DoReplace(ByVal fileName As String, ByVal wordsToFind() As String, ByVal performUppercase As Boolean) As String
            'A replace function that doesn't do a replace :(  If it finds the word it needs to replace it will do so,
            'if not it will ignore the instance.  It replaces one word at a time.

            Dim newWords() As String = fileName.Split(CChar(" "))
            Dim result As String = ""
            Dim sbTemp As Text.StringBuilder
            Dim i As Integer, j As Integer
            Dim checkWord As String = String.Empty, replaceWord As String = String.Empty

            ' Every token is checked against every list entry, always against the original token,
            ' so a duplicate entry only rewrites the same word again.
            For i = 0 To newWords.Length - 1
                checkWord = newWords(i)

                For j = 0 To wordsToFind.Length - 1
                    replaceWord = wordsToFind(j)

                    ' Both sides are lower-cased so the match ignores case, and whole tokens are
                    ' compared, so "cats" does not match "cat".
                    If checkWord.ToLower = replaceWord.ToLower Then
                        If performUppercase = True Then newWords(i) = replaceWord.ToUpper Else newWords(i) = replaceWord.ToLower
                    End If
                Next
            Next

            ' 2048 is only the starting capacity; the builder grows for longer names.
            sbTemp = New Text.StringBuilder(2048)
            result = ""

            ' Rejoins the tokens with one space per gap. Empty tokens from doubled spaces are
            ' kept, so runs of spaces survive intact.
            For Each w As String In newWords
                sbTemp.Append(w)
                sbTemp.Append(" ")
            Next

            result = sbTemp.ToString

            ' Drops the single space appended after the last token, so "a b " becomes "a b".
            If result.EndsWith(" ") Then result = result.Substring(0, result.Length - 1)

            Return result
        End Function

        ''' <summary>
        ''' Item type for a casing combo box: ToString returns Text, which the list shows, while
        ''' Modifier carries the flag read back from SelectedItem.
        ''' </summary>
        Friend Class ModifierItem
            ''' <summary>
            ''' A parameterless instance stands for Word Capitalisation, matching its flag.
            ''' </summary>
            Friend Text As String = "Word Capitalisation"
            Friend Modifier As ModifierFlag = Core.Modifiers.ModifierFlag.WordCapitalisation
            Public Sub New()

            End Sub
            Public Sub New(ByVal text As String)
                Me.Text = text
            End Sub
            Public Sub New(ByVal text As String, ByVal modifier As ModifierFlag)
                Me.Text = text
                Me.Modifier = modifier
            End Sub
            Public Overrides Function ToString() As String
                Return Me.Text
            End Function
        End Class
    End Class
End Namespace
