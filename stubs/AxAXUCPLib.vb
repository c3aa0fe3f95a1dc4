' Stand-in for the VRML viewer ActiveX host (AxAXUCPLib): holds the path of the world it is given; shows nothing.

Namespace AxAXUCPLib

    Public Class AxUcp
        Inherits RENVENIXStubs.ActiveXHost

        ''' <summary>Path or address of the world to show.</summary>
        Public Property SRC As String
    End Class

End Namespace
