' Stand-in for what every ActiveX host (AxHost) gives the designers that hold one: the saved state and the
' containing control they set, and the BeginInit/EndInit pair they call. There is no COM here, so it is a plain Control.

Namespace RENVENIXStubs

    Public Class ActiveXHost
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>Saved state the designer hands over; kept, never read.</summary>
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property ContainingControl As ContainerControl

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
