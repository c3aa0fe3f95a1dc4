''' <summary>
''' Dialog that computes a tax code; the caller reads the properties below after a DialogResult of
''' OK.
''' </summary>
Public Class frmCalCod
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region


    ''' <summary>
    ''' These stay Nothing until OK is clicked, except codSlv, which Calcola also sets.
    ''' </summary>
    Private codSlv As String
    Private sesSlv As String
    Private datSlv As String
    Private capSlv As String
    Private cogSlv As String
    Private nomSlv As String

    Public ReadOnly Property Nome() As String
        Get
            Return nomSlv
        End Get
    End Property

    Public ReadOnly Property Cognome() As String
        Get
            Return cogSlv
        End Get
    End Property

    Public ReadOnly Property CodiceFiscale() As String
        Get
            Return codSlv
        End Get
    End Property

    Public ReadOnly Property Sesso() As String
        Get
            Return sesSlv
        End Get
    End Property

    Public ReadOnly Property Data() As String
        Get
            Return datSlv
        End Get
    End Property

    Public ReadOnly Property CapNascita() As String
        Get
            Return capSlv
        End Get
    End Property

    Private Sub frmCalCod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Impostazione del focus nella textbox "Nome"
        ntbNom.FocusTesto()
    End Sub


    ''' <summary>
    ''' The cadastral code must be exactly 4 characters, and the sex text must match one of the two
    ''' combo entries exactly.
    ''' </summary>
    Private Sub keyCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyCal.Click
        'Controllo della validita' dei dati immessi dall'utente
        If ntbNom.Testo <> "" And ntbCog.Testo <> "" And _
         dtp.Text <> "" And ntbCap.Testo <> "" And _
         Len(ntbCap.Testo) = 4 And (cbSes.Text = "Maschile" Or cbSes.Text = "Femminile") Then

            'Assegnamento delle variabili
            Dim sessoLoc As String
            If cbSes.Text = "Maschile" Then
                sessoLoc = "M"
            ElseIf cbSes.Text = "Femminile" Then
                sessoLoc = "F"
            Else
                sessoLoc = "non indicato"
            End If

            'Chiamata alla classe e calcolo del codice fiscale
            Dim cod As New CodiceFiscale(ntbCog.Testo, ntbNom.Testo, DateValue(dtp.Text), ntbCap.Testo, sessoLoc)

            codSlv = cod.calcolaCF(ntbCog.Testo, ntbNom.Testo, DateValue(dtp.Text), sessoLoc, ntbCap.Testo)

            'Assegnamento del codice fiscale alla label "labCodFis"
            labCodFis.Text = codSlv

            'Attivazione del pulsante OK per confermare le informazioni inserite
            keyOk.Enabled = True
        Else

            'Messaggio d'errore in caso di dati mancanti o non corretti
            Dim msgLocal As New RENVENIX.RENVENIXDialog.Dialog
            msgLocal.RENVENIXMsgBox("Dati mancanti o non corretti !", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
        End If
    End Sub

    Private Sub RenvenixButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyAnn.Click
        'Gestione del pulsante Annulla
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RenvenixButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOk.Click
        'Gestione del pulsante OK con salvataggio delle informazioni

        ' Calcola runs again on the current fields; it enables OK again only if the data is valid.
        keyOk.Enabled = False
        keyCal_Click(sender, e)
        If Not keyOk.Enabled Then Exit Sub

        Me.DialogResult = DialogResult.OK

        ' The code comes from the Calcola run just above, on the same field values read here.
        codSlv = labCodFis.Text
        nomSlv = ntbNom.Testo
        cogSlv = ntbCog.Testo
        ' Short-format picker text, so its form follows the system's date settings.
        datSlv = dtp.Text
        capSlv = ntbCap.Testo

        ' Any other combo text leaves sesSlv at its previous value.
        If cbSes.Text = "Maschile" Then
            sesSlv = "M"
        End If

        If cbSes.Text = "Femminile" Then
            sesSlv = "F"
        End If

        Me.Close()
    End Sub
End Class
