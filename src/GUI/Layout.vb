Namespace GUI
Class Layout
	''' <summary>
	''' Cleared and refilled by each PopulateGradientEndColors call, so it holds exactly nine
	''' candidates afterwards.
	''' </summary>
	Private Shared GradientEndColors As New List(Of Color)
	''' <summary>
	''' The designers' end colour until PopulateGradientEndColors picks this run's one.
	''' </summary>
	Friend Shared GradientEndColor As Color = SystemColors.ControlDark

	Friend Shared Sub PopulateGradientEndColors()
		GradientEndColors.Clear()
		GradientEndColors.AddRange(New Color() {SystemColors.ControlDark, Color.SteelBlue, Color.CadetBlue, Color.SlateGray, _
			Color.DarkSeaGreen, Color.DarkKhaki, Color.RosyBrown, Color.MediumPurple, Color.IndianRed})

		If Common.Settings.RandomiseGradientEndColourAtStartup Then
			' Next(9) returns 0 to 8, so any candidate, ControlDark included, can be chosen.
			GradientEndColor = GradientEndColors(New Random().Next(GradientEndColors.Count))
		Else
			GradientEndColor = SystemColors.ControlDark
		End If
	End Sub

	Friend Shared Sub SetGradient(ByVal Panel As BiQubic.Suite.Controls.GradientPanel)
		' Copies the current colour, so panels set before a later PopulateGradientEndColors call
		' keep the old one.
		Panel.RightColor = GradientEndColor
	End Sub
End Class
End Namespace
