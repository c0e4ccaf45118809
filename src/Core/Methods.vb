' Keeps the catalogue of sorting methods offered to the user. MethodType numbers the methods from
' None = 0 upward, and CreateList fills the shared List with one Method record per registered
' type, then loads each method's saved settings. Add builds each record with a fixed author and
' version, and marks it supported unless the caller passes False.
Imports FileSieve.Utilities
Imports System.IO

Namespace Core
Public Class MethodPool
    ''' <summary>
    ''' Values follow declaration order, from StandardAtoZ at 1 to MP3Tag at 15; Content has no
    ''' entry in CreateList and no case in the Engine's dispatch.
    ''' </summary>
    Public Enum MethodType
        None = 0

        StandardAtoZ
        DateStamp
        Delimiter
        Extension
        Consolidate
        Substring
        Owner
        Words
        ParentRename
        Attributes
        RegularExpressions
        Biggest
        Smallest
        Content
        MP3Tag
    End Enum

    ''' <summary>
    ''' Holds Method records, and 32 is only the starting capacity; items are stored as objects, so
    ''' readers cast them back to Collections.Method.
    ''' </summary>
    Public Shared List As ArrayList = New ArrayList(32)

    ''' <summary>
    ''' Entries are added in title order rather than enum order, and List is not cleared first, so a
    ''' second call would duplicate every entry. Settings load after registration, one call per
    ''' method.
    ''' </summary>
    Friend Shared Sub CreateList()
        Add(MethodType.Attributes, "Attributes", "Sorts items into directories based on their attribute flags.")
        Add(MethodType.Biggest, "Biggest", "This method places the biggest item(s) in the source directories into the destination directory.")
        Add(MethodType.Consolidate, "Consolidate", "This method processes the files in the specified source directories and places them all into the root of the destination directory. No settings are available for this method.")
        Add(MethodType.DateStamp, "Date Stamp", "Multiple directories are created that matches the dates of the processed items and those items are placed into these directories.")
        Add(MethodType.Delimiter, "Delimiter", "Sort items into directories based on a delimited character within the items.")
        Add(MethodType.Extension, "Extension", "Sorts files into directories based on their extension.")
        Add(MethodType.MP3Tag, "MP3 Tags", "Sorts MP3s into directories based on their tag data.")
        Add(MethodType.Owner, "Owner", "This method sorts items into directories based on the owner of the items." & vbCrLf & "Does not currently work with Windows Vista.")
        Add(MethodType.ParentRename, "Parent Rename", "This method renames the first file in the source directories to match the name of the parent directory and places it into the destination.")
        ' The only entry registered with supported set to False.
        Add(MethodType.RegularExpressions, "Regular Expressions", "Sort items using regular expressions.", False)
        Add(MethodType.Smallest, "Smallest", "This method places the smallest item(s) in the source directories into the destination directory.")
        Add(MethodType.StandardAtoZ, "Standard A-Z", "27 directories (#, A to Z) are created and each item is placed into one of those directories depending on the first character in its name.")
        Add(MethodType.Substring, "Substring", "This method sorts items into directories based on substrings.")
        Add(MethodType.Words, "Words", "This method sorts items into directories based on the word(s) contained in their name.")

        Methods.Attributes.Settings.Load()
        Methods.Biggest.Settings.Load()
        Methods.Consolidate.Settings.Load()
        Methods.DateStamp.Settings.Load()
        Methods.Delimiter.Settings.Load()
        Methods.Extension.Settings.Load()
        Methods.MP3Tags.Settings.Load()
        Methods.Owner.Settings.Load()
        Methods.ParentRename.Settings.Load()
        Methods.RegularExpressions.Settings.Load()
        Methods.Smallest.Settings.Load()
        Methods.StandardAtoZ.Settings.Load()
        Methods.Substring.Settings.Load()
        Methods.Words.Settings.Load()
    End Sub

    ''' <summary>
    ''' Supported defaults to True, so only callers that pass False mark a method unsupported.
    ''' </summary>
    Private Shared Sub Add(ByVal methodType As MethodType, ByVal title As String, ByVal description As String, Optional ByVal supported As Boolean = True)
        Dim m As Collections.Method = New Collections.Method

        m.Title = title
        m.Description = description
        m.Type = methodType
        m.Supported = supported
        m.Author = "Sam Carter"
        m.Version = "1.00"

        List.Add(m)
    End Sub
End Class
End Namespace
