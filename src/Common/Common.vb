' Holds application-wide state: shared references to each window, file and folder locations, two
' settings kept in an INI file, and the entry point. Startup.Main sets up exception handling and
' rendering, shows the splash window, then runs the main window's message loop. Settings.Load and
' Save use the same INI keys, so values saved in one run come back in the next.
Imports BiQubic.Suite.FileSystem, FileSieve.Core.RuntimeSettings
Imports FileSieve.Forms
Imports FileSieve.Utilities.Common
Imports BiQubic.Suite.Core
Namespace Common
	Friend Class Forms
		Friend Shared Main As Main
		Friend Shared Methods As frmMethods
		Friend Shared Modifiers As FileSieve.Forms.Modifiers
		Friend Shared Simulation As frmSimulation
		Friend Shared Profiles As frmProfiles
		Friend Shared Settings As frmSettings
		Friend Shared Splash As Splash
		Friend Shared About As frmAbout
	End Class
	Friend Class Locations
		Friend Class Path
			Friend Shared Application As String = System.Windows.Forms.Application.StartupPath
			Friend Shared ApplicationData As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FileSieve 3")
			''' <summary>
			''' Shared fields initialise in declaration order, so ApplicationData must stay above
			''' the paths built from it.
			''' </summary>
			Friend Shared Profiles As String = IO.Path.Combine(ApplicationData, "Profiles")
			Friend Shared MethodSettings As String = IO.Path.Combine(ApplicationData, "Method Settings")
			Friend Shared SourceLists As String = IO.Path.Combine(ApplicationData, "Source Lists")
		End Class
		Friend Class File
			Friend Shared Settings As String = IO.Path.Combine(Path.ApplicationData, "Settings.ini")
			Friend Shared Help As String = IO.Path.Combine(Path.Application, "FileSieve.chm")
		End Class
		Friend Class Web
			Friend Shared Website As String = "http://www.vendor.example/"
			Friend Shared Forum As String = "http://software.vendor.example/?id=filesieve3&view=forum"
			Friend Shared Donation As String = "http://www.vendor.example/?id=donation"
			Friend Shared ExceptionSubmission As String = "http://pique.vendor.example/submit.php"
		End Class
	End Class
	Friend Class Settings
		Friend Shared Information As New Information
		Friend Shared RandomiseGradientEndColourAtStartup As Boolean
		''' <summary>
		''' Fills shared state from the settings INI file, falling back to defaults when a key is
		''' missing.
		''' </summary>
		Friend Shared Sub Load()
			' A missing key yields Normal priority; the value is stored as an integer.
			ThreadPriority = INI.ReadInteger("Processing Thread", "Priority", Threading.ThreadPriority.Normal, Locations.File.Settings)
			' A missing key yields False.
			RandomiseGradientEndColourAtStartup = INI.ReadBoolean("Interface", "Randomise Gradient End Colour At Startup", False, Locations.File.Settings)
		End Sub
		Friend Shared Sub Save()
			' The priority is written as an integer so Load's ReadInteger reads it back;
			' AboveNormal, for example, is stored as 3.
			INI.Write("Processing Thread", "Priority", CInt(ThreadPriority), Locations.File.Settings)
			INI.Write("Interface", "Randomise Gradient End Colour At Startup", RandomiseGradientEndColourAtStartup, Locations.File.Settings)
		End Sub
	End Class
	Friend Class Information
		''' <summary>
		''' Computed once, when Settings creates its shared Information instance.
		''' </summary>
		Friend CompilationDateReadable As String = Convert.DateTime.ReadableDateFormatUK(GetVersionDate())
		Friend MainWindowTitleBar As String = "FileSieve v3.00 : Release Candidate"
	End Class
	Public Class Startup
		Friend Shared ExceptionHandler As Pique.PiqueExceptionHandler
		Friend Shared IsStarting As Boolean = True
		Public Shared Sub Main()
			ExceptionHandler = New Pique.PiqueExceptionHandler(Locations.Web.ExceptionSubmission, Application.ProductName, Application.ProductVersion, "Example Software")
			' Hooked up before any window is built, so exceptions the Windows Forms message loop
			' catches on this thread go to this handler.
			AddHandler Application.ThreadException, AddressOf ExceptionHandler.OnThreadException
			' Both calls must come before the first window is created;
			' SetCompatibleTextRenderingDefault throws if a window already exists.
			Application.EnableVisualStyles()
			Application.SetCompatibleTextRenderingDefault(False)
			Forms.Splash = New Splash
			Forms.Splash.Show()
			Forms.Splash.BringToFront()
			' Refresh paints the splash at once, because no message loop runs yet while Main is
			' being constructed.
			Forms.Splash.Refresh()
			Forms.Main = New FileSieve.Forms.Main
			' Runs the message loop until Main closes, which ends the application.
			Application.Run(Forms.Main)
		End Sub
	End Class
End Namespace
