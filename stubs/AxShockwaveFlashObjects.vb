' Stand-in for the Shockwave Flash ActiveX host (AxShockwaveFlashObjects): holds the movie path, the variables set, whether it plays and the current frame; plays and draws nothing.

Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits RENVENIXStubs.ActiveXHost

        Private ReadOnly vars As New Dictionary(Of String, String)

        Public Property Movie As String

        ''' <summary>Variables set on the movie, by name; a later value replaces an earlier one.</summary>
        Public ReadOnly Property Variables As Dictionary(Of String, String)
            Get
                Return vars
            End Get
        End Property

        Public Property IsPlaying As Boolean
        Public Property CurrentFrame As Integer

        Public Sub SetVariable(ByVal name As String, ByVal value As String)
            vars(name) = value
        End Sub

        Public Sub Play()
            IsPlaying = True
        End Sub

        Public Sub [Stop]()
            IsPlaying = False
        End Sub

        Public Sub GotoFrame(ByVal frameNum As Integer)
            CurrentFrame = frameNum
        End Sub
    End Class

End Namespace
