' Stand-in for the fax service client (FAXCOMEXLib): each ConnectedSubmit appends one line to an outbox file (path in RENVENIX_FAX_OUTBOX, default fax-outbox.txt in the temp folder); sends nothing.

Namespace FAXCOMEXLib

    Public Enum FAX_PRIORITY_TYPE_ENUM
        fptLOW = 0
        fptNORMAL = 1
        fptHIGH = 2
    End Enum

    Public Class FaxServer
        Public Property ServerName As String

        ''' <summary>Remembers the server; an empty name is the local machine.</summary>
        Public Sub Connect(ByVal bstrServerName As String)
            ServerName = bstrServerName
        End Sub
    End Class

    Public Class FaxRecipient
        Public Property FaxNumber As String
        Public Property Name As String
    End Class

    Public Class FaxRecipients
        Friend ReadOnly Items As New List(Of FaxRecipient)

        Public Function Add(ByVal faxNumber As String, Optional ByVal recipientName As String = "") As FaxRecipient
            Dim r As New FaxRecipient
            r.FaxNumber = faxNumber
            r.Name = recipientName
            Items.Add(r)
            Return r
        End Function
    End Class

    Public Class FaxSender
        Public Property Name As String
        Public Property Company As String
        Public Property FaxNumber As String
        Public Property Title As String
    End Class

    Public Class FaxDocument
        Private ReadOnly rcp As New FaxRecipients
        Private ReadOnly snd As New FaxSender

        Public Property DocumentName As String
        Public Property AttachFaxToReceipt As Boolean
        Public Property Priority As FAX_PRIORITY_TYPE_ENUM = FAX_PRIORITY_TYPE_ENUM.fptNORMAL
        Public Property Subject As String
        Public Property Body As String

        Public ReadOnly Property Recipients As FaxRecipients
            Get
                Return rcp
            End Get
        End Property

        Public ReadOnly Property Sender As FaxSender
            Get
                Return snd
            End Get
        End Property

        ''' <summary>The outbox file: RENVENIX_FAX_OUTBOX, or fax-outbox.txt in the temp folder.</summary>
        Public Shared Function OutboxPath() As String
            Dim p As String = Environment.GetEnvironmentVariable("RENVENIX_FAX_OUTBOX")
            If String.IsNullOrEmpty(p) Then p = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "fax-outbox.txt")
            Return p
        End Function

        ''' <summary>
        ''' Appends one tab-separated line to the outbox: document name, recipient numbers and
        ''' names ("number name", joined by "; "), sender name, subject, body. Returns the job id.
        ''' </summary>
        Public Function ConnectedSubmit(ByVal server As FaxServer) As Object
            Dim tos As New List(Of String)
            For Each r As FaxRecipient In rcp.Items
                tos.Add(r.FaxNumber & " " & r.Name)
            Next
            Dim jobId As String = Guid.NewGuid().ToString("N")
            Dim line As String = String.Join(vbTab, New String() {DocumentName, String.Join("; ", tos.ToArray()), snd.Name, Subject, Body})
            System.IO.File.AppendAllText(OutboxPath(), line & Environment.NewLine)
            Return jobId
        End Function
    End Class

End Namespace
