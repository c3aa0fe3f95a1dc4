Public Class frmTel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Property NumeroTel() As String
        Get
            Return ntbNumTel.Testo
        End Get
        Set(ByVal Value As String)
            ntbNumTel.Testo = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept in a field so the running timer stays referenced and its ticks keep firing.
    ''' </summary>
    Dim tmr As System.Threading.Timer
    Dim uiCtx As Threading.SynchronizationContext
    Private Sub keyOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyOk.Click
        Try
            moClient = New Client
            ' Integer.Parse throws on an empty or non-numeric port. The Catch then shows the
            ' message and no timer is started.
            moClient.Connect(ntbSrv.Testo, Integer.Parse(ntbpor.Testo), Client.DestinationMode.Host)
            sb.Text = String.Format("Connesso a:{0} ({1}) ", moClient.Socket.RemoteIP, moClient.Socket.RemoteMachineName & vbLf & vbCr)
            Dim msg As String = ntbNumTel.Testo
            Dim mc As New CmdAT(msg)
            If (moClient.IsConnected) Then
                Dim ofr As New Runtime.Serialization.Formatters.Binary.BinaryFormatter

                Dim buf() As Byte
                Dim bytes As Integer
                Dim ms As New IO.MemoryStream
                ' BinaryFormatter throws unless CmdAT is marked serializable.
                ofr.Serialize(ms, mc)
                ReDim buf(ms.Length - 1)
                ms.Position = 0
                bytes = ms.Read(buf, 0, buf.Length)
                ms.Close()
                moClient.Socket.WriteBytes(buf)
            End If

            uiCtx = Threading.SynchronizationContext.Current
            Dim tcb As New Threading.TimerCallback(AddressOf timerTick)
            ' The first tick comes after 4000 ms, then one every 2000 ms.
            tmr = New Threading.Timer(tcb, Nothing, 4000, 2000)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called by System.Threading.Timer on a thread-pool thread, not the UI thread: it passes itself
    ''' on to the UI thread (uiCtx), where the form and the dialogs can be touched, also once the
    ''' form is closed.
    ''' </summary>
    Private Sub timerTick(ByVal state As Object)
        If Threading.SynchronizationContext.Current Is Nothing Then
            uiCtx.Post(AddressOf timerTick, state)
            Return
        End If
        If moClient.Socket.IsConnected Then
            Try
                Dim mstr As String = moClient.Socket.ReadString

                Select Case mstr
                    Case ""

                    Case "Connesso"

                    Case "Chiamata in corso"
                        Dim oDlg As RENVENIX.RENVENIXDialog.Dialog = New RENVENIX.RENVENIXDialog.Dialog

                        oDlg.RENVENIXMsgBoxLoad(Me.ParentForm, "Nome Contatto ", 200, "Chiamata in corso...", Nothing, Nothing)
                        ' Only now (or on a failed read) the client disconnects, so the ticks before read every status.
                        moClient.UnConnect()
                    Case Else
                End Select
            Catch ex As Exception
                tb.Text = ex.Message
                moClient.UnConnect()
            End Try

        End If
    End Sub
    Dim moClient As Client
End Class
