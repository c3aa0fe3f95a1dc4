Imports RENVENIX.RENVENIXButtons
Imports RENVENIX.RENVENIXRisorse.ScegliRisorse
Imports RENVENIX.RENVENIXDialog
Imports System.Math
Imports System.Threading
Imports RENVENIXDataWrapper
Imports RenvenixPing
Imports RENVENIXHrd

Namespace BrasaRel
''' <summary>
''' Questa classe deriva da un UserControl e permette di aggiungere ad una Textbox:
''' <list>
''' <item>Una tastiera numerica</item>
''' <item>Un pulsante con tre puntini "..." (OPZIONALE)</item>
''' <item>Un pulsante "Vai a..." (OPZIONALE)</item>
''' <item>Un pulsante "Invia E-mail..." (OPZIONALE)</item>
''' <item>Un pulsante per aprire gli eventi di chiamata associati al numero del telefono visualizzato(OPZIONALE)</item>
''' <item>Un pulsante per invare fax (OPZIONALE)</item>
''' <item>Un pulsante per avviare il chiamata (OPZIONALE)</item>
''' <item>Un pulsante per aprire selezionando un file (OPZIONALE)</item>
''' <item>Un pulsante per selezionare un percorso (OPZIONALE)</item>
''' <item>Un pulsante che apre una condex (OPZIONALE)</item>
''' </list>
''' <version>Versione 1.1.4</version>
''' </summary>
''' <remarks>
''' <para>Permettersi la grande libertà di progettare il proprio lavoro come si vuole,
''' costringendosi giusto quel tanto che basta a non ripetersi emerge da ogni verso
''' da tutta la struttura di questo programma</para>
''' <note	type="note">
''' <para type="description">La legatura avviene tramite la proprieta Testo</para>
''' </note>
''' </remarks>
Public Class RENVENIXTextBoxExt

#Region "Varible"
    ''' <summary>Variable private che mantiene il valore della proprietà <c>ColFntLab</c></summary>
    Private colFntLabSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>ColFntTb</c></summary>
    Private colFntTbSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Tipo</c></summary>
    Private TipSlv As TipObj
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Touch</c></summary>
    Private TchSlv As Boolean
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Filtro</c></summary>
    Private FilSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>NumLineTb</c></summary>
    Private NumLinSlv As Integer
    ''' <summary>Variable private che mantiene il valore della proprietà <c>ImmagineKeyEveExt</c></summary>
    Private imgKeyEveExtSlv As TipoIco
    ''' <summary>Variable private che mantiene il valore della proprietà <c>TipLab</c></summary>
    Private tipLabSlv As TipLab
    ''' <summary>Variable private che mantiene il valore della proprietà <c>tipNum</c></summary>
    Private tipNumSlv As Boolean
    ''' <summary>Variable private che mantiene il valore della proprietà <c>tooltip</c></summary>
    Private tooltipSlv As Boolean
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Codice Fiscale</c></summary>
    Private codSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Capo Paziente</c></summary>
    Private capSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Data di Nascita</c></summary>
    Private datSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Sesso</c></summary>
    Private sesSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Partia Iva</c></summary>
    Private parIvaSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Cognome</c></summary>
    Private cogSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>Nome</c></summary>
    Private nomSlv As String
    ''' <summary>Variable private che mantiene il valore della proprietà <c>numVir</c></summary>
    Private numVir As Integer
    ''' <summary>Variable private che mantiene il valore della proprietà <c>PortaModem</c></summary>
    Private porModSlv As Integer
    ''' <summary>Variable private che mantiene il valore della proprietà <c>NomeFirma</c></summary>
    Private firSlv As String
    Private tmr As System.Threading.Timer

    Private moClient As Client
#End Region
#Region "Costruttori e Distruttori"
    ''' <summary>Subroutine che serve ad inizializzare le variabili del RENVENIXTextboxExt</summary>
    ''' <remarks>
    ''' <note type="note">Quando si defiscono nuove proprietà bisogna assegnargli un valore di default,altrimenti alcune funzione verranno sbagliate</note>
    ''' </remarks>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region
#Region "Eventi"
    '*****************************************************************************************
    '********************************Delegati*************************************************
    '*****************************************************************************************

    ''' <summary>Delegato che serve per identificare la firma dell evento onclick di un ipertesto.</summary>
    ''' <example>L'esempio che segui mostra la modalita di utilizzo del questo evento.
    ''' <code>
    ''' Private Sub RENVENIXTextBoxExt1_keyExtNtb_Click(byval sender as System.Object ,byval e as System.EventArgs) handles RENVENIXTextBoxExt1.keyExtNtb_Click
    ''' End sub
    ''' </code>
    ''' </example>
    ''' <remarks>
    ''' <note type="note">sender  = Identifica il contorllo che ha scatenato l'evento<para></para></note>
    ''' <note type="note">e = Tipo evento<para></para></note>
    ''' </remarks>
    Public Delegate Sub keyExtNtb_ClickEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub keyEnterPressEventHandler(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Delegate Sub TestoChangeEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub keyPressTbEventHandler(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    Public Delegate Sub KeyDownTbEventHandler(ByVal sender As Object, ByVal e As KeyEventArgs)

    Public Event keyExtNtb_Click As keyExtNtb_ClickEventHandler
    ''' <summary>
    ''' TestoChange is raised on every text change, including the one caused by upper-casing for
    ''' tax-code and VAT types.
    ''' </summary>
    Public Event TestoChange As TestoChangeEventHandler
    ''' <summary>
    ''' keyEnterPress is raised instead of KeyDownTb when the key is Enter.
    ''' </summary>
    Public Event keyEnterPress As keyEnterPressEventHandler
    Public Event keyPressTb As keyPressTbEventHandler
    Public Event KeyDownTb As KeyDownTbEventHandler

    ''' <summary>
    ''' lab_Ori puts the label to the left of the text box; lab_Ver puts it above.
    ''' </summary>
    Public Enum TipLab
        lab_Ori
        lab_Ver
    End Enum
    ''' <summary>Enumeratore che costituisce l' elenco delle varietà possibili di controllo <c>RENVENIXTextBoxExt</c></summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
    Public Enum TipObj
        ''' <summary>
        ''' This type has no action button, only the optional on-screen keyboard.
        ''' </summary>
        TB_OnlyTouch
        ''' <summary>Ipertesto internet</summary>
        TB_GoToWeb
        ''' <summary>Fax</summary>
        TB_SendFax
        ''' <summary>Telefono</summary>
        TB_CallTel
        ''' <summary>Foglia</summary>
        TB_SFoglia
        ''' <summary>Cartella</summary>
        TB_Path
        ''' <summary>E-mail</summary>
        TB_SendEmail
        ''' <summary>Stazioni Collegate</summary>
        Tb_PathStazioni
        Tb_Memo
        Tb_EventoExt
        Tb_CodiceFiscale
        Tb_PartitaIva
        Tb_IndirizzoIp
        Tb_Calcolatrice
        Tb_Firma
        Tb_Apri
        Tb_Salva
    End Enum

