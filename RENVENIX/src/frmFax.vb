' Collects fax details on a form and sends a fax through the Windows fax service COM API. Clicking
' OK checks that the file path, number and sender are filled in. It then connects to either the
' named server or the local one, fills a FaxDocument from the text boxes and submits it on that
' connection. The local checkbox decides which connection is made and disables the server box
' while it is checked.
Imports FAXCONTROLLib

Public Class frmFax
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Reads and writes the fax number text box directly, so a number set by a caller is the one
    ''' the OK handler sends to.
    ''' </summary>
    Public Property NumeroFax() As String
        Get
            Return ntbNumFax.Testo
        End Get
        Set(ByVal Value As String)
            ntbNumFax.Testo = Value
        End Set
    End Property
    
    Private Sub frmFax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub keyOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOk.Click
        ' Only the path, number and sender boxes are required; the title, display name and server
        ' boxes may be empty.
        If ntbPthFil.Testo <> "" And ntbNumFax.Testo <> "" And ntbMit.Testo <> "" Then

            Try
                Dim FaxServer As FAXCOMEXLib.FaxServer
                Dim FaxDoc As FAXCOMEXLib.FaxDocument
                Dim jobID As Object

                FaxServer = New FAXCOMEXLib.FaxServer
                FaxDoc = New FAXCOMEXLib.FaxDocument

                If Not chkLoc.Checked Then
                    FaxServer.Connect(ntbSrv.Testo)
                Else
                    Dim fctrl As New FaxControlClass
                    If fctrl.IsFaxServiceInstalled() Then
                        ' An empty server name connects to the fax service on this machine.
                        FaxServer.Connect("")
                    Else
                        fctrl.InstallFaxService()
                    End If
                End If

                With FaxDoc
                    .DocumentName = ntbTitDoc.Testo
                    .AttachFaxToReceipt = True
                    .Priority = FAXCOMEXLib.FAX_PRIORITY_TYPE_ENUM.fptNORMAL

                    'Set the recipient information: the number and the name shown for it
                    .Recipients.Add(NumeroFax, ntbNomVis.Testo)
                    With .Sender
                        .Name = ntbMit.Testo
                        .Company = ntbMit.Testo
                        .Title = ntbTitDoc.Testo
                    End With
                    .Subject = ntbTitDoc.Testo
                    ' Body takes the path of the file to be faxed, not message text.
                    .Body = ntbPthFil.Testo
                End With

                'Submit the fax document
                jobID = FaxDoc.ConnectedSubmit(FaxServer)
            Catch ex As Exception
                ' Any failure in connecting, building or submitting ends up here, and only its
                ' message is shown.
                MessageBox.Show(ex.Message, "Connection Error", MessageBoxButtons.OK)
            Finally

            End Try

        Else
            Dim fb As New RENVENIX.RENVENIXDialog.Dialog
            fb.RENVENIXMsgBox("Riempire tutti i campi", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, " ", Nothing, False, Nothing)
        End If
    End Sub

    Private Sub chkLoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoc.CheckedChanged
        ' The server name is only used when the fax is not sent locally, so its box is editable
        ' only then.
        If chkLoc.Checked Then
            ntbSrv.Enabled = False
        Else
            ntbSrv.Enabled = True
        End If
    End Sub
End Class
