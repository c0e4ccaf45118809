' Runs a sort job in the background. Start logs the chosen settings, checks that the destination
' accepts a write, then launches a worker thread at StartThread. That thread lists the source
' files, totals their size, and calls the chosen method's Initialise, then ProcessItem for each
' file, then Finalise. Each file is copied, moved or only recorded at the path the method and
' modifiers produce. The UI thread and the worker share the StopProcessing and PauseThread flags,
' the RuntimeSettings counters the statistics timer reads, and ProcessorThread. Stop and pause
' take effect between files.
Imports FileSieve.GUI
Imports FileSieve.Utilities

Imports System.IO
Imports System.Threading
Imports System.Threading.Thread

Namespace Core
Class Engine
	#Region " Declarations "
	''' <summary>
	''' Set by Start and cleared to Nothing by CleanUp; Nothing means no run is active, which
	''' Priority and IsPaused check before touching it.
	''' </summary>
	Friend Shared ProcessorThread As Thread
	''' <summary>
	''' The worker reads this before each file; Stop sets it on the UI thread and Start resets it
	''' before the thread launches.
	''' </summary>
	Friend Shared StopProcessing As Boolean
	''' <summary>
	''' While this is true, the worker sits in its pause loop after finishing the current file.
	''' </summary>
	Friend Shared PauseThread As Boolean
	#End Region

	#Region " Class Functions "
	''' <summary>
	''' Asks the worker to end after its current file; it neither waits for the thread nor aborts
	''' it.
	''' </summary>
	Friend Shared Sub [Stop]()
		Logging.WriteLine("Processing stopped by user. Waiting for thread to respond.")

		StopProcessing = True

		' Clearing a pause lets a worker held in its pause loop reach the outer loop test and see
		' the stop flag.
		If PauseThread Then
			PauseThread = False
		End If
	End Sub

	''' <summary>
	''' Entry point from the UI; the thread is created only after the destination passes a write
	''' test, so a failed test leaves the buttons reset by CleanUp and no thread running.
	''' </summary>
	Friend Shared Sub Start()
		Dim ExceptionMessage As String
		Dim TestFile As String

		ExceptionMessage = ""

		' Probe file in the destination root, used only to test that the destination accepts
		' writes.
		TestFile = Path.Combine(RuntimeSettings.DestinationRoot, "writeable.tmp")

		Logging.WriteLine(Application.ProductName & " v" & Application.ProductVersion & " by Sam Carter. http://www.author.example")
		Logging.WriteLine("Compiled " & Common.Settings.Information.CompilationDateReadable & " All rights reserved.")
		Logging.WriteLine()

		If RuntimeSettings.CopyMode = Enumerations.CopyMode.Simulation Then
			Logging.WriteLine("Simulation mode is enabled. File I/O has been disabled.")
		Else
			Logging.WriteLine("Simulation mode is not enabled.")
		End If

		Logging.WriteLine("The selected method is " & RuntimeSettings.Method.Type.ToString & ".")
		Logging.WriteLine("The selected modifiers are " & RuntimeSettings.Modifiers.GetDisplayString & ".")
		Logging.WriteLine("The selected copy mode is " & RuntimeSettings.CopyMode.ToString & ".")
		Logging.WriteLine()

		'Make sure we can write to the specified destination before
		'spawning threads.

		If Not BiQubic.Suite.FileSystem.File.Output.StringToFile(TestFile, "FileSieve3: This is a test to see if this drive/directory is writeable.") Then
			Logging.WriteLine("The destination does not appear to be writeable!")
			Logging.WriteLine("Processing has been aborted.")

			CleanUp()

			Exit Sub
		Else
			' The probe is deleted as soon as the write succeeds, so only real output remains in
			' the destination.
			IO.File.Delete(TestFile)
		End If

		'Delete old preview

		ThreadSafeCallBacks.ResetInformation()

		'Initialise and create thread

		Logging.Write("Creating processing thread... ")

		' Failures while building or configuring the thread are kept as text, so the log can
		' report them instead of the exception ending Start.
		Try
			ProcessorThread = New Thread(AddressOf StartThread)

			ProcessorThread.Name = "Processing Thread"
			ProcessorThread.Priority = RuntimeSettings.ThreadPriority
			' A background thread does not keep the process alive if the main form closes mid-run.
			ProcessorThread.IsBackground = True
		Catch ex As Exception
			ExceptionMessage = ex.Message
		End Try

		If ExceptionMessage.Length = 0 Then
			Logging.WriteLine("done. Priority of thread is " & ProcessorThread.Priority.ToString & ".")

			' Reset before the thread starts, so a Stop or Pause pressed while files are counted holds.
			StopProcessing = False
			PauseThread = False

			' The statistics timer is started here on the UI thread and stopped through CleanUp.
			Common.Forms.Main.tmrStatistics.Enabled = True

			ProcessorThread.Start()
		Else
			Logging.WriteLine("FAILED. CRITICAL ERROR.")

			Logging.WriteLine("Thread failure reason: " & ExceptionMessage)
		End If
	End Sub

	''' <summary>
	''' Changes the running worker's priority; does nothing when no run is active.
	''' </summary>
	Friend Shared Sub Priority(ByVal NewPriority As ThreadPriority)
		If Not ProcessorThread Is Nothing Then
			ProcessorThread.Priority = NewPriority
		End If
	End Sub

	''' <summary>
	''' Returns True only when the thread's state has the Suspended bit set; with no thread it
	''' returns False.
	''' </summary>
	Friend Shared Function IsPaused() As Boolean
		If ProcessorThread Is Nothing Then
			Return False
		Else
			If ProcessorThread Is Nothing Then
				Return False
			Else
				Return (ProcessorThread.ThreadState And System.Threading.ThreadState.Suspended) = System.Threading.ThreadState.Suspended
			End If
		End If
	End Function

	''' <summary>
	''' Worker body. Order matters: the file list built here sets the progress maximum and the size
	''' total before any method sees an item, and Finalise runs after the loop even when Stop cut it
	''' short.
	''' </summary>
	Private Shared Sub StartThread()
		ThreadSafeCallBacks.cboThreadPriority_Enabled(True)
		ThreadSafeCallBacks.CmdPause_Enabled(True)
		ThreadSafeCallBacks.CmdProcessingStop_Enabled(True)
		ThreadSafeCallBacks.CmdBack_Enabled(False)
		ThreadSafeCallBacks.CmdFinish_Enabled(False)

		'Enumerate number of files to be processed (or at least listed)

		Logging.Write("Counting files... ")

		' Replaces any previous run's list, so the counts and simulation lists below all refer to
		' this set.
		RuntimeSettings.SourceFiles = GetFiles()

		Logging.WriteLine(Format(RuntimeSettings.SourceFiles.Count, "###,###,##0") & " found.")

		ThreadSafeCallBacks.prgProgress_Maximum(RuntimeSettings.SourceFiles.Count)

		'Calculate filesizes

		Logging.Write("Calculating filesizes... ")

		CalculateFilesizes()

		Logging.WriteLine(RuntimeSettings.InterfaceProcessedMaximum & ".")

		'Initialise settings

		RuntimeSettings.InterfaceCurrentFile = "0"
		RuntimeSettings.InterfaceProgressValue = 0
		RuntimeSettings.InterfaceProgressMaximum = RuntimeSettings.SourceFiles.Count
		' The start time is taken after counting and sizing, so elapsed time covers only
		' processing.
		RuntimeSettings.InterfaceStartTime = DateTime.Now

		If RuntimeSettings.SourceFiles.Count > 0 Then
			Logging.WriteLine("Now processing... please wait.")
		Else
			Logging.WriteLine("No files found.")
		End If

		InitialiseMethod()
		ProcessItems()
		FinaliseMethod()

		CleanUp()

		Logging.WriteLine()
		Logging.Write("Processing complete.")

		' In simulation, the recorded old and new paths are handed to a UI callback instead of
		' being acted on.
		If RuntimeSettings.CopyMode = Enumerations.CopyMode.Simulation Then
			ThreadSafeCallBacks.ShowSimulationForm()
		End If
	End Sub

	''' <summary>
	''' Calls the chosen method's Initialise; None and Content have no case here, so nothing is set
	''' up for them.
	''' </summary>
	Private Shared Sub InitialiseMethod()
		Select Case RuntimeSettings.Method.Type
			Case MethodPool.MethodType.Attributes
				Methods.Attributes.Initialise()
			Case MethodPool.MethodType.Biggest
				Methods.Biggest.Initialise()
			Case MethodPool.MethodType.Consolidate
				Methods.Consolidate.Initialise()
			Case MethodPool.MethodType.DateStamp
				Methods.DateStamp.Initialise()
			Case MethodPool.MethodType.Delimiter
				Methods.Delimiter.Initialise()
			Case MethodPool.MethodType.Extension
				Methods.Extension.Initialise()
			Case MethodPool.MethodType.MP3Tag
				Methods.MP3Tags.Initialise()
			Case MethodPool.MethodType.Owner
				Methods.Owner.Initialise()
			Case MethodPool.MethodType.ParentRename
				Methods.ParentRename.Initialise()
			Case MethodPool.MethodType.RegularExpressions
				Methods.RegularExpressions.Initialise()
			Case MethodPool.MethodType.Smallest
				Methods.Smallest.Initialise()
			Case MethodPool.MethodType.StandardAtoZ
				Methods.StandardAtoZ.Initialise()
			Case MethodPool.MethodType.Substring
				Methods.Substring.Initialise()
			Case MethodPool.MethodType.Words
				Methods.Words.Initialise()
		End Select
	End Sub

	''' <summary>
	''' Mirrors InitialiseMethod and runs once after the item loop, including after a stop.
	''' </summary>
	Private Shared Sub FinaliseMethod()
		Select Case RuntimeSettings.Method.Type
			Case MethodPool.MethodType.Attributes
				Methods.Attributes.Finalise()
			Case MethodPool.MethodType.Biggest
				Methods.Biggest.Finalise()
			Case MethodPool.MethodType.Consolidate
				Methods.Consolidate.Finalise()
			Case MethodPool.MethodType.DateStamp
				Methods.DateStamp.Finalise()
			Case MethodPool.MethodType.Delimiter
				Methods.Delimiter.Finalise()
			Case MethodPool.MethodType.Extension
				Methods.Extension.Finalise()
			Case MethodPool.MethodType.MP3Tag
				Methods.MP3Tags.Finalise()
			Case MethodPool.MethodType.Owner
				Methods.Owner.Finalise()
			Case MethodPool.MethodType.ParentRename
				Methods.ParentRename.Finalise()
			Case MethodPool.MethodType.RegularExpressions
				Methods.RegularExpressions.Finalise()
			Case MethodPool.MethodType.Smallest
				Methods.Smallest.Finalise()
			Case MethodPool.MethodType.StandardAtoZ
				Methods.StandardAtoZ.Finalise()
			Case MethodPool.MethodType.Substring
				Methods.Substring.Finalise()
			Case MethodPool.MethodType.Words
				Methods.Words.Finalise()
		End Select
	End Sub

	''' <summary>
	''' Restores the idle UI and zeroes the live counters. It runs on the UI thread when the write
	''' test fails and on the worker at the end, so UI changes go through ThreadSafeCallBacks.
	''' </summary>
	Private Shared Sub CleanUp()
		' Runs on the worker too, and the UI thread walks its timers unlocked, so the timer is
		' stopped there.
		ThreadSafeCallBacks.tmrStatistics_Enabled(False)

		'Disallow access to processing buttons

		ThreadSafeCallBacks.CmdPause_Enabled(False)
		ThreadSafeCallBacks.CmdProcessingStop_Enabled(False)
		ThreadSafeCallBacks.CmdBack_Enabled(True)
		ThreadSafeCallBacks.CmdFinish_Enabled(True)

		ThreadSafeCallBacks.cboThreadPriority_Enabled(False)

		'Reset information

		RuntimeSettings.InterfaceCurrentFile = ""
		RuntimeSettings.InterfaceCurrentFileFull = ""
		RuntimeSettings.InterfaceProcessed = 0
		RuntimeSettings.InterfaceFileProgress = 0
		RuntimeSettings.InterfaceProgressValue = 0
		RuntimeSettings.InterfaceSkippedFiles = 0
		RuntimeSettings.InterfaceCreatedDirectories = 0

		' Clearing the cache means the next run calls CreateDirectory again for every folder it
		' needs.
		CreatedDirectories.Clear()
		' Setting this to Nothing marks the run as over for Priority and IsPaused.
		ProcessorThread = Nothing
	End Sub

	''' <summary>
	''' Walks SourceFiles and asks the chosen method for a target subfolder for each file. A Nothing
	''' result leaves the file alone but still advances the progress counters. Otherwise the
	''' filename, the modifiers and the collision check decide the final path before the copy, move
	''' or simulated record.
	''' </summary>
	Private Shared Sub ProcessItems()
		Dim fni As IEnumerator = RuntimeSettings.SourceFiles.GetEnumerator()
		' One ProcessItem instance is reused; every field a method may read is reset at the top of
		' each pass.
		Dim CurrentItem As New Collections.ProcessItem
		Dim NewFilename As String
		Dim NewDestination As String
		Dim NewDirectory As String
		Dim Destination As String

		NewFilename = ""
		NewDestination = ""
		NewDirectory = ""
		Destination = ""
		Dim Renamed As Boolean = False

		' Stop is checked before each file, so the file in progress always finishes first.
		While fni.MoveNext AndAlso Not StopProcessing
			CurrentItem.PathAndFile = CType(fni.Current, String)
			CurrentItem.Path = Path.GetDirectoryName(CType(fni.Current, String))
			CurrentItem.File = Path.GetFileName(CType(fni.Current, String))
			CurrentItem.DestinationRoot = RuntimeSettings.DestinationRoot
			' A method sets DestinationFilename to rename the file; if it stays empty, the
			' original name is used.
			CurrentItem.DestinationFilename = ""
			Renamed = False

			Select Case RuntimeSettings.Method.Type
				Case MethodPool.MethodType.Attributes
					NewDirectory = Methods.Attributes.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Biggest
					NewDirectory = Methods.Biggest.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Consolidate
					NewDirectory = Methods.Consolidate.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.DateStamp
					NewDirectory = Methods.DateStamp.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Delimiter
					NewDirectory = Methods.Delimiter.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Extension
					NewDirectory = Methods.Extension.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.MP3Tag
					NewDirectory = Methods.MP3Tags.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Owner
					NewDirectory = Methods.Owner.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.ParentRename
					NewDirectory = Methods.ParentRename.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.RegularExpressions
					NewDirectory = Methods.RegularExpressions.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Smallest
					NewDirectory = Methods.Smallest.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.StandardAtoZ
					NewDirectory = Methods.StandardAtoZ.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Substring
					NewDirectory = Methods.Substring.ProcessItem(CurrentItem)
				Case MethodPool.MethodType.Words
					NewDirectory = Methods.Words.ProcessItem(CurrentItem)
			End Select

			' Nothing from a method means the file is not written and its bytes are not added to
			' InterfaceProcessed.
			If NewDirectory Is Nothing Then
			Else
				If Not CurrentItem.DestinationFilename Is Nothing Then
					NewFilename = CurrentItem.DestinationFilename
				Else
					NewFilename = CurrentItem.File
				End If

				' Covers a method that set the name to an empty string, as well as Nothing.
				If NewFilename.Length = 0 Then
					NewFilename = CurrentItem.File
				End If

				' Example: a method returns "A", the modifiers leave it unchanged, and the root is
				' "D:\Out"; NewDestination becomes "D:\Out\A" and Destination "D:\Out\A\song.mp3".
				NewDirectory = Modifiers.ProcessDirectoryItem(NewDirectory)
				NewDestination = Path.Combine(RuntimeSettings.DestinationRoot, NewDirectory)
				Destination = Path.Combine(NewDestination, NewFilename)

				If RuntimeSettings.CopyMode <> Enumerations.CopyMode.Simulation Then
					' The root itself is never created or counted; an empty folder from a method
					' puts the file straight into the root.
					If Not NewDestination = RuntimeSettings.DestinationRoot Then

						'Don't attempt to create already created directories

						If Not CreatedDirectories.Contains(NewDestination) Then
							' The cache holds every folder made in this run, so CreateDirectory
							' runs once per folder and the counter counts distinct folders.
							CreatedDirectories.Add(NewDestination)
							Directory.CreateDirectory(NewDestination)

							RuntimeSettings.InterfaceCreatedDirectories += 1
						End If
					End If
				End If

				' Item modifiers see the full destination path, folder and name together.
				Destination = Modifiers.ProcessItem(Destination)

				If RuntimeSettings.CopyMode <> Enumerations.CopyMode.Simulation Then
					' The collision check runs only for real copies and moves; in simulation the
					' recorded destination may already exist.
					If File.Exists(Destination) Then
						' RenameIfExists finds a free name, but the Renamed flag then sends the
						' file to the skip count below, so an existing target is left as it is.
						Destination = RenameIfExists(Destination)

						Renamed = True
					End If
				End If

				' Bytes are added before the copy or move, so failed and skipped files still count
				' toward the processed total.
				RuntimeSettings.InterfaceProcessed += FileLen(CurrentItem.PathAndFile)

				'Send path and filename and destination filename back to file.

				If RuntimeSettings.CopyMode <> Enumerations.CopyMode.Simulation Then
					If Not Renamed Then
						If RuntimeSettings.CopyMode = Enumerations.CopyMode.Copy Then
							Try
								' File.Copy without the overwrite flag throws if the target
								' exists; errors are logged and the loop carries on.
								File.Copy(CurrentItem.PathAndFile, Destination)
							Catch ex As Exception
								Logging.WriteLine("Error copying " & CurrentItem.File & ": " & ex.Message)
							End Try
						Else
							Try
								' A failed move is logged, the source stays where it is, and the
								' run continues with the next file.
								File.Move(CurrentItem.PathAndFile, Destination)
							Catch ex As Exception
								Logging.WriteLine("Error moving " & CurrentItem.File & ": " & ex.Message)
							End Try
						End If
					Else
						RuntimeSettings.InterfaceSkippedFiles += 1
					End If
				Else
					' The two lists stay in step: index i of SimulationOld pairs with index i of
					' SimulationNew.
					RuntimeSettings.SimulationOld.Add(CurrentItem.PathAndFile)
					RuntimeSettings.SimulationNew.Add(Destination)
				End If
			End If

			RuntimeSettings.InterfaceCurrentFile = CurrentItem.File
			RuntimeSettings.InterfaceCurrentFileFull = CurrentItem.PathAndFile
			RuntimeSettings.InterfaceFileProgress += 1
			RuntimeSettings.InterfaceProgressValue += 1

			' Pause spins in 1 ms sleeps after the file is done; Stop clears the flag to release
			' it.
			While PauseThread
				Sleep(1)
			End While
		End While

		' Calls the timer handler directly once more, before CleanUp zeroes the counters it reads.
		Common.Forms.Main.tmrStatistics_Tick(Common.Forms.Main.tmrStatistics, Nothing)

		Logging.WriteLine("Processing thread has stopped and exited.")

		CleanUp()
	End Sub

	''' <summary>
	''' Destination folders created during the current run; CleanUp clears it.
	''' </summary>
	Private Shared CreatedDirectories As New List(Of String)

	''' <summary>
	''' Tries suffix 1, 2, 3 and so on through Filename.RenameViaAppend until no file exists at the
	''' result. Each try starts from the original name, so suffixes replace rather than stack.
	''' </summary>
	Private Shared Function RenameIfExists(ByVal PathAndFile As String) As String
		'Rename a file if it exists in the destination directory

		Dim ExcludePath As String = ""
		Dim NewFilename As String
		Dim Path As String
		Dim File As String
		Dim Counter As Integer = 1

		Path = System.IO.Path.GetDirectoryName(PathAndFile)
		File = System.IO.Path.GetFileName(PathAndFile)

		While IO.File.Exists(PathAndFile)
			NewFilename = Filename.RenameViaAppend(File, Counter.ToString)
			PathAndFile = System.IO.Path.Combine(Path, NewFilename)

			Counter += 1
		End While

		Return PathAndFile
	End Function

	''' <summary>
	''' Builds the full source list: the top-level files of each source folder, or the whole tree
	''' when RecurseSubdirectories is set. A folder that throws is named in the log and adds
	''' nothing.
	''' </summary>
	Private Shared Function GetFiles() As List(Of String)
		Dim Sources() As String = {""}
		Dim ProcessingList As List(Of String)
		Dim FinalList As New List(Of String)
		Dim ErrorMessage As String
		Dim Counter As Integer

		Dim Answer As String

		'Build array of sources selected for processing

		ProcessingList = New List(Of String)
		FinalList = New List(Of String)
		' The header has no line break; each failed folder adds one, which is how the check below
		' tells whether any folder failed.
		ErrorMessage = "Couldn't find the following directories..."

		For Counter = 0 To RuntimeSettings.SourceDirectories.Count - 1
			Try
				If Not RuntimeSettings.RecurseSubdirectories Then
					Sources = Directory.GetFiles(RuntimeSettings.SourceDirectories(Counter))
				Else
					ProcessingList = BiQubic.Suite.FileSystem.Path.RecurseDirectory(RuntimeSettings.SourceDirectories(Counter), Nothing)

					Sources = BiQubic.Suite.Core.Convert.Array.ListToStringArray(ProcessingList)
				End If
			Catch ex As Exception
				ErrorMessage &= ControlChars.CrLf & ControlChars.Tab & RuntimeSettings.SourceDirectories(Counter)
				' A folder that fails adds nothing; the previous folder's files are not added again.
				Sources = Nothing
			End Try

			If Not Sources Is Nothing Then
				For Each Answer In Sources
					FinalList.Add(Answer)
				Next
			End If
		Next Counter

		' IndexOf is above zero only if at least one failed folder was appended after the header.
		If ErrorMessage.IndexOf(ControlChars.CrLf) > 0 Then
			Logging.WriteLine(ErrorMessage)
		End If

		Return FinalList
	End Function

	''' <summary>
	''' Sums the length of every source file and stores readable text. Example: 20,000,000 bytes is
	''' 19,531 KB after the integer divide, above 10,240, so it shows 19 MB. 5,000,000 bytes gives
	''' 4,882 KB. An empty list gives 0 KB.
	''' </summary>
	Friend Shared Sub CalculateFilesizes()
		Dim TotalSize As Long
		Dim file As String

		For Each file In RuntimeSettings.SourceFiles
			TotalSize += FileLen(file)
		Next file

		If TotalSize > 0 Then
			TotalSize \= 1024

			' 10,240 KB is 10 MB; above that, whole megabytes are shown, truncated rather than
			' rounded.
			If TotalSize > 10240 Then
				RuntimeSettings.InterfaceProcessedMaximum = Format(TotalSize \ 1024, "###,###,###,##0") & " MB"
			Else
				RuntimeSettings.InterfaceProcessedMaximum = Format(TotalSize, "###,###,###,##0") & " KB"
			End If
		Else
			RuntimeSettings.InterfaceProcessedMaximum = "0 KB"
		End If
	End Sub
	#End Region
End Class
End Namespace