#End Region
#Region "Proprita"
#Region "Property Separate"

    ''' <summary>Proprietà che prende il valore "Sesso" ,viene caricato al click del bottone che controlla il codice fiscale </summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
#Region " Immagine Key Evento Extra"
    Public Property Sesso() As String
        Get
            Return sesSlv
        End Get
        Set(ByVal Value As String)
            sesSlv = Value
        End Set
    End Property
#End Region

    ''' <summary>Proprità che prende il valore "Data",viene caricato al click del bottone che controlla il codice fiscale</summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
    Public Property Data() As String
        Get
            Return datSlv
        End Get
        Set(ByVal Value As String)
            datSlv = Value
        End Set
    End Property

    ''' <summary>Proprità che prende il valore "Nome",viene caricato al click del bottone che controlla il codice fiscale</summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks> 
    Public Property Nome() As String
        Get
            Return nomSlv
        End Get
        Set(ByVal Value As String)
            nomSlv = Value
        End Set
    End Property
    ''' <summary>Proprità che prende il valore "Cognome",viene caricato al click del bottone che controlla il codice fiscale</summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
    Property Cognome() As String
        Get
            Return cogSlv
        End Get
        Set(ByVal Value As String)
            cogSlv = Value
        End Set
    End Property
    ''' <summary>Proprità che prende il valore "CapNascita",viene caricato al click del bottone che controlla il codice fiscale</summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
    Public Property CapNascita() As String
        Get
            Return capSlv
        End Get
        Set(ByVal Value As String)
            capSlv = Value
        End Set
    End Property
    ''' <summary>Proprita che memorizza il codice Fiscale, Come unica conseguenza provoca il chiamenteo delll evento di modfica della casella di testo</summary>
    ''' <remarks>
    ''' <para>Versione: Versione 1.1.0
    ''' </para>
    '''	<note type="note">
    ''' La Proprietà Viene inizialmente settatta con l operatore Set, , cosi facendo si viene contemporaneamente a settare contiene della Proprieta text della casella di testo
    ''' Questa proprieta viene utillizzata quasi in simultenea alla Proprita <c>Datanascita</c> ,<c>capNAscita</c> e <c>Sesso</c>
    ''' </note>
    ''' </remarks>
    Public Property CodiceFiscale() As String
        Get
            Return codSlv
        End Get
        Set(ByVal Value As String)
            ' The value is always stored, but it is copied into the text box only when Tipo is
            ' Tb_CodiceFiscale. Setting Tipo afterwards does not copy it.
            codSlv = Value
            If TipSlv = TipObj.Tb_CodiceFiscale Then
                Testo = codSlv
            End If
        End Set
    End Property

    Public Property PartitaIva() As String
        Get
            Return parIvaSlv
        End Get
        Set(ByVal Value As String)
            ' The value is stored regardless of type and shown in the text box only for
            ' Tb_PartitaIva.
            parIvaSlv = Value
            If TipSlv = TipObj.Tb_PartitaIva Then
                Testo = parIvaSlv
            End If
        End Set
    End Property

#End Region
#Region "Property In Ombra"
#Region "Proprieta in ombra"
    ''' <summary>Proprita che viene utilizzata quando il controllo Viene configurato come <c>TB_SFoglia</c>.
    ''' Questa viene utilizzata per memorizzare il tipo di file da selezionare </summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' </remarks>
    Public Property Filtro() As String
        Get
            Return FilSlv
        End Get
        Set(ByVal Value As String)
            FilSlv = Value
        End Set
    End Property
    ''' <summary>Proprita che serve a conoscere in ogni momento il numero del modem calls applicato al controllo <c>RENVENIXTextBoxExt</c>. </summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' <note type="note">Viene usato per sapetre se con il telefono collegato a questo controllo tramite lo strumento NADmodemCalls è raggiungibile </note>
    ''' </remarks>
    Public Property PortaModem() As Integer
        Get
            Return porModSlv
        End Get
        Set(ByVal Value As Integer)
            porModSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' Proprità che memorizza se deve essere visualizzato o meno il toltip
    ''' </summary>
    Public Property Tooltip() As Boolean
        Get
            Return tooltipSlv
        End Get
        Set(ByVal Value As Boolean)
            tooltipSlv = Value
        End Set
    End Property
    Public WriteOnly Property NascondiLabel() As Boolean
        Set(ByVal Value As Boolean)
            ' False does nothing, and after True the label cannot be brought back. The left
            ' padding drops to 0 so the text box takes the freed space.
            If Value And Not IsNothing(labDat) Then
                labDat.Dispose()
                DockPadding.Left = 0
            End If
        End Set
    End Property
#End Region
#Region "Proprita rapide"
    ''' <summary>Proprieta utilizzata per settare il colore del font della casella di testo.</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' </remarks>
    Public Property ColFntTb() As String
        Get
            Return colFntTbSlv
        End Get
        Set(ByVal Value As String)
            colFntTbSlv = Value
            ' The string must be a known color name such as "Red". Nothing is stored but leaves
            ' the current color unchanged.
            If Not IsNothing(Value) Then tbDat.ForeColor = Color.FromName(colFntTbSlv)
        End Set
    End Property
    ''' <summary>Proprita utilizzata per settare il colore del font della label.</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' </remarks>
    Public Property ColFntLab() As String
        Get
            Return colFntLabSlv
        End Get
        Set(ByVal Value As String)
            colFntLabSlv = Value
            ' Same rule as ColFntTb: a named color, with Nothing leaving the label color
            ' unchanged.
            If Not IsNothing(Value) Then labDat.ForeColor = Color.FromName(colFntLabSlv)
        End Set
    End Property
    ''' <summary>Proprita che specifica il tipo di font della casella di testo.</summary>
    Public Property FntTb() As Drawing.Font
        Get
            Return tbDat.Font
        End Get
        Set(ByVal Value As Drawing.Font)
            If Not IsNothing(Value) Then
                Dim pSize As Single
                Dim g As Graphics
                g = CreateGraphics()
                ' The size and style of Value are not carried over: the font is always Regular at
                ' 792 / DpiX points, for example 8.25 at 96 DPI or 6.6 at 120 DPI.
                pSize = 792.0F / g.DpiX
                g.Dispose()
                tbDat.Font = New Drawing.Font(Value.Name, pSize, FontStyle.Regular)
            End If
        End Set
    End Property
    ''' <summary>Proprita che specifica il tipo di font della label.</summary>
    Public Property FntLab() As Drawing.Font
        Get
            Return labDat.Font
        End Get
        Set(ByVal Value As Drawing.Font)
            If Not IsNothing(Value) Then
                Dim pSize As Single
                Dim g As Graphics
                g = CreateGraphics()
                ' This uses the same fixed sizing as FntTb: 792 / DpiX points, Regular, whatever
                ' size Value has.
                pSize = 792.0F / g.DpiX
                g.Dispose()
                labDat.Font = New Drawing.Font(Value.Name, pSize, FontStyle.Regular)
            End If
        End Set
    End Property
    ''' <summary>Proprita che imposta la lunghezza massima del testo inserito dall utente. </summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
    Public Property MaxLenght() As Integer
        Get
            MaxLenght = tbDat.MaxLength
        End Get
        Set(ByVal Value As Integer)
            tbDat.MaxLength = Value
        End Set
    End Property
