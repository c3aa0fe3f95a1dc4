' Stand-in for the HTML document object model (mshtml): a document holding its markup as one string, its design mode, and the editing commands it was given; parses and renders nothing.

Namespace mshtml

    ''' <summary>An element; only its inner markup is kept.</summary>
    Public Class IHTMLElement
        Public Property innerHTML As String = ""
    End Class

    Public Class HTMLDocument
        Private ReadOnly root As New IHTMLElement
        Private ReadOnly cmds As New List(Of String)

        Public Property designMode As String = "Off"

        Public ReadOnly Property documentElement As IHTMLElement
            Get
                Return root
            End Get
        End Property

        ''' <summary>Editing commands taken so far, each as "name" or "name=value".</summary>
        Public ReadOnly Property Commands As List(Of String)
            Get
                Return cmds
            End Get
        End Property

        ''' <summary>
        ''' Takes an editing command. Only a document in design mode ("on") edits; otherwise the
        ''' command is refused and False returned. The command is recorded, not applied to the markup.
        ''' </summary>
        Public Function execCommand(ByVal cmdID As String, Optional ByVal showUI As Boolean = False, Optional ByVal value As Object = Nothing) As Boolean
            If Not String.Equals(designMode, "on", StringComparison.OrdinalIgnoreCase) Then Return False
            If value Is Nothing Then
                cmds.Add(cmdID)
            Else
                cmds.Add(cmdID & "=" & value.ToString())
            End If
            Return True
        End Function
    End Class

End Namespace
