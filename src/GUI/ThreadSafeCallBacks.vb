Imports FileSieve.Core

Namespace GUI
''' <summary>
''' The processing thread calls these as well as the UI thread; off the UI thread the change is
''' marshalled to the main form through Invoke.
''' </summary>
Class ThreadSafeCallBacks
	#Region " Helper "
	Private Shared Sub OnMain(ByVal Action As MethodInvoker)
		If Common.Forms.Main.InvokeRequired Then
			Common.Forms.Main.Invoke(Action)
		Else
			Action()
		End If
	End Sub
	#End Region

	#Region " Buttons "
	Friend Shared Sub CmdBack_Enabled(ByVal Value As Boolean)
		OnMain(Sub() Common.Forms.Main.cmdBack.Enabled = Value)
	End Sub

	Friend Shared Sub CmdFinish_Enabled(ByVal Value As Boolean)
		OnMain(Sub() Common.Forms.Main.cmdFinish.Enabled = Value)
	End Sub

	Friend Shared Sub CmdPause_Enabled(ByVal Value As Boolean)
		OnMain(Sub() Common.Forms.Main.cmdPause.Enabled = Value)
	End Sub

	Friend Shared Sub CmdProcessingStop_Enabled(ByVal Value As Boolean)
		OnMain(Sub() Common.Forms.Main.cmdProcessingStop.Enabled = Value)
	End Sub

	Friend Shared Sub cboThreadPriority_Enabled(ByVal Value As Boolean)
		OnMain(Sub() Common.Forms.Main.cboThreadPriority.Enabled = Value)
	End Sub
	#End Region

	#Region " Progress "
	Friend Shared Sub prgProgress_Maximum(ByVal Value As Integer)
		OnMain(Sub() Common.Forms.Main.prgProgress.Maximum = Value)
	End Sub

	Friend Shared Sub prgProgress_Value(ByVal Value As Integer)
		OnMain(Sub() Common.Forms.Main.prgProgress.Value = Value)
	End Sub

	Friend Shared Sub tmrStatistics_Enabled(ByVal Value As Boolean)
		OnMain(Sub() Common.Forms.Main.tmrStatistics.Enabled = Value)
	End Sub
	#End Region

	#Region " Statistics "
	Friend Shared Sub labStatistics_CreatedDirectories_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_CreatedDirs.Text = Text)
	End Sub

	Friend Shared Sub labStatistics_CurrentFile_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_CurrentFile.Text = Text)
	End Sub

	Friend Shared Sub labStatistics_Elapsed_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_Elapsed.Text = Text)
	End Sub

	Friend Shared Sub labStatistics_FileProgress_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_FileProgress.Text = Text)
	End Sub

	Friend Shared Sub labStatistics_Processed_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_Processed.Text = Text)
	End Sub

	Friend Shared Sub labStatistics_RemainingTime_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_RemainingTime.Text = Text)
	End Sub

	Friend Shared Sub labStatistics_Skipped_Text(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.labStatistics_Skipped.Text = Text)
	End Sub

	Friend Shared Sub MainWindowTitle(ByVal Text As String)
		OnMain(Sub() Common.Forms.Main.Text = Text)
	End Sub
	#End Region

	#Region " Runs "
	''' <summary>
	''' Puts the progress display back to the designer's state and drops the last simulation
	''' preview before a new run.
	''' </summary>
	Friend Shared Sub ResetInformation()
		OnMain(Sub()
			With Common.Forms.Main
				.prgProgress.Value = 0
				.labStatistics_FileProgress.Text = "..."
				.labStatistics_Processed.Text = "..."
				.labStatistics_Elapsed.Text = "..."
				.labStatistics_RemainingTime.Text = "..."
				.labStatistics_CreatedDirs.Text = "..."
				.labStatistics_Skipped.Text = "..."
				.labStatistics_CurrentFile.Text = "..."
			End With
			RuntimeSettings.SimulationOld.Clear()
			RuntimeSettings.SimulationNew.Clear()
		End Sub)
	End Sub

	''' <summary>
	''' Posted with BeginInvoke, so the processing thread ends while the preview stays open as a
	''' modal window over the main form.
	''' </summary>
	Friend Shared Sub ShowSimulationForm()
		Common.Forms.Main.BeginInvoke(New MethodInvoker(Sub()
			Common.Forms.Simulation = New Forms.frmSimulation
			Common.Forms.Simulation.ShowDialog(Common.Forms.Main)
		End Sub))
	End Sub
	#End Region
End Class
End Namespace