#End Region
#Region "Proprita da legare"
    ''' <summary>Senza alcun dubbio la proprità più importante dato che è quella che permmette la legatura....</summary>
    ''' <remarks>
    ''' <para type="note">E' la nuova e la vecchia dal punto di vista della gestione univoca di questo strumento....</para>
    ''' <note type="note">Non fornisce alcun risultato se non quello di legare il valore di ciò che viene digitato su questo strumento, nella corrispondene varialile nella lugoca.</note>
    ''' </remarks>
    Public Property Testo() As String
        Get
            Return tbDat.Text
        End Get
        Set(ByVal Value As String)
            tbDat.Text = Value
        End Set
    End Property
    ''' <summary>Proprità che permette di modificare il testo scirtto all'interno della label.</summary>
    Public Property Testolabel() As String
        Get
            Testolabel = labDat.Text
        End Get
        Set(ByVal Value As String)
            labDat.Text = Value
        End Set
    End Property

    ''' <summary>Proprita che prende nota del valore del nome della firma </summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' </remarks>
    Property Firma() As String
        Get
            Return firSlv
        End Get
        Set(ByVal Value As String)
            firSlv = Value
        End Set
    End Property
#End Region
#Region "Aspetto"
    ''' <summary>Proprita che serve a prendere nota del valore della altezza della label, viene utilizzato per l'utilizzo dello stile orizzontale.</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' </remarks>
    Public Property DimWLab() As Integer
        Get
            Return labDat.Width
        End Get
        Set(ByVal Value As Integer)
            ' The width is applied only when PosizioneLabel is lab_Ori, so PosizioneLabel must be
            ' set first.
            If tipLabSlv = TipLab.lab_Ori Then
                labDat.Width = Value
                DockPadding.Left = labDat.Width + 10
            End If
        End Set
    End Property

    ''' <summary>Proprita che serve a prendere nota del valore della altezza della label, viene utilizzato per l'utilizzo dello stile verticale.</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.1
    ''' </para>
    ''' </remarks>
    Public Property DimHLab() As Integer
        Get
            Return labDat.Height
        End Get
        Set(ByVal Value As Integer)
            ' The height is applied only when PosizioneLabel is lab_Ver, so PosizioneLabel must be
            ' set first.
            If tipLabSlv = TipLab.lab_Ver Then
                labDat.Height = Value
                DockPadding.Top = labDat.Height
            End If
        End Set
    End Property
    ''' <summary>Proprita che memorizza il tipo di immagine da visualizzare sul pulsante <c>keyExeCmd</c>che su questo controllo è disponibile </summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.2
    ''' </para>
    ''' </remarks>
    Public Property ImmagineKeyEveExt() As TipoIco
        Get
            Return imgKeyEveExtSlv
        End Get
        Set(ByVal Value As TipoIco)
            imgKeyEveExtSlv = Value
        End Set
    End Property

    ''' <summary>Proprita che a seconda dei casi, abilità o meno l'utilizzo della caserra di testo</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.3
    ''' </para>
    ''' </remarks>
    Public Property EnableTb() As Boolean
        Get
            Return tbDat.Enabled
        End Get
        Set(ByVal Value As Boolean)
            tbDat.Enabled = Value
        End Set
    End Property
    ''' <summary>Proprita che a seconda dei casi, abilità o meno l'utilizzo della caserra di testo</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.3
    ''' </para>
    ''' </remarks>
    Public Property ReaOnl() As Boolean
        Get
            Return tbDat.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            tbDat.ReadOnly = Value
            Dim btn As RENVENIXButton = Nothing
            ' A read-only text box is forced to a white background. Its button stays enabled only
            ' for web, e-mail, call, fax and signature.
            If Value Then
                tbDat.BackColor = Color.White
                If Not IsNothing(labDat.Tag) Then
                    btn = CType(labDat.Tag, RENVENIXButtons.RENVENIXButton)
                    If TipSlv <> TipObj.TB_GoToWeb And TipSlv <> TipObj.TB_SendEmail And TipSlv <> TipObj.TB_CallTel And TipSlv <> TipObj.TB_SendFax And TipSlv <> TipObj.Tb_Firma Then
                        btn.Enabled = False
                    Else
                        btn.Enabled = True
                    End If
                End If
            Else
                ' Clearing ReadOnly re-enables the button only when there is text; with an empty
                ' box the button keeps its current state.
                If tbDat.Text <> "" Then
                    If Not IsNothing(labDat.Tag) Then btn = CType(labDat.Tag, RENVENIXButtons.RENVENIXButton)
                    If Not IsNothing(btn) Then btn.Enabled = True
                End If
            End If
        End Set
    End Property
    ''' <summary>Proprita che permette di determinare il numero delle righe visualizzabili nella casella di testo</summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.3
    ''' </para>
    ''' </remarks>
    Public Property NumLine() As Integer
        Get
            Return NumLinSlv
        End Get
        Set(ByVal Value As Integer)
            NumLinSlv = Value
            If NumLinSlv > 1 Then
                ' This multiplies the current height, so repeated sets compound. For example, 24
                ' px set to 3 becomes 72, and setting 3 again gives 216. A value of 1 or less
                ' leaves the height unchanged.
                Me.Height = Me.Height * NumLinSlv
                tbDat.Multiline = True
            Else
                tbDat.Multiline = False
                tbDat.AutoSize = True
            End If
        End Set
    End Property
    ''' <summary>Proprita che permte di definire come password il carrattere passato nella casella di testo </summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.3
    ''' </para>
    ''' </remarks>
    Public Property PasswordChar() As Char
        Get
            Return tbDat.PasswordChar
        End Get
        Set(ByVal Value As Char)
            tbDat.PasswordChar = Value
            ' Only a set character turns Multiline off; ChrW(0), no password character, leaves it.
            If Value <> Nothing Then
                tbDat.Multiline = False
            End If
        End Set
    End Property
    Public Property ScrollBars() As ScrollBars
        Get
            Return tbDat.ScrollBars
        End Get
        Set(ByVal Value As ScrollBars)
            tbDat.ScrollBars = Value
        End Set
    End Property

    Public Property TextAllignLab() As ContentAlignment
        Get
            Return labDat.TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            labDat.TextAlign = Value
        End Set
    End Property

    Public Property Numerica() As Boolean
        Get
            Return tipNumSlv
        End Get
        Set(ByVal Value As Boolean)
            tipNumSlv = Value
        End Set
    End Property

    Public Property PosizioneLabel() As TipLab
        Get
            Return tipLabSlv
        End Get
        Set(ByVal Value As TipLab)
            tipLabSlv = Value
            Dim pSize As Single
            Dim g As System.Drawing.Graphics
            Select Case tipLabSlv
                Case TipLab.lab_Ver
                    g = CreateGraphics()
                    pSize = 792.0F / g.DpiX
                    Me.Height = Me.Height * (g.DpiX / 90)
                    g.Dispose()
                    Me.DockPadding.Top = labDat.Height
                    Me.DockPadding.Left = 0
                    labDat.Top = 0
                    labDat.Left = 0
                    ' In vertical mode the label sits above the box, and the control height
                    ' becomes one 24 px row plus the label height. For example, a 24 px label
                    ' gives 48.
                    Me.Height = 24 + labDat.Height
                Case Else
                    Me.DockPadding.Top = 0
                    ' In horizontal mode the text box starts 10 px after the label. For example, a
                    ' 200 px label gives a 210 px left padding, which matches the designer.
                    Me.DockPadding.Left = labDat.Width + 10
                    labDat.Top = 0
                    labDat.Left = 0
                    ' With no buttons the control takes the text box height; otherwise it takes
                    ' the 24 px button height.
                    If IsNothing(labDat.Tag) And IsNothing(tbDat.Tag) Then
                        Me.Height = tbDat.Height
                    Else
                        Me.Height = 24
                    End If
            End Select
        End Set
    End Property
    ''' <summary>Proprista che permette di definire la tipologia del controllo .</summary>
    ''' <remarks>
    ''' <para type="description">In base al valore attribuito a questa proprita, all atto del cheangio di valore di questa proprita si attivano le proprià che fanno riferimento al pulsante a tre puntini, alla tastiera e al pulsante Vai a...</para>
    ''' <para type="version">Versione: Versione 1.1.0</para>
    ''' <note type="important">E' il core di tutto il controllo</note>
    ''' </remarks>
    Public Property Tipo() As TipObj
        Get
            Return TipSlv
        End Get
        Set(ByVal Value As TipObj)
            TipSlv = Value
            If Not IsNothing(Value) Then
                Dim btn As RENVENIXButtons.RENVENIXButton
                ' The action button is created only once and kept in labDat.Tag. Later Tipo
                ' changes only restyle it. In horizontal mode the control shrinks to the 24 px
                ' button height.
                If IsNothing(labDat.Tag) Then
                    btn = New RENVENIXButtons.RENVENIXButton
                    With btn
                        .Height = 24
                        .Width = 24
                        .Left = tbDat.Left + tbDat.Width
                        .Top = Me.Height - .Height
                        .Anchor = AnchorStyles.Right Or AnchorStyles.Top
                        .Enabled = True
                    End With
                    AddHandler btn.Click, AddressOf keyExeCmd_Click
                    labDat.Tag = btn
                    If tipLabSlv = TipLab.lab_Ori Then Me.Height = btn.Height
                End If
                ' Any calculation button left from an earlier Tipo is disposed before the new type
                ' is applied, so it only survives while the type stays Tb_CodiceFiscale. Disposing
                ' it also takes it out of this control.
                If TypeOf Me.Tag Is RENVENIXButton Then
                    Dim btn1 As RENVENIXButton = CType(Me.Tag, RENVENIXButton)
                    btn1.Dispose()
                    Me.Tag = Nothing
                End If
                Dim dim2 As New RENVENIXRisorse.ScegliRisorse
                Dim btn2 As RENVENIXButtons.RENVENIXButton = CType(labDat.Tag, RENVENIXButtons.RENVENIXButton)
                With btn2
                    Select Case TipSlv
                        Case TipObj.TB_SendEmail
                            .Immagine = TipoIco.SndEme
                            .Enabled = True
                            Me.tltIta.SetToolTip(btn2, "Invia E-mail a...")
                        Case TipObj.TB_GoToWeb
                            .Enabled = True
                            .Immagine = TipoIco.CnnInt
                            Me.tltIta.SetToolTip(btn2, "Vai a...")
                        Case TipObj.TB_SendFax
                            .Enabled = True
                            .Immagine = TipoIco.SndFax
                            Me.tltIta.SetToolTip(btn2, "Invia fax a...")
                        Case TipObj.TB_CallTel
                            .Enabled = True
                            .Immagine = TipoIco.CllTel
                            Me.tltIta.SetToolTip(btn2, "Chiama...")
                        Case TipObj.TB_SFoglia
                            .Immagine = TipoIco.OpnFil
                            If ReaOnl Then .Enabled = False
                            Me.tltIta.SetToolTip(btn2, "Sfoglia...")
                        Case TipObj.Tb_Apri
                            .Immagine = TipoIco.OpnFil
                            If ReaOnl Then .Enabled = False
                            Me.tltIta.SetToolTip(btn2, "Sfoglia...")
                        Case TipObj.Tb_Salva
                            .Immagine = TipoIco.OpnFil
                            If ReaOnl Then .Enabled = False
                            Me.tltIta.SetToolTip(btn2, "Sfoglia...")
                        Case TipObj.TB_Path
                            If ReaOnl Then .Enabled = False
                            .Immagine = TipoIco.OpnFld
                            Me.tltIta.SetToolTip(btn2, "Percorso...")
                        Case TipObj.TB_OnlyTouch
                            ' Here the action button is disposed and labDat.Tag is cleared only if
                            ' the button was already added. The check below skips TB_OnlyTouch, so
                            ' the button is never added for this type.
                            If Me.Controls.Contains(btn2) Then
                                labDat.Tag = Nothing
                                btn2.Dispose()
                            End If
                        Case TipObj.Tb_PathStazioni
                            If ReaOnl Then .Enabled = False
                            .Immagine = TipoIco.Ter
                            Me.tltIta.SetToolTip(btn2, "Stazione...")
                        Case TipObj.Tb_Memo
                            If ReaOnl Then .Enabled = False
                            .Immagine = TipoIco.Modi
                            Me.tltIta.SetToolTip(btn2, "Modifica...")
                        Case TipObj.Tb_EventoExt
                            If ReaOnl Then .Enabled = False
                            .Immagine = imgKeyEveExtSlv
                        Case TipObj.Tb_CodiceFiscale
                            .Immagine = TipoIco.chk
                            Me.tltIta.SetToolTip(btn2, "Verifica...")
                            Dim btn5 As New RENVENIXButtons.RENVENIXButton
                            Dim dim3 As New RENVENIXRisorse.ScegliRisorse
                            With btn5
                                .Height = 24
                                .Width = 24
                                .Text = ""
                                .Anchor = AnchorStyles.Right Or AnchorStyles.Top
                                .Top = Me.Height - .Height
                            End With
                            ' The extra calculation button is kept in Me.Tag, which OnControlAdded
                            ' and the next Tipo change both rely on.
                            Tag = btn5
                            If tipLabSlv = TipLab.lab_Ori Then Me.Height = btn5.Height
                            AddHandler btn5.Click, AddressOf KeyVer_Click
                            Me.tltIta.SetToolTip(btn5, "Calcola codice...")
                            btn5.Immagine = TipoIco.Clc
                            Me.Controls.Add(btn5)

                        Case TipObj.Tb_PartitaIva
                            .Immagine = TipoIco.chk
                            ' This type forces Numerica on, so the key filter in tbDat_KeyPress
                            ' applies to it.
                            Me.Numerica = True
                            Me.tltIta.SetToolTip(btn2, "Verifica...")
                        Case TipObj.Tb_IndirizzoIp
                            .Immagine = TipoIco.pin
                            Me.tltIta.SetToolTip(btn2, "Ping...")
                        Case TipObj.Tb_Calcolatrice
                            .Immagine = TipoIco.Clc
                            ' This type forces Numerica on, so only numeric input is accepted.
                            Me.Numerica = True
                            Me.tltIta.SetToolTip(btn2, "Calcolatrice...")
                        Case TipObj.Tb_Firma
                            .Immagine = TipoIco.RenvenixCtr
                            Me.tltIta.SetToolTip(btn2, "Firma....")
                            ' Setting ReaOnl to True keeps the button enabled, because Tb_Firma is
                            ' one of the types ReaOnl leaves enabled.
                            Me.ReaOnl = True
                    End Select
                End With
                ' The button is added last, after its image and enabled state are set, so
                ' OnControlAdded positions it with its final settings.
                If Not IsNothing(labDat.Tag) And TipSlv <> TipObj.TB_OnlyTouch Then
                    Dim btn1 As RENVENIXButton = labDat.Tag
                    Me.Controls.Add(btn1)
                End If
            End If
        End Set
    End Property
    ''' <summary>Proprita che definisce se oltre alla tastiera a schermo, verrà o meno visualizzato il relativo pulsante.</summary>
    ''' <remarks>
    ''' <para type="version">Versione: Versione 1.1.0</para>
    ''' </remarks>
    Public Property Touch() As Boolean
        Get
            Return TchSlv
        End Get
        Set(ByVal Value As Boolean)
            TchSlv = Value
            If TchSlv Then
                ' The keyboard button is created only once and kept in tbDat.Tag. In horizontal
                ' mode the control height becomes 24 px.
                If IsNothing(tbDat.Tag) Then
                    Dim btn1 As New RENVENIXButtons.RENVENIXButton
                    Dim dim1 As New RENVENIXRisorse.ScegliRisorse
                    With btn1
                        .Height = 24
                        .Width = 24
                        .Text = ""
                        .Anchor = AnchorStyles.Right Or AnchorStyles.Top
                        .Top = Me.Height - .Height
                    End With
                    tbDat.Tag = btn1
                    If tipLabSlv = TipLab.lab_Ori Then Me.Height = btn1.Height
                    AddHandler btn1.Click, AddressOf KeyTch_Click
                    Me.tltIta.SetToolTip(btn1, "Tastiera...")
                    btn1.Immagine = TipoIco.HndTch
                    Me.Controls.Add(btn1)
                End If
            Else
                ' Turning Touch off disposes the keyboard button and clears tbDat.Tag, so setting
                ' it on again builds a new one.
                If Not IsNothing(tbDat.Tag) Then
                    Dim btn1 As RENVENIXButton = tbDat.Tag
                    tbDat.Tag = Nothing
                    btn1.Dispose()
                End If
            End If
        End Set
    End Property
