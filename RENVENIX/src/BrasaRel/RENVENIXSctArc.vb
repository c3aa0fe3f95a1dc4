' Exposes the fields of an archive information panel as string properties, each reading or writing
' one text box or date picker on the form. Status, user, station, time and path values pass
' straight through as text, while the creation, start and end dates go through date pickers. The
' constructor calls InitializeComponent first, so the controls these properties use exist before
' callers touch them.
Option Strict Off
Option Explicit On
Namespace BrasaRel
Public Class RENVENIXSctArc

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region


    '****************************
    '*                          *
    '*    PROPRIETà PUBBLICHE   *
    '*                          *
    '****************************

    ' #######################################
    ' # proprietà Pubbliche ProprietàPagina #
    ' #######################################
    Public Property Stato() As String
        Get
            Return tbSta.Text
        End Get
        Set(ByVal Value As String)
            tbSta.Text = Value
        End Set
    End Property

    Public Property Utente() As String
        Get
            Return tbNomUte.Text
        End Get
        Set(ByVal Value As String)
            tbNomUte.Text = Value
        End Set
    End Property

    Public Property Stazione() As String
        Get
            Return tbNomSta.Text
        End Get
        Set(ByVal Value As String)
            tbNomSta.Text = Value
        End Set
    End Property

    Public Property datCre() As String
        Get
            ' Gives the picker's date in the current culture's long date format, with no time of
            ' day; the hour is held separately as text in oraCre.
            Return dtpCre.Value.ToLongDateString
        End Get
        Set(ByVal Value As String)
            ' An empty string keeps the previous date, since CDate would throw on it; any other
            ' text is parsed by CDate and can still throw if it is not a date.
            If Value <> "" Then
                dtpCre.Value = CDate(Value)
            End If
        End Set
    End Property

    Public Property oraCre() As String
        Get
            ' The time is kept as raw text with no parsing or check, unlike the date beside it.
            Return tbOraCre.Text
        End Get
        Set(ByVal Value As String)
            tbOraCre.Text = Value
        End Set
    End Property

    Public Property DatMessaInLavoro() As String
        Get
            Return dtpmeslav.Value.ToLongDateString
        End Get
        Set(ByVal Value As String)
            If Value <> "" Then
                dtpmeslav.Value = CDate(Value)
            End If
        End Set
    End Property

    Public Property oraMesLav() As String
        Get
            Return tbOraMesLav.Text
        End Get
        Set(ByVal Value As String)
            tbOraMesLav.Text = Value
        End Set
    End Property

    Public Property DatFineLavoro() As String
        Get
            Return dtpfinlav.Value.ToLongDateString
        End Get
        Set(ByVal Value As String)
            ' Same empty-string guard as datCre, so a blank value leaves the end date unchanged.
            If Value <> "" Then
                dtpfinlav.Value = CDate(Value)
            End If
        End Set
    End Property

    Public Property oraFinLav() As String
        Get
            Return tbOraFinLav.Text
        End Get
        Set(ByVal Value As String)
            tbOraFinLav.Text = Value
        End Set
    End Property

    Public Property pathArc() As String
        Get
            Return tbPth.Text
        End Get
        Set(ByVal Value As String)
            tbPth.Text = Value
        End Set
    End Property

End Class
End Namespace
