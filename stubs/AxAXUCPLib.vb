' Stand-in for the VRML viewer ActiveX host (AxAXUCPLib): holds the path of the world it is given; shows nothing.

Namespace AxAXUCPLib

    Public Class AxUcp
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>Saved state the designer hands over; kept, never read.</summary>
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property ContainingControl As ContainerControl

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Path or address of the world to show.</summary>
        Public Property SRC As String
    End Class

End Namespace