#End Region
#End Region
#End Region



#Region "Eventi generati dal TB"
    '*****************************************************************************************
    '********************************Gestione tastiera on screen di accordo con lo stato del controllo e del parent **************
    '*****************************************************************************************

    Private Sub tbDat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDat.TextChanged
        ' When the text is empty, the action button is disabled, except for types whose button
        ' stays usable on an empty box (web, e-mail, call, fax, calculator, signature, open,
        ' save).
        If tbDat.Text = "" Then
            If Not IsNothing(labDat.Tag) And _
            TipSlv <> TipObj.TB_GoToWeb And _
            TipSlv <> TipObj.TB_SendEmail And _
            TipSlv <> TipObj.TB_CallTel And _
            TipSlv <> TipObj.TB_SendFax And _
            TipSlv <> TipObj.Tb_Calcolatrice And _
            TipSlv <> TipObj.Tb_Firma And _
            TipSlv <> TipObj.Tb_Apri And _
            TipSlv <> TipObj.Tb_Salva Then
                Dim btn As RENVENIXButtons.RENVENIXButton = labDat.Tag
                btn.Enabled = False
            End If
        Else
            If Not IsNothing(labDat.Tag) Then
                Dim btn As RENVENIXButtons.RENVENIXButton = labDat.Tag
                ' With text present, an editable box always enables the button. A read-only box
                ' keeps it enabled only for web, e-mail, call and fax.
                If Not tbDat.ReadOnly Then
                    btn.Enabled = True
                Else
                    If TipSlv <> TipObj.TB_GoToWeb And TipSlv <> TipObj.TB_SendEmail And TipSlv <> TipObj.TB_CallTel And TipSlv <> TipObj.TB_SendFax Then
                        btn.Enabled = False
                    Else
                        btn.Enabled = True
                    End If
                End If
            End If
        End If
        ' The tooltip shows the full text only when there is no password character and Tooltip is
        ' on. Otherwise it is cleared, so masked text never appears in it.
        If PasswordChar = vbNullChar And tooltipSlv Then
            tltIta.SetToolTip(tbDat, tbDat.Text)
        Else
            tltIta.SetToolTip(tbDat, Nothing)
        End If
        RaiseEvent TestoChange(sender, e)
        ' The text is upper-cased after TestoChange is raised. If the text actually changes, this
        ' assignment re-enters the handler, so subscribers get TestoChange a second time with the
        ' upper-case text.
        If TipSlv = TipObj.Tb_CodiceFiscale Or TipSlv = TipObj.Tb_PartitaIva Then
            ' Assigning Text puts the caret back at the start: it is kept where the user typed.
            Dim pos As Integer = tbDat.SelectionStart
            tbDat.Text = tbDat.Text.ToUpper
            tbDat.SelectionStart = pos
        End If
    End Sub
    Private Sub RENVENIXTextBoxExt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The button state is applied again at load, because Tipo and the text may have been set
        ' before. The exemption list differs from the one in TextChanged: browse, path, station,
        ' extra-event and signature buttons stay enabled on an empty box, while the calculator
        ' button is disabled.
        If tbDat.Text = "" Then
            If Not IsNothing(labDat.Tag) And _
            TipSlv <> TipObj.TB_SFoglia And _
            TipSlv <> TipObj.Tb_Apri And _
            TipSlv <> TipObj.Tb_Salva And _
            TipSlv <> TipObj.TB_Path And _
            TipSlv <> TipObj.Tb_PathStazioni And _
            TipSlv <> TipObj.Tb_EventoExt And _
            TipSlv <> TipObj.Tb_Firma Then
                Dim btn As RENVENIXButtons.RENVENIXButton = labDat.Tag
                btn.Enabled = False
            End If
        Else
            If Not IsNothing(labDat.Tag) Then
                Dim btn As RENVENIXButtons.RENVENIXButton = labDat.Tag
                If Not tbDat.ReadOnly Then
                    btn.Enabled = True
                Else
                    If TipSlv <> TipObj.TB_GoToWeb And TipSlv <> TipObj.TB_SendEmail And TipSlv <> TipObj.TB_CallTel And TipSlv <> TipObj.TB_SendFax Then
                        btn.Enabled = False
                    Else
                        btn.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

