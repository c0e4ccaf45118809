' About window for the program. Loading it makes Escape close it, shows the product version and
' applies the frame gradient. Closing it clears the shared FileSieve.Common.Forms.About reference.
' The link labels open fixed web locations in the browser. The colour labels let the user pick the
' two gradient colours of graPanel and cycle its gradient direction.
Namespace Forms
Public Class frmAbout

#Region "Form Events"

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the button that will close the window when Escape is pressed:
        Me.CancelButton = graBottom.Button1

        ' Update the version label:
        labVersion.Text = "v" & Application.ProductVersion.Substring(0, 4)
        ' Moves the version label in front of any overlapping sibling controls so it stays
        ' visible.
        labVersion.BringToFront()

        ' Set the gradients of the frame:
        FileSieve.GUI.Layout.SetGradient(graBottom)
    End Sub

    Private Sub frmAbout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Reset the window handle:
        FileSieve.Common.Forms.About = Nothing
    End Sub

#End Region
#Region "Button Events"

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button1Clicked
        ' Close the window:
        Me.Close()
    End Sub

#End Region
#Region "Link Events"

    Private Sub lnkWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        ' Launch the Website:
        BiQubic.Suite.FileSystem.General.LaunchBrowser(FileSieve.Common.Locations.Web.Website)
    End Sub

    Private Sub lnkForum_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkForum.LinkClicked
        ' Launch the Forum:
        BiQubic.Suite.FileSystem.General.LaunchBrowser(FileSieve.Common.Locations.Web.Forum)
    End Sub

#End Region
#Region "Colour Events"

    Private Sub labColourLight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labColourLight.Click
        ' Seeds the dialog with the swatch's current colour, so confirming without a change keeps
        ' it.
        dlgColor.Color = labColourLight.BackColor
        ' Only OK applies the choice, and the swatch and the panel's left colour are updated
        ' together so they stay in step.
        If dlgColor.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            labColourLight.BackColor = dlgColor.Color
            Me.graPanel.LeftColor = dlgColor.Color
        End If
    End Sub

    Private Sub labColourDark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labColourDark.Click
        ' Works like the light swatch but drives the panel's right colour.
        dlgColor.Color = labColourDark.BackColor
        If dlgColor.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            labColourDark.BackColor = dlgColor.Color
            Me.graPanel.RightColor = dlgColor.Color
        End If
    End Sub

    Private Sub labColourDirection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labColourDirection.Click
        ' Steps through the four LinearGradientMode values, Horizontal 0 to BackwardDiagonal 3.
        Dim iGradientDirection As Integer = CInt(graPanel.GradientDirection) + 1
        ' From BackwardDiagonal, 3 + 1 = 4 wraps back to Horizontal 0.
        If iGradientDirection = 4 Then iGradientDirection = 0
        Me.graPanel.GradientDirection = CType(iGradientDirection, System.Drawing.Drawing2D.LinearGradientMode)
    End Sub

#End Region
#Region "PayPal Events"

    Private Sub picPayPal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPayPal.Click
        ' The picture and the donate label open the same donation location.
        BiQubic.Suite.FileSystem.General.LaunchBrowser(FileSieve.Common.Locations.Web.Donation)
    End Sub

    Private Sub labDonate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labDonate.Click
        BiQubic.Suite.FileSystem.General.LaunchBrowser(FileSieve.Common.Locations.Web.Donation)
    End Sub

#End Region

End Class
End Namespace
