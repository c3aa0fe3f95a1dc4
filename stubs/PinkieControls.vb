' Stand-in for the PinkieControls XP-style button (PinkieControls.ButtonXP): a plain Button whose colour scheme sets its back colour.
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
    End Class

End Namespace