#End Region
#Region "Eventi Generati dai Pulsanti"
    ''' <summary>
    ''' Click of the action button kept in labDat.Tag. What it does depends on Tipo; where the type
    ''' gives back a value, the value is written into the text box through Testo.
    ''' </summary>
    Private Sub keyExeCmd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Browser, mail client and ping are outside the program: their failure (for example no
        ' browser on the machine) is shown like OnControlAdded does, instead of ending the program.
        Try
            Select Case TipSlv
                Case TipObj.TB_GoToWeb
                    ' A text with no scheme, such as "www.sito.it", is opened as an http address.
                    Dim url As String = tbDat.Text
                    If InStr(url, "://") = 0 Then url = "http://" & url
                    System.Diagnostics.Process.Start(url)
                Case TipObj.TB_SendEmail
                    System.Diagnostics.Process.Start("mailto:" & tbDat.Text)
                Case TipObj.TB_CallTel
                    Dim f1 As New frmTel
                    f1.NumeroTel = tbDat.Text
                    ' PortaModem 0 (the default) keeps the port written in frmTel.
                    If porModSlv <> 0 Then f1.ntbpor.Testo = CStr(porModSlv)
                    f1.ShowDialog()
                Case TipObj.TB_SendFax
                    Dim f1 As New frmFax
                    f1.NumeroFax = tbDat.Text
                    f1.ShowDialog()
                Case TipObj.TB_SFoglia, TipObj.Tb_Apri
                    opnFilDia.Filter = FilSlv
                    If opnFilDia.ShowDialog() = DialogResult.OK Then Testo = opnFilDia.FileName
                Case TipObj.Tb_Salva
                    savFilDia.Filter = FilSlv
                    If savFilDia.ShowDialog() = DialogResult.OK Then Testo = savFilDia.FileName
                Case TipObj.TB_Path
                    Dim fbd As New FolderBrowserDialog
                    If fbd.ShowDialog() = DialogResult.OK Then Testo = fbd.SelectedPath
                Case TipObj.Tb_PathStazioni
                    Dim f1 As New frmPthStz
                    ' The chosen station is written as a network path, \\NOME.
                    If f1.ShowDialog() = DialogResult.OK And f1.selectedStz <> "" Then Testo = "\\" & f1.selectedStz
                Case TipObj.Tb_Memo
                    ' The memo is plain text, so it goes through the RichTextBox's Text: TestoRtf
                    ' expects RTF.
                    Dim f1 As New frmEdiRtf
                    f1.rtfTmp.rtb.Text = tbDat.Text
                    If f1.ShowDialog() = DialogResult.OK Then Testo = f1.rtfTmp.rtb.Text
                Case TipObj.Tb_EventoExt
                    RaiseEvent keyExtNtb_Click(Me, e)
                Case TipObj.Tb_CodiceFiscale
                    ' ControllaCodiceFiscale fills CapNascita, Data and Sesso from the code. The
                    ' calculation button (Me.Tag) opens frmCalCod instead.
                    Dim ver As New VerificaDati
                    Dim dia As Dialog = New Dialog
                    Dim res As String = ver.ControllaCodiceFiscale(tbDat.Text, capSlv, datSlv, sesSlv)
                    If res = "valido" Then
                        dia.RENVENIXMsgBox("Codice fiscale valido.", False, Dialog.StyPul.Msg_Information, True, "Verifica", Nothing, False, Nothing)
                    Else
                        dia.RENVENIXMsgBox(res, False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                    End If
                Case TipObj.Tb_PartitaIva
                    Dim ver As New VerificaDati
                    Dim dia As Dialog = New Dialog
                    If ver.VerificaPartitaIva(tbDat.Text) Then
                        dia.RENVENIXMsgBox("Partita IVA valida.", False, Dialog.StyPul.Msg_Information, True, "Verifica", Nothing, False, Nothing)
                    Else
                        dia.RENVENIXMsgBox("Partita IVA non valida.", False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                    End If
                Case TipObj.Tb_IndirizzoIp
                    Dim ver As New VerificaDati
                    ' VerificaIp shows its own message when the address is not valid.
                    If ver.VerificaIp(tbDat.Text) Then
                        Dim png As New System.Net.NetworkInformation.Ping
                        Dim rep As System.Net.NetworkInformation.PingReply = png.Send(tbDat.Text)
                        Dim dia As Dialog = New Dialog
                        If rep.Status = System.Net.NetworkInformation.IPStatus.Success Then
                            dia.RENVENIXMsgBox("Risposta da " & tbDat.Text & ": tempo " & rep.RoundtripTime & " ms.", False, Dialog.StyPul.Msg_Information, True, "Ping", Nothing, False, Nothing)
                        Else
                            dia.RENVENIXMsgBox("Nessuna risposta da " & tbDat.Text & " (" & rep.Status.ToString & ").", False, Dialog.StyPul.Msg_Critical, True, "Ping", Nothing, False, Nothing)
                        End If
                    End If
                Case TipObj.Tb_Calcolatrice
                    Dim f1 As New RenvenixCalc
                    f1.testoTb = tbDat.Text
                    If f1.ShowDialog() = DialogResult.OK Then Testo = f1.testoTb
                Case TipObj.Tb_Firma
                    ' The box is read-only for this type: the button writes the signature name.
                    Testo = firSlv
            End Select
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message)
        End Try
    End Sub

    Private Sub KeyVer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f1 As New frmCalCod
        Dim res As DialogResult = f1.ShowDialog()
        If System.Windows.Forms.DialogResult.OK = res Then
            ' The values are assigned in this order, so TestoChange handlers triggered by
            ' CodiceFiscale see the new Nome and Cognome but still the old Data, CapNascita and
            ' Sesso. If the dialog is cancelled, nothing changes.
            Nome = f1.Nome
            Cognome = f1.Cognome
            CodiceFiscale = f1.CodiceFiscale
            Data = f1.Data
            CapNascita = f1.CapNascita
            Sesso = f1.Sesso
        End If
    End Sub

    Private Sub KeyTch_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f1 As New frmRENVENIXTas
        f1.Testo = tbDat.Text
        ' The password character is passed to the keyboard so masked input stays masked there too.
        f1.PasswordChar = tbDat.PasswordChar
        ' The on-screen keyboard is anchored to the bottom-right corner of the primary screen's
        ' working area. The text is replaced only when the user confirms with OK.
        f1.Top = Screen.PrimaryScreen.WorkingArea.Height - f1.Height
        f1.Left = Screen.PrimaryScreen.WorkingArea.Width - f1.Width
        Dim res As DialogResult = f1.ShowDialog()
        If DialogResult.OK = res Then tbDat.Text = f1.Testo
    End Sub

#End Region

    ''' <summary>Subroutine che ha il compito di impostare il focus sulla casella di Testo</summary>
    Public Sub FocusTesto()
        tbDat.Focus()
    End Sub
    ''' <summary>Vedi la classe <see cref="RENVENIXTexBoxExt#OnControlAdded">OnControlAdded</see> della classe <see cref="RENVENIXKeyExe">RENVENIXKeyExe</see></summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.0
    ''' </para>
    ''' </remarks>
    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        Try
            Dim x As Integer
            ' Each control beyond the two built-in ones (tbDat and labDat) is treated as a 24 px
            ' button plus a 1 px gap and reserves 25 px on the right of the text box. For example,
            ' with the keyboard button and the action button there are 4 controls, so the padding
            ' is (4 - 2) * 25 = 50 px.
            DockPadding.Right = (Controls.Count - 2) * 25
            If Not IsNothing(tbDat.Tag) Then
                ' Button ownership is kept in Tag slots: tbDat.Tag holds the keyboard button,
                ' labDat.Tag holds the action button chosen by Tipo, and Me.Tag holds the tax-code
                ' calculation button. The keyboard button is placed at the right edge, and x
                ' records its width so the action button sits just to its left.
                Dim btn1 As RENVENIXButtons.RENVENIXButton = CType(tbDat.Tag, RENVENIXButtons.RENVENIXButton)
                btn1.Left = Me.Width - btn1.Width
                x = btn1.Width
                btn1.Top = tbDat.Top
            Else
                x = 0
            End If
            Dim btn2 As RENVENIXButtons.RENVENIXButton = Nothing
            If Not IsNothing(labDat.Tag) Then
                btn2 = CType(labDat.Tag, RENVENIXButtons.RENVENIXButton)
                btn2.Left = Me.Width - x - btn2.Width
                btn2.Top = tbDat.Top
            End If
            ' A host may keep its own value in Tag (Dialog.RENVENIXInsPwd keeps the expected user
            ' name and password there): only a button in Tag is placed.
            If TypeOf Tag Is RENVENIXButtons.RENVENIXButton Then
                ' The calculation button is placed at the right edge, and the action button is
                ' moved further left by its width. This step assumes an action button already
                ' exists in labDat.Tag.
                Dim btn3 As RENVENIXButtons.RENVENIXButton = CType(Tag, RENVENIXButtons.RENVENIXButton)
                btn3.Left = Me.Width - btn3.Width
                btn2.Left = Me.Width - x - btn2.Width - btn3.Width
                btn3.Top = tbDat.Top
            End If
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message)
        End Try
    End Sub
    ''' <summary>Vedi la classe <see cref="RENVENIXTexBoxExt#OnControlRemoved">OnControlRemoved</see> della classe <see cref="RENVENIXKeyExe">RENVENIXKeyExe</see></summary>
    ''' <remarks>
    ''' <para>
    ''' Versione: Versione 1.1.3
    ''' </para>
    ''' </remarks>
    Protected Overrides Sub OnControlRemoved(ByVal e As System.Windows.Forms.ControlEventArgs)
        ' This keeps the same 25 px-per-button rule as OnControlAdded, so the padding shrinks as
        ' soon as a button is disposed or removed.
        DockPadding.Right = (Controls.Count - 2) * 25
        Dim x As Integer
        If Not IsNothing(tbDat.Tag) Then
            Dim btn1 As RENVENIXButtons.RENVENIXButton = CType(tbDat.Tag, RENVENIXButtons.RENVENIXButton)
            btn1.Left = Me.Width - btn1.Width
            x = btn1.Width
        Else
            x = 0
        End If
        If Not IsNothing(labDat.Tag) Then
            Dim btn As RENVENIXButtons.RENVENIXButton = CType(labDat.Tag, RENVENIXButtons.RENVENIXButton)
            btn.Left = Me.Width - x - btn.Width
        End If
    End Sub

    Private Sub tbDat_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDat.SizeChanged
        ' The control grows to follow a text box taller than the 24 px button row. It never
        ' shrinks here.
        If tbDat.Height > 24 Then
            Me.Height = tbDat.Height
        End If
    End Sub


    Private Sub tbDat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbDat.KeyDown
        ' Enter raises only keyEnterPress; every other key raises KeyDownTb. Subscribers to
        ' KeyDownTb therefore never see Enter.
        If e.KeyCode = Keys.Enter Then
            RaiseEvent keyEnterPress(sender, e)
        Else
            RaiseEvent KeyDownTb(sender, e)
        End If

    End Sub

    Private Sub RENVENIXTextBoxExt_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' The parent's background is copied only when the parent changes. Later changes to the
        ' parent's color are not followed.
        If Not IsNothing(Parent) Then
            BackColor = Parent.BackColor
            labDat.BackColor = Parent.BackColor
        End If
    End Sub


    Private Sub tbDat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDat.KeyPress
        ' keyPressTb is raised before filtering, so subscribers see every key, including rejected
        ' ones. The filter only ever sets Handled to True, so a subscriber's True is never undone.
        RaiseEvent keyPressTb(sender, e)
        If tipNumSlv Then
            ' The parent form named "Calcolatrice" gets special handling: the keys +, -, *, / and
            ' Enter are swallowed here. In this branch the minus sign can therefore never be
            ' typed.
            If ParentForm.Name = "Calcolatrice" Then
                If CStr(e.KeyChar) = "+" Or CStr(e.KeyChar) = "-" Or CStr(e.KeyChar) = "*" Or CStr(e.KeyChar) = "/" Or e.KeyChar = Chr(13) Then
                    e.Handled = True
                Else
                    ' Allowed characters are digits, backspace (code 8), comma and minus. Every
                    ' other key is swallowed, and a warning is shown only when the box is not
                    ' read-only.
                    If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And e.KeyChar <> "," And e.KeyChar <> "-" Then
                        e.Handled = True
                        If Not ReaOnl Then
                            Dim dia As Dialog = New Dialog
                            dia.RENVENIXMsgBox("Inserire un valore numerico.", False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                        End If
                    End If
                End If
                If e.KeyChar = "," Then
                    ' A comma is refused if the text already has one, so at most one decimal
                    ' separator can be typed.
                    If InStr(tbDat.Text, ",") <> 0 Then
                        e.Handled = True
                        If Not ReaOnl Then
                            Dim dia As Dialog = New Dialog
                            dia.RENVENIXMsgBox("Inserire un valore numerico.", False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                        End If
                    End If
                End If
            ElseIf Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And e.KeyChar <> "," And e.KeyChar <> "-" Then
                e.Handled = True
                If Not ReaOnl Then
                    Dim dia As Dialog = New Dialog
                    dia.RENVENIXMsgBox("Inserire un valore numerico.", False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                End If
            ElseIf e.KeyChar = "," Then
                If InStr(tbDat.Text, ",") <> 0 Then
                    e.Handled = True
                    If Not ReaOnl Then
                        Dim dia As Dialog = New Dialog
                        dia.RENVENIXMsgBox("Inserire un valore numerico.", False, Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                    End If
                End If
            End If
        End If
    End Sub
End Class 'RENVENIXTextBoxExt
End Namespace
