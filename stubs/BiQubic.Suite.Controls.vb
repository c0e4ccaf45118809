' Stand-in for the BiQubic.Suite.Controls library, which can't be had: the gradient panel and
' the separator line that FileSieve's forms use, with only the members their designers set.

Namespace BiQubic.Suite.Controls

    ''' <summary>
    ''' A panel painted with a gradient, a title, body text, a centred text, an image, top and
    ''' bottom border lines, and up to two dialog buttons at its right end.
    ''' </summary>
    Public Class GradientPanel
        Inherits Panel

        Public Enum GradientStyle
            Title
            CoolRouge
        End Enum

        Public Event Button1Clicked As EventHandler
        Public Event Button2Clicked As EventHandler

        Public ReadOnly Property Button1 As New Button With {.Visible = False}
        Public ReadOnly Property Button2 As New Button With {.Visible = False}

        Private _leftColor As Color = SystemColors.Control
        Private _rightColor As Color = SystemColors.ControlDark
        Private _direction As LinearGradientMode = LinearGradientMode.Horizontal
        Private _textString As String = ""

        Public Property MiddleColor As Color = SystemColors.AppWorkspace
        Public Property Title As String = ""
        Public Property TitleFont As Font = New Font("Arial", 12.0!, FontStyle.Bold)
        Public Property Body As String = ""
        Public Property TitleBodyOffsetX As Integer
        Public Property TitleBodyOffsetY As Integer
        Public Property TextColor As Color = Color.Black
        Public Property HorizontalAlignment As StringAlignment = StringAlignment.Center
        Public Property VerticalAlignment As StringAlignment = StringAlignment.Center
        Public Property Image As Image
        Public Property ImageOffsetX As Integer
        Public Property ImageOffsetY As Integer
        Public Property DisplayTopBorder As Boolean
        Public Property DisplayBottomBorder As Boolean
        Public Property BorderColor As Color = Color.Black
        Public Property BorderHighlight As Color = SystemColors.ControlDark
        Public Property BorderLowlight As Color = SystemColors.ControlLightLight
        Public Property TextRenderingHint As TextRenderingHint = TextRenderingHint.SystemDefault
        ' Set by the designers; this stand-in draws the same either way.
        Public Property Text3D As Boolean
        Public Property HighlightBottom As Integer
        Public Property PanelStyle As GradientStyle

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            Controls.AddRange({Button2, Button1})
            AddHandler Button1.Click, Sub(sender, e) RaiseEvent Button1Clicked(Me, e)
            AddHandler Button2.Click, Sub(sender, e) RaiseEvent Button2Clicked(Me, e)
        End Sub

        Public Property LeftColor As Color
            Get
                Return _leftColor
            End Get
            Set(ByVal value As Color)
                _leftColor = value
                Invalidate()
            End Set
        End Property

        Public Property RightColor As Color
            Get
                Return _rightColor
            End Get
            Set(ByVal value As Color)
                _rightColor = value
                Invalidate()
            End Set
        End Property

        Public Property GradientDirection As LinearGradientMode
            Get
                Return _direction
            End Get
            Set(ByVal value As LinearGradientMode)
                _direction = value
                Invalidate()
            End Set
        End Property

        Public Property TextString As String
            Get
                Return _textString
            End Get
            Set(ByVal value As String)
                _textString = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The button is shown only while its text is set.</summary>
        Public Property Button1Text As String
            Get
                Return Button1.Text
            End Get
            Set(ByVal value As String)
                Button1.Text = value
                Button1.Visible = Not String.IsNullOrEmpty(value)
            End Set
        End Property

        Public Property Button2Text As String
            Get
                Return Button2.Text
            End Get
            Set(ByVal value As String)
                Button2.Text = value
                Button2.Visible = Not String.IsNullOrEmpty(value)
            End Set
        End Property

        ''' <summary>Button1 at the right end, Button2 left of it, both vertically centred.</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Button1.SetBounds(ClientSize.Width - 91, (ClientSize.Height - 23) \ 2, 75, 23)
            Button2.SetBounds(Button1.Left - 81, Button1.Top, 75, 23)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = ClientRectangle
            If area.Width = 0 OrElse area.Height = 0 Then Exit Sub
            g.TextRenderingHint = TextRenderingHint
            Using brush As New LinearGradientBrush(area, LeftColor, RightColor, GradientDirection)
                Dim blend As New ColorBlend(3)
                blend.Colors = {LeftColor, MiddleColor, RightColor}
                blend.Positions = {0.0!, 0.5!, 1.0!}
                brush.InterpolationColors = blend
                g.FillRectangle(brush, area)
            End Using
            If Image IsNot Nothing Then g.DrawImage(Image, ImageOffsetX, ImageOffsetY, Image.Width, Image.Height)
            Using textBrush As New SolidBrush(TextColor)
                If Not String.IsNullOrEmpty(Title) Then g.DrawString(Title, TitleFont, textBrush, TitleBodyOffsetX, TitleBodyOffsetY)
                If Not String.IsNullOrEmpty(Body) Then
                    Dim top As Single = TitleBodyOffsetY + If(String.IsNullOrEmpty(Title), 0, TitleFont.GetHeight(g) + 2)
                    g.DrawString(Body, Font, textBrush, New RectangleF(TitleBodyOffsetX, top, area.Width - TitleBodyOffsetX, area.Height - top))
                End If
                If Not String.IsNullOrEmpty(TextString) Then
                    Using format As New StringFormat With {.Alignment = HorizontalAlignment, .LineAlignment = VerticalAlignment}
                        g.DrawString(TextString, Font, textBrush, area, format)
                    End Using
                End If
            End Using
            If DisplayTopBorder Then DrawBorder(g, 0, 1)
            If DisplayBottomBorder Then DrawBorder(g, area.Height - 1, -1)
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>An etched line: BorderColor at the edge, then BorderHighlight and BorderLowlight inward.</summary>
        Private Sub DrawBorder(ByVal g As Graphics, ByVal y As Integer, ByVal inward As Integer)
            Dim colors As Color() = {BorderColor, BorderHighlight, BorderLowlight}
            For i As Integer = 0 To 2
                Using pen As New Pen(colors(i))
                    g.DrawLine(pen, 0, y + i * inward, Width, y + i * inward)
                End Using
            Next
        End Sub
    End Class

    ''' <summary>A horizontal sunken line, with an optional text at its left end.</summary>
    Public Class Seperator
        Inherits Control

        Public Enum StyleFlag
            Sunken
        End Enum

        Public Enum AlignmentFlag
            Left
        End Enum

        Private _textString As String

        Public Property SeperatorStyle As StyleFlag
        Public Property Alignment As AlignmentFlag

        Public Sub New()
            ResizeRedraw = True
        End Sub

        Public Property TextString As String
            Get
                Return _textString
            End Get
            Set(ByVal value As String)
                _textString = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim y As Integer = Height \ 2
            Dim x As Integer = 0
            If Not String.IsNullOrEmpty(TextString) Then
                Dim size As Size = TextRenderer.MeasureText(e.Graphics, TextString, Font)
                TextRenderer.DrawText(e.Graphics, TextString, Font, New Point(0, (Height - size.Height) \ 2), ForeColor)
                x = size.Width + 2
            End If
            e.Graphics.DrawLine(SystemPens.ControlDark, x, y - 1, Width, y - 1)
            e.Graphics.DrawLine(SystemPens.ControlLightLight, x, y, Width, y)
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
