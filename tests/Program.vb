Imports FileSieve
Imports FileSieve.Common

' The program's state is shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once through Startup.Main, on a UI thread of its own, with every per-user
''' path in a temporary folder; the tests reach its forms through UI and wait for its runs.
''' </summary>
Friend Class Program
    Friend Shared ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "FileSieveTests-" & Guid.NewGuid.ToString("N"))

    Shared Sub New()
        Locations.Path.ApplicationData = Path.Combine(Root, "FileSieve 3")
        Locations.Path.Profiles = Path.Combine(Locations.Path.ApplicationData, "Profiles")
        Locations.Path.MethodSettings = Path.Combine(Locations.Path.ApplicationData, "Method Settings")
        Locations.Path.SourceLists = Path.Combine(Locations.Path.ApplicationData, "Source Lists")
        Locations.File.Settings = Path.Combine(Locations.Path.ApplicationData, "Settings.ini")
        ' Read at start-up: thread priority and the main window's metrics.
        Directory.CreateDirectory(Locations.Path.ApplicationData)
        IO.File.WriteAllText(Locations.File.Settings, "[Processing Thread]" & vbLf & "Priority=3" & vbLf &
                             "[Window Metrics]" & vbLf & "Main X=40" & vbLf & "Main Y=30" & vbLf & "Main Width=720" & vbLf & "Main Height=320" & vbLf)
        Dim ui As New Thread(AddressOf Startup.Main)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        WaitFor(Function() Not Startup.IsStarting AndAlso Forms.Main IsNot Nothing AndAlso Forms.Main.IsHandleCreated)
    End Sub

    Friend Shared ReadOnly Property Main As FileSieve.Forms.Main
        Get
            Return Forms.Main
        End Get
    End Property

    Friend Shared Sub UI(action As Action)
        Main.Invoke(action)
    End Sub

    Friend Shared Function UI(Of T)(f As Func(Of T)) As T
        Return CType(Main.Invoke(f), T)
    End Function

    Friend Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > limit Then Throw New TimeoutException("The program did not get there in time.")
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A new empty folder under the test root.</summary>
    Friend Shared Function NewFolder(name As String) As String
        Dim folder As String = Path.Combine(Root, name & "-" & Guid.NewGuid.ToString("N").Substring(0, 6))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Writes each named file (with text of the given length) into the folder.</summary>
    Friend Shared Function Files(folder As String, ParamArray names() As String) As String
        For Each name As String In names
            Dim file As String = Path.Combine(folder, name)
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, name)
        Next
        Return folder
    End Function

    ''' <summary>Every file under the folder, relative to it, "/"-separated and sorted.</summary>
    Friend Shared Function Tree(folder As String) As String()
        Return Directory.GetFiles(folder, "*", SearchOption.AllDirectories).
            Select(Function(f) f.Substring(folder.Length + 1).Replace("\", "/")).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray
    End Function

    ''' <summary>Whether Run ticks "Recurse Folders for Files".</summary>
    Friend Shared Recurse As Boolean

    ''' <summary>
    ''' Sets the main window as a user does and presses Start; waits for the run to end and gives
    ''' back its log.
    ''' </summary>
    Friend Shared Function Run(method As String, destination As String, mode As Core.Enumerations.CopyMode, ParamArray sources() As String) As String
        UI(Sub()
               Main.cmdBack.PerformClick()
               Main.lvwSource.Items.Clear()
               For Each source As String In sources
                   Steps.Source.AddDirectory(source)
               Next
               Main.txtDestination.Text = destination
               Main.chkProcessFiles.Checked = True
               Main.chkProcessRecurse.Checked = Recurse
               Main.optCopyMode_Copy.Checked = (mode = Core.Enumerations.CopyMode.Copy)
               Main.optCopyMode_Move.Checked = (mode = Core.Enumerations.CopyMode.Move)
               Main.optCopyMode_Simulation.Checked = (mode = Core.Enumerations.CopyMode.Simulation)
               Profiles.IO.SelectMethodViaName(method)
               Main.graMain.Button2.PerformClick()
           End Sub)
        WaitFor(Function()
                    Dim text As String = UI(Function() Main.txtLog.Text)
                    Return text.Contains("Processing complete.") OrElse text.Contains("Processing has been aborted.")
                End Function)
        Dim log As String = UI(Function() Main.txtLog.Text)
        ' The start-up method again, so no test sees another's choice.
        UI(Sub() Profiles.IO.SelectMethodViaName("Standard A-Z"))
        Return log
    End Function
End Class
