' Exposes the viewer's source path and the colour bar's minimum label, maximum label and image as
' properties that read and write the underlying controls directly, holding no state of their own.
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms
Imports RENVENIXGrafici
Imports RENVENIX.GLB.GLConst
Imports RENVENIX.GLB.GLFunzioni
Imports RENVENIX.RENVENIXRisorse

Namespace BrasaRel
	Public Class RenvenixGstWrl

        Public Property pthFil() As String
            Get
                Return AxUcp.SRC
            End Get
            Set(ByVal Value As String)
                AxUcp.SRC = Value
            End Set
        End Property
		' barra colori
        Public Property minVal() As String
            Get
                Return labMinVal.Text
            End Get
            Set(ByVal Value As String)
                labMinVal.Text = Value
            End Set
        End Property
        Public Property maxVal() As String
            Get
                Return labMaxVal.Text
            End Get
            Set(ByVal Value As String)
                labMaxVal.Text = Value
            End Set
        End Property
        Public Property imgCol() As Image
			Get
                Return pbCol.Image
			End Get
			Set(ByVal Value As Image)
				' Setting Nothing does not clear the picture: it reloads the default colour-bar
				' image from the resource file instead.
				If IsNothing(Value) Then
                    Dim rstmp As New ScegliRisorse
                    pbCol.Image = CType(rstmp.scegliImg(EnumImg.WRLcol, "img.dat"), Image)

				Else
                    pbCol.Image = Value
				End If
			End Set
		End Property
	End Class

End Namespace
