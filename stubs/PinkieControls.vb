' Stand-in for the PinkieControls XP-style button (PinkieControls.ButtonXP): a plain Button whose colour scheme sets its back colour
' and which draws its own face (back colour, border, image and text where ImageAlign and TextAlign put them).
Imports System.Drawing
Imports System.Windows.Forms

Namespace PinkieControls

    Public Class ButtonXP
        Inherits Button

        Public Enum Schemes
            LunaNormal = 1
            Blue = 2
        End Enum

        Private schemeSlv As Schemes
        Private defaultSchemeSlv As Boolean = True

        ''' <summary>Colour scheme of the face; it sets BackColor while DefaultScheme is True.</summary>
        Public Property Scheme As Schemes
            Get
                Return schemeSlv
            End Get
            Set(ByVal value As Schemes)
                schemeSlv = value
                applicaSchema()
            End Set
        End Property

        ''' <summary>True: the scheme gives the back colour; False: the button keeps the BackColor it is given.</summary>
        Public Property DefaultScheme As Boolean
            Get
                Return defaultSchemeSlv
            End Get
            Set(ByVal value As Boolean)
                defaultSchemeSlv = value
                applicaSchema()
            End Set
        End Property

        Private Sub applicaSchema()
            If Not defaultSchemeSlv Then Return
            Select Case schemeSlv
                Case Schemes.Blue
                    BackColor = Color.FromArgb(198, 215, 247)
                Case Schemes.LunaNormal
                    BackColor = Color.FromArgb(236, 233, 216)
                Case Else
                    BackColor = SystemColors.Control
            End Select
        End Sub

        ''' <summary>Plain face: back colour, 3D border (sunken while pressed), image and text; the text shows even where its line doesn't fit.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim premuto As Boolean = Capture AndAlso ClientRectangle.Contains(PointToClient(MousePosition))
            e.Graphics.Clear(BackColor)
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, If(premuto, Border3DStyle.Sunken, Border3DStyle.Raised))
            If Image IsNot Nothing Then e.Graphics.DrawImage(Image, New Rectangle(angolo(ImageAlign, Image.Size), Image.Size))
            TextRenderer.DrawText(e.Graphics, Text, Font, angolo(TextAlign, TextRenderer.MeasureText(Text, Font)), If(Enabled, ForeColor, SystemColors.GrayText))
            If Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, Rectangle.Inflate(ClientRectangle, -3, -3))
        End Sub

        ' Top left corner of content of the given size, aligned in the button with a margin of 4.
        Private Function angolo(ByVal allineamento As ContentAlignment, ByVal dimensione As Size) As Point
            Dim x As Integer = (Width - dimensione.Width) \ 2, y As Integer = (Height - dimensione.Height) \ 2
            If (allineamento And (ContentAlignment.TopLeft Or ContentAlignment.MiddleLeft Or ContentAlignment.BottomLeft)) <> 0 Then x = 4
            If (allineamento And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then x = Width - dimensione.Width - 4
            If allineamento < ContentAlignment.MiddleLeft Then y = 4
            If allineamento >= ContentAlignment.BottomLeft Then y = Height - dimensione.Height - 4
            Return New Point(x, y)
        End Function
    End Class

End Namespace
