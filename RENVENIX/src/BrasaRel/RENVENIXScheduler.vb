Option Strict On
Imports ComponentGo.Calendars


Namespace BrasaRel
    Public Class RENVENIXScheduler

        Inherits RENVENIXUserControl

#Region "Costanti e classi interne"

        Enum IMMAGINI
            NOIMAGE = -1
            ''' <summary>
            ''' Same value as NOIMAGE, -1, so plain appointments take no picture from the image
            ''' list.
            ''' </summary>
            APPUNTAMENTO = -1
            ''' <summary>
            ''' Index 0 of imgLis, the image the designer keys as ANCORA.gif.
            ''' </summary>
            ANCORA = 0
        End Enum

        ''' <summary>
        ''' A calendar row matched by its Text. Resources with the same name are not told apart:
        ''' lookups by name return the first one.
        ''' </summary>
        Public Class Risorsa : Inherits ComponentGo.Calendars.Resource
            Enum TIPORIS
                NONNO
                PADRE
                FIGLIO
            End Enum

            'tabella di associazione tra tipo di risorsa e colore, caricate proprietà utente
            Public Shared colori As New Hashtable

            'A tutti gli effetti questo è un item della collezione ma ancora non ho capito come trattarlo...
            ReadOnly Property Index() As Integer
                Get
                    Return MyBase.Index
                End Get
            End Property

            'ATTENZIONE: per ora il controllo non gestisce risorse duplicate!!!
            Public Sub New(ByVal nome As String, Optional ByVal tipo As TIPORIS = Risorsa.TIPORIS.FIGLIO)
                MyBase.New()
                MyBase.SubItems.Add(New ComponentGo.Calendars.ResourceItem(nome))
                MyBase.SubItems.Add(New ComponentGo.Calendars.ResourceItem(tipo.ToString))
                Dim ColNull As New System.Drawing.Color
                Select Case tipo
                    Case TIPORIS.NONNO
                        ' Before ColInt has run the key is absent, Item returns Nothing and the
                        ' cast gives an empty colour.
                        Me.BackColor = CType(colori.Item("nonno"), Drawing.Color) 'ColNonnoRis
                    Case TIPORIS.PADRE
                        Me.BackColor = CType(colori.Item("padre"), Drawing.Color) 'ColPadreRis
                    Case TIPORIS.FIGLIO
                        Me.BackColor = CType(colori.Item("figlio"), Drawing.Color) 'ColFiglioRis
                    Case Else
                        Me.BackColor = CType(colori.Item("figlio"), Drawing.Color) 'Questa non dovrebbe mai accadere
                End Select

                'aggiungi qui la gestione di eventuali altre informazioni sulla
                'risorsa presenti nel dataset e/o non visualizzate attualmente nel controllo
                'ad esempio la startdate o la next al posto che essere nel const. del componente
            End Sub

            'AHI: Devo spariare una delle due...
            'ATTENZIONE!!!: vedi metodo precedente
            Public ReadOnly Property Descrizione() As String
                Get
                    Return MyBase.Text
                End Get
            End Property

            Public ReadOnly Property Nome() As String
                Get
                    Return MyBase.Text
                End Get
            End Property
        End Class

        ''' <summary>
        ''' One logical appointment shown on several rows. Each row gets its own GeneralAppointment
        ''' in subapps, and the properties here write through to all of them. The Slv dates are the
        ''' saved ones; the visible dates follow what the user dragged.
        ''' </summary>
        Public Class Appuntamento

#Region "classi per gestione differenziata subapps"

#Region "delegates eventi"
            Friend Delegate Sub AggiuntaRisorsaEventHandler(ByRef app As GeneralAppointment, ByVal idxris As Integer)
#End Region

            'Tipi di appuntamenti gestiti
            'Per ora uso i predefiniti, aggiungere delle nuove immagini nell'imagelist del Calendario
            'e aggiungere qui in fondo l'associazione tra tipo e indice dell'imaelist della nuova immagine
            Enum TIPOAPP
                INDEFINITO = -1
                APPUNTAMENTO = 0
                ANCORA = 1
            End Enum

            'classi interne solo per gestire visualizzazione dei sub_items
            Friend Class GeneralAppointment : Inherits ComponentGo.Calendars.Appointment

                'proprietà globali shared
                Private Shared TEXT_COLOR As Drawing.Color = Drawing.Color.Black
                Private Shared SELECTION_COLOR As Drawing.Color = Drawing.Color.DarkSalmon

                'proprietà pubblica e di gestione interna
                Public ID As String 'Riferimento immutabile all'appuntamento specifico
                ''' <summary>
                ''' Saved row index; ResourceIndex is the row shown.
                ''' </summary>
                Protected IDRisSlv As Integer 'Per riferimento risorsa originale

                'rimappatura proprietà con significato indipendente
                Public Shadows ReadOnly Property Resource() As RENVENIXScheduler.Risorsa
                    Get
                        Return CType(MyBase.Resource, RENVENIXScheduler.Risorsa)
                    End Get
                End Property

                'proprietà di comodo per chiarezza di codice, se vogliamo ci stanno
                Public Property RifRisSlv() As Integer
                    Get
                        Return Me.IDRisSlv
                    End Get
                    Set(value As Integer)
                        ' Writes the shown row too, so right after an assignment RisorsaCambiata
                        ' is False.
                        Me.ResourceIndex = value
                        Me.IDRisSlv = value
                    End Set
                End Property
                'Agg.1
                Public ReadOnly Property RifRisVis() As Integer
                    Get
                        Return MyBase.ResourceIndex
                    End Get
                End Property
                'Agg.1
                Public Sub New(ByVal idapp As String, ByVal rifRisorsa As Integer, ByVal dataInizio As Date, ByVal dataFine As Date, _
                                  Optional ByVal descrizione As String = "", Optional ByVal progressione As Integer = 0, Optional ByVal privato As Boolean = False, _
                                  Optional ByVal colore As Integer = -1, Optional ByVal gant As Boolean = False)
                    MyBase.New()
                    Me.ID = idapp
                    Me.RifRisSlv = rifRisorsa
                    Me.Start = dataInizio
                    Me.End = dataFine
                    Me.Text = descrizione
                    Me.ToolTip = descrizione
                    Me.Progress = progressione
                    Me.Private = privato
                    Me.LinkWithNext = gant
                    'metto la cnfiugazione della visualizazione in una funzione per poterla ridefinire in una classe figlia
                    Me.CnfVisApp(colore)
                End Sub

                ''' <summary>
                ''' Called from the constructor, so an override runs before any constructor body of
                ''' a derived class. Overrides may rely only on shared fields and the argument.
                ''' </summary>
                Protected Overridable Sub CnfVisApp(ByVal colore As Integer)
                    ' With the default colore of -1, FromArgb gives opaque white, all four bytes
                    ' 255.
                    MyBase.BackColor = Drawing.Color.FromArgb(colore)
                    Me.ForeColor = TEXT_COLOR
                    Me.BusyColor = SELECTION_COLOR
                    Me.BeginTerminator = ComponentGo.Calendars.AppTerminator.None
                    Me.EndTerminator = ComponentGo.Calendars.AppTerminator.None
                    Me.ImageIndex = IMMAGINI.APPUNTAMENTO
                End Sub

                'questa proprietà UNA VOLTA ASSEGNATA non si può più modificare senza creare un nuovo appuntamento
                'e questa funzione ci dice se un appuntamento è stato spostato di risorsa

                Public Function RisorsaCambiata() As Boolean
                    ' True when the row shown differs from the saved row.
                    If RifRisSlv = RifRisVis Then
                        Return False
                    Else
                        Return True
                    End If
                End Function

                Friend Sub RestoreRisorsa()
                    ' Assigning the property to itself pushes the saved index back into
                    ' ResourceIndex and returns the subapp to its saved row.
                    RifRisSlv = RifRisSlv
                End Sub

                'per aggiornare correttamente l'appunt.come originale dopo il salvataggio su db
                Friend Sub Sposta()
                    ' Accepts the shown row as the new saved row.
                    RifRisSlv = RifRisVis
                End Sub

                ''' <summary>
                ''' Compares row, text and dates, not ID, so two distinct subapps with equal values
                ''' are equal. A Nothing on either side gives False.
                ''' </summary>
                Public Shared Operator =(ByVal app1 As GeneralAppointment, ByVal app2 As GeneralAppointment) As Boolean
                    If IsNothing(app1) OrElse IsNothing(app2) Then Return False
                    If app1.ResourceIndex = app2.ResourceIndex AndAlso app1.Text = app2.Text AndAlso app1.Start = app2.Start AndAlso app1.End = app2.End Then Return True
                    Return False
                End Operator

                ''' <summary>
                ''' Two Nothings are not different; a single Nothing is.
                ''' </summary>
                Public Shared Operator <>(ByVal app1 As GeneralAppointment, ByVal app2 As GeneralAppointment) As Boolean
                    If IsNothing(app1) AndAlso IsNothing(app2) Then Return False
                    Return Not (app1 = app2)
                End Operator

            End Class

            Friend Class Anchor : Inherits GeneralAppointment
                ''' <summary>
                ''' These shared fields hide the private ones in GeneralAppointment. ColInt sets the
                ''' selection colour of Anchor and Appointment, and only their overrides read them;
                ''' an app of type INDEFINITO keeps DarkSalmon.
                ''' </summary>
                Public Shared TEXT_COLOR As Drawing.Color = Drawing.Color.Black
                Public Shared SELECTION_COLOR As Drawing.Color = Drawing.Color.DarkSalmon
                Public Sub New(ByVal idapp As String, ByVal rifRisorsa As Integer, ByVal dataInizio As Date, ByVal dataFine As Date, _
                                 Optional ByVal descrizione As String = "", Optional ByVal progressione As Integer = 0, Optional ByVal privato As Boolean = False, _
                                 Optional ByVal colore As Integer = -1, Optional ByVal gant As Boolean = False)
                    MyBase.New(idapp, rifRisorsa, dataInizio, dataFine, descrizione, progressione, privato, colore, gant)
                End Sub
                'riferimento per le ancore
                Protected Overrides Sub CnfVisApp(colore As Integer)
                    MyBase.BackColor = Drawing.Color.FromArgb(colore)
                    Me.ForeColor = TEXT_COLOR
                    Me.BusyColor = SELECTION_COLOR
                    Me.BeginTerminator = ComponentGo.Calendars.AppTerminator.Diagonal
                    Me.EndTerminator = ComponentGo.Calendars.AppTerminator.Diagonal
                    Me.ImageIndex = IMMAGINI.ANCORA
                End Sub
            End Class

            Friend Class Appointment : Inherits GeneralAppointment
                Public Shared TEXT_COLOR As Drawing.Color = Drawing.Color.Black
                Public Shared SELECTION_COLOR As Drawing.Color = Drawing.Color.DarkSalmon

                Public Sub New(ByVal idapp As String, ByVal rifRisorsa As Integer, ByVal dataInizio As Date, ByVal dataFine As Date, _
                                 Optional ByVal descrizione As String = "", Optional ByVal progressione As Integer = 0, Optional ByVal privato As Boolean = False, _
                                 Optional ByVal colore As Integer = -1, Optional ByVal gant As Boolean = False)
                    MyBase.New(idapp, rifRisorsa, dataInizio, dataFine, descrizione, progressione, privato, colore, gant)
                End Sub

                Protected Overrides Sub CnfVisApp(colore As Integer)
                    MyBase.BackColor = Drawing.Color.FromArgb(colore)
                    Me.ForeColor = TEXT_COLOR
                    Me.BusyColor = SELECTION_COLOR
                    Me.BeginTerminator = ComponentGo.Calendars.AppTerminator.None
                    Me.EndTerminator = ComponentGo.Calendars.AppTerminator.None
                    Me.ImageIndex = IMMAGINI.APPUNTAMENTO
                End Sub

            End Class

#End Region
            'definizione proprietà appuntamento "utente" (devono essere disponibili a runtime!!!)
            'db_key
            Private myid As String 'proprietà non visibile
            Private ini As Date '*** sto keggel ***, se tento di ritornare dotnetinizio appena l'ho definito 
            Private fin As Date '    quello lo ha SEMPRE preso per la dataini originale (dovrebbe essere by value?!?)
            'quindi creo questa schifezza artigianale abberrante, ma funzionale
            'semplicemente sono andato a nascondere le proprietà Start e End ereditate e uso le mie,
            'hidden perchè visivamente non tornano (la dataininslv è + piccola della dtfineslv)
            Private inislv As Date
            Private finslv As Date
            Private owner As String
            Private des As String 'Mi serve per gestirlo a runtime mentre la text rappresenta quello che viene visualizzato
            Public tipo As TIPOAPP 'Idem
            Private prog As Integer
            Private pri As Boolean
            Private cat As Drawing.Color
            Private subapps As ArrayList
            Private selected As Boolean
            Private linked As Boolean
            'eventi mio/i di comodo bis
            Friend Event AggiuntaRisorsa As Appuntamento.AggiuntaRisorsaEventHandler

#Region " proprietà bis "
            Public ReadOnly Property ID() As String
                Get
                    Return myid
                End Get
            End Property
            Public ReadOnly Property DataInizio() As Date 'visibile all'utente (vedi comento sopra)
                Get
                    ' The getter writes the cache. It stores and returns the first subapp Start
                    ' that differs from ini, otherwise it returns ini unchanged, so reading it can
                    ' change ini.
                    For Each x As GeneralAppointment In subapps
                        If x.Start <> ini Then                      'in pratica controllo che 
                            ini = x.Start                           'nelle subapps ci sia almeno un app
                            Return ini                              'con data diversa
                        End If                                      'in cui ini uguale la dataini originale 
                    Next                                            '(credo al max ce ne puoi essere uno)
                    Return ini
                End Get
            End Property
            Public Property DataInizioSlv() As Date 'ma all'interno, alla fine, quella che viene salvata dal componente è sempre questa
                Get
                    Return inislv
                End Get
                Set(ByVal value As Date)
                    Me.ini = value
                    Me.inislv = value
                    For Each x As GeneralAppointment In subapps
                        x.Start = value
                    Next
                End Set
            End Property
            Public ReadOnly Property DataFine() As Date
                Get
                    For Each x As GeneralAppointment In subapps
                        If x.End <> fin Then
                            fin = x.End
                            Return fin
                        End If
                    Next
                    Return fin
                End Get
            End Property
            Public Property DataFineSlv() As Date
                Get
                    Return finslv
                End Get
                Set(ByVal value As Date)
                    Me.fin = value
                    Me.finslv = value
                    For Each x As GeneralAppointment In subapps
                        x.End = value
                    Next
                End Set
            End Property
            Public Property Durata() As TimeSpan
                Get
                    ' Reads the first subapp, so the app needs at least one resource before Durata
                    ' is read. The setter writes every subapp.
                    Return CType(subapps.Item(0), GeneralAppointment).Duration
                End Get
                Set(ByVal value As TimeSpan)
                    For Each x As GeneralAppointment In subapps
                        x.Duration = value
                    Next
                End Set
            End Property
            Public Property Progress() As Integer
                Get
                    Return prog
                End Get
                Set(ByVal value As Integer)
                    Me.prog = value
                    ' Progress runs from 0 to 100 and fades red into blue. 0 gives (255, 0, 0),
                    ' 100 gives (0, 0, 255), and 50 gives red 127 and blue 128, because CInt
                    ' rounds 127.5 to the even 128. Outside 0..100 a component leaves 0..255 and
                    ' FromArgb throws.
                    Dim clp As Drawing.Color = Drawing.Color.FromArgb(255, 255 - CInt(value * 2.55), 0, CInt(value * 2.55))
                    For Each x As GeneralAppointment In subapps
                        x.Progress = value
                        x.ProgressColor = clp
                    Next
                End Set
            End Property

            Public Property Privato() As Boolean
                Get
                    Return pri
                End Get
                Set(ByVal value As Boolean)
                    For Each x As GeneralAppointment In subapps
                        x.Private = value
                    Next
                    Me.pri = value
                End Set
            End Property
            Public ReadOnly Property Proprietario() As String
                Get
                    Return Me.owner
                End Get
            End Property

            Public Property Categoria() As Drawing.Color
                Get
                    Return Me.cat
                End Get
                Set(ByVal value As Drawing.Color)
                    For Each x As GeneralAppointment In subapps
                        x.BackColor = value
                    Next
                    Me.cat = value
                End Set
            End Property
            Public ReadOnly Property SubApp() As ArrayList
                Get
                    Return Me.subapps
                End Get
            End Property
            Default Friend ReadOnly Property SubAppPerIdx(ByVal idxsubapp As Integer) As GeneralAppointment
                Get
                    ' An index out of range gives Nothing instead of an exception.
                    If idxsubapp > -1 AndAlso idxsubapp < subapps.Count Then
                        Return CType(subapps.Item(idxsubapp), GeneralAppointment)
                    Else
                        Return Nothing
                    End If
                End Get
            End Property
            Friend ReadOnly Property SubAppPerRes(ByVal idxres As Integer) As GeneralAppointment
                Get
                    For Each x As GeneralAppointment In subapps
                        ' Matches the saved row.
                        If x.RifRisSlv = idxres Then
                            Return x
                        End If
                    Next
                    Return Nothing
                End Get
            End Property
            Friend Property Seleziona() As Boolean
                Get
                    Return selected
                End Get
                Set(ByVal value As Boolean)
                    For Each x As GeneralAppointment In subapps
                        x.Selected = value
                    Next
                    Me.selected = value
                End Set
            End Property
            Friend Property LinkWithNext() As Boolean 'Altrimenti sarebbe costante il collegamento!!!
                Get
                    Return linked
                End Get
                Set(ByVal value As Boolean)
                    ' Only the first subapp carries the link flag, and it must exist.
                    CType(Me.SubApp(0), GeneralAppointment).LinkWithNext = value
                    Me.linked = value
                End Set
            End Property
#End Region
            Public Sub New(ByVal dataInizio As Date, ByVal dataFine As Date, _
                           Optional ByVal proprietario As String = "", Optional ByVal descrizione As String = "", _
                           Optional ByVal tipoapp As TIPOAPP = TIPOAPP.INDEFINITO, Optional ByVal progressione As Integer = 0, _
                           Optional ByVal privato As Boolean = False, Optional ByVal colore As Integer = -1, _
                           Optional ByVal id As String = "")
                ' The list is created first because the property setters below loop over it. With
                ' no subapps yet they only store the values, and AddRes later passes them to each
                ' new subapp.
                Me.subapps = New ArrayList
                Me.DataInizioSlv = dataInizio
                Me.DataFineSlv = dataFine
                Me.owner = proprietario
                Me.des = descrizione
                Me.tipo = tipoapp
                Me.Progress = progressione
                Me.Privato = privato
                Me.Categoria = Drawing.Color.FromArgb(colore)
                Me.myid = id
            End Sub

            ''' <summary>
            ''' The subapp class follows tipo, and INDEFINITO builds a plain GeneralAppointment. A
            ''' new subapp starts from the visible dates and is never linked. The event lets a
            ''' calendar that already holds this app display the new subapp. Before AddApp no
            ''' handler is attached, and AddApp's own loop shows it.
            ''' </summary>
            Public Function AddRes(ByVal idx As Integer) As Boolean
                Dim x As GeneralAppointment
                Select Case tipo
                    Case TIPOAPP.ANCORA
                        x = New Anchor(ID, idx, DataInizio, DataFine, des, prog, pri, cat.ToArgb, False)
                    Case TIPOAPP.APPUNTAMENTO
                        x = New Appointment(ID, idx, DataInizio, DataFine, des, prog, pri, cat.ToArgb, False)
                    Case Else
                        x = New GeneralAppointment(ID, idx, DataInizio, DataFine, des, prog, pri, cat.ToArgb, False)
                End Select
                subapps.Add(x)
                'questo svento è pensato per aggiungere l'effettiva subapp (SE inferiore alla risorsa
                'visualizzata) alla collezione del calendario, e noi che facciamo gli stronzi? 
                'lo mettiamo in ascolto dell'evento aggiungendo un delegato
                RaiseEvent AggiuntaRisorsa(x, idx)
                Return True
            End Function

            Public Function RemRes(ByVal idx As Integer) As Boolean
                ' Matches the shown row, not the saved one. Only the first match is removed, and
                ' its link flag passes to the subapp after it. Removing inside the loop causes no
                ' trouble because the function returns at once.
                For i As Integer = 0 To Me.subapps.Count - 1
                    Dim a As GeneralAppointment
                    a = CType(Me.subapps(i), GeneralAppointment)
                    If a.RifRisVis = idx Then
                        If i + 1 < Me.subapps.Count Then
                            CType(Me.subapps(i + 1), GeneralAppointment).LinkWithNext = a.LinkWithNext
                        End If
                        Me.subapps.Remove(a)
                        Return True
                    End If
                Next
                Return False
            End Function

            Public Function DataInizioCambiata() As Boolean
                If Me.DataInizio = Me.DataInizioSlv Then
                    Return False
                Else
                    Return True
                End If
            End Function
            Public Function DataFineCambiata() As Boolean
                If Me.DataFine = Me.DataFineSlv Then
                    Return False
                Else
                    Return True
                End If
            End Function
            Public Function DataCambiata() As Boolean
                ' Or, not OrElse: both getters run, so ini and fin are both refreshed from the
                ' subapps even when the start alone has changed.
                Return Me.DataInizioCambiata Or Me.DataFineCambiata
            End Function
            Friend Sub RestoreDataInizio()
                'se qualcuno mi cambia un sub app in modo autonomo li riporto allo stato originario
                'tanto da "debug" non deve accadere MAI, perchè il componente non ha eventi da segnalare dopo
                'che li ho inseriti e messi in ascolto!
                Me.DataInizioSlv = Me.DataInizioSlv 'oppure "ini"?? Questione di punti di vista!
                For Each x As GeneralAppointment In Me.SubApp
                    x.Start = Me.DataInizioSlv
                Next
            End Sub

            Friend Sub RestoreDataFine()
                'stessa cosa come sopra
                Me.DataFineSlv = Me.DataFineSlv
                For Each x As GeneralAppointment In Me.SubApp
                    x.End = Me.DataFineSlv
                Next
            End Sub
            Friend Sub RestoreRisorse()
                'stessa cosa come sopra
                For Each x As GeneralAppointment In Me.SubApp
                    x.RestoreRisorsa()
                Next
            End Sub

            Friend Sub Restore()
                Me.RestoreDataInizio()
                Me.RestoreDataFine()
                Me.RestoreRisorse()
            End Sub

            Friend Sub Sposta()
                'se è stata modificata la data di una subapp modifico LO STESSO
                'la riferimento di risorsa e l'appuntamento per mantenere i link
                'e lo faccio anche se non è collegato a nulla (viva la generalità)
                Dim x As GeneralAppointment = Nothing
                ' x is declared outside the loop, so after a loop without Exit For it still holds
                ' the last subapp. The IsNothing check below only catches an empty list. When no
                ' subapp moved, the last one's dates equal the saved ones and the same values are
                ' written back.
                For Each x In subapps
                    If x.End <> Me.finslv OrElse x.Start <> Me.inislv Then Exit For
                Next
                ' Every subapp takes the dates of the first one found moved, and each accepts its
                ' current row as its saved row.
                If Not IsNothing(x) Then
                    Me.DataInizioSlv = x.Start
                    Me.DataFineSlv = x.End
                    For Each x In subapps
                        x.Start = Me.DataInizioSlv
                        x.End = Me.DataFineSlv
                        x.Sposta()
                    Next
                End If
            End Sub

            'i prossimi tre membri sono utili per passare attraverso DelApp
            'le informazioni sulle risorse che sono visualizzate o slv
            Public Function Risorse() As String()
                Dim i As Integer
                ' With no subapps this declares ret(-1), an empty array. An entry stays Nothing
                ' for a subapp that has no resource.
                Dim ret(Me.subapps.Count - 1) As String
                i = 0
                For Each x As GeneralAppointment In subapps
                    If Not IsNothing(x.Resource) Then ret(i) = x.Resource.Nome
                    i = i + 1
                Next
                Return ret
            End Function

            Public Function IdxRis() As Integer()
                Dim i As Integer
                Dim ret(Me.subapps.Count - 1) As Integer
                i = 0
                For Each x As GeneralAppointment In subapps
                    ret(i) = x.RifRisVis
                    i = i + 1
                Next
                Return ret
            End Function

            Public Function IdxRisSlv() As Integer()
                Dim i As Integer
                Dim ret(Me.subapps.Count - 1) As Integer
                i = 0
                For Each x As GeneralAppointment In subapps
                    ret(i) = x.RifRisSlv
                    i = i + 1
                Next
                Return ret
            End Function

            Public Function Condiviso() As Boolean

                ' Shared means shown on more than one row.
                If Me.subapps.Count > 1 Then
                    Return True
                Else
                    Return False
                End If

            End Function


            ''' <summary>
            ''' Appointments are equal when their IDs match. Nothing on either side gives False, so
            ''' a = Nothing is never True, and &lt;&gt; below is True for a single Nothing. The
            ''' chain loops rely on this to stop at Nothing.
            ''' </summary>
            Public Shared Operator =(ByVal app1 As Appuntamento, ByVal app2 As Appuntamento) As Boolean
                If IsNothing(app1) OrElse IsNothing(app2) Then Return False
                If app1.myid = app2.myid Then Return True
                Return False
            End Operator

            Public Shared Operator <>(ByVal app1 As Appuntamento, ByVal app2 As Appuntamento) As Boolean
                If IsNothing(app1) AndAlso IsNothing(app2) Then Return False
                Return Not (app1 = app2)
            End Operator

        End Class

        Private Class Calendario : Inherits ComboCalendar
            'Ad ogni rigenerazione dell'appuntamento le subapps vengono inserite ex novo
            'per tenere traccia del progetto/appuntamento reale in modo persistente
            'guardiamo le hashtable
            Private IDapps As Hashtable
            Private IDprev As Hashtable
            Private IDnext As Hashtable
            'per limitare l'overhead inseriamo la memorizzazione dell'attuale selezione
            Private prisel As Appuntamento
            Private secsel As Appuntamento

            Default Public Property App(ByVal currid As String) As Appuntamento
                Get
                    ' Hashtable rejects a Nothing key, so a Nothing id is answered with Nothing
                    ' here and ignored by the setter; the same holds for NextAppID and PrevAppID.
                    If IsNothing(currid) Then Return Nothing
                    If IDapps.ContainsKey(currid) Then
                        Dim ogg As Object = IDapps.Item(currid)
                        If IsNothing(ogg) Then
                            Return Nothing
                        Else
                            Return CType(ogg, Appuntamento)
                        End If
                    Else
                        Return Nothing
                    End If
                End Get
                Set(ByVal value As Appuntamento)
                    If IsNothing(currid) Then
                        Exit Property
                    Else
                        If IDapps.ContainsKey(currid) Then
                            ' Assigning Nothing keeps the key, and the getter then returns Nothing
                            ' as if the key were absent.
                            IDapps.Item(currid) = value
                        Else
                            IDapps.Add(currid, value)
                        End If
                    End If
                End Set
            End Property

            Public Property NextAppID(ByVal currid As String) As String
                Get
                    If IsNothing(currid) Then Return Nothing
                    If IDnext.ContainsKey(currid) Then
                        Dim ogg As Object = IDnext.Item(currid)
                        If IsNothing(ogg) Then
                            Return Nothing
                        Else
                            Return CType(ogg, String)
                        End If
                    Else
                        Return Nothing
                    End If
                End Get
                Set(ByVal value As String)
                    If IsNothing(currid) Then
                        Exit Property
                    Else
                        If IDnext.ContainsKey(currid) Then
                            IDnext.Item(currid) = value
                        Else
                            IDnext.Add(currid, value)
                        End If
                    End If
                End Set
            End Property

            Public Property PrevAppID(ByVal currid As String) As String
                Get
                    If IsNothing(currid) Then Return Nothing
                    If IDprev.ContainsKey(currid) Then
                        Dim ogg As Object = IDprev.Item(currid)
                        If IsNothing(ogg) Then
                            Return Nothing
                        Else
                            Return CType(ogg, String)
                        End If
                    Else
                        Return Nothing
                    End If
                End Get
                Set(ByVal value As String)
                    If IsNothing(currid) Then
                        Exit Property
                    Else
                        If IDprev.ContainsKey(currid) Then
                            IDprev.Item(currid) = value
                        Else
                            IDprev.Add(currid, value)
                        End If
                    End If
                End Set
            End Property

            Public Sub New()
                MyBase.New()

                'gestiamo la visualizzazione 
                Me.ResourceScheduler.AppointmentBoxStyle = AppointmentBoxStyle.Normal
                'setting visualiz base
                Me.ShowShadows = True
                Me.ResourceScheduler.HeaderStyle = ComponentGo.Calendars.ResourceSchedulerHeaderStyle.Mixed
                Me.ResourceScheduler.HoursResolution = ComponentGo.Calendars.HoursResolutions._30Minutes
                Me.ResourceScheduler.CellWidth = 15
                Me.ResourceScheduler.LeftResourceWidth = 140
                'limitiamo le risorzluioni disponibili della quanitità di spazio disponibile, altrimenti i calendari -e i testi con le ore non vengono visualizzati correttamente-
                Me.AvailableResolutions = CType(2846, HoursResolutions)
                '... e quelle disponibili per il pulsante
                Me.VisibleButtons = CType(4642, ComponentGo.Calendars.VisibleButtons)
                ' Exactly these three behaviours are enabled: resizing appointments, deleting
                ' appointments and deleting resources.
                Me.BehaviorsOptions = CType(ComponentGo.Calendars.BehaviorOptions.AppointmentResizing Or ComponentGo.Calendars.BehaviorOptions.UserCanDeleteAppointments Or ComponentGo.Calendars.BehaviorOptions.UserCanDeleteResources, BehaviorOptions)
                prisel = Nothing
                secsel = Nothing
                IDapps = New Hashtable
                IDnext = New Hashtable
                IDprev = New Hashtable
            End Sub

            Public Shadows Property SelectedResource() As Integer
                Get
                    Return MyBase.SelectedResource
                End Get
                Set(ByVal value As Integer)
                    MyBase.SelectedResource = value
                End Set
            End Property

            Public Function AddRes(ByRef ris As Risorsa) As Boolean
                ' No duplicate check. GetResIdx and GetRes by name return the first resource with
                ' that text.
                MyBase.Resources.Add(ris)
                Return True
            End Function

            Public Function DelRes(ByVal nome As String) As Boolean
                Dim x As Risorsa = Me.GetRes(nome)
                If IsNothing(x) Then Return False
                MyBase.Resources.Remove(x)
                Return True
            End Function

            Public Shadows Function GetRes(ByVal idx As Integer) As Risorsa
                If Me.IsRes(idx) Then
                    Return CType(Me.Resources.Item(idx), Risorsa)
                End If
                Return Nothing
            End Function

            Public Shadows Function GetRes(ByVal nome As String) As Risorsa
                If Me.IsRes(nome) Then
                    Return CType(Me.Resources.Item(Me.GetResIdx(nome)), Risorsa)
                End If
                Return Nothing
            End Function

            Public Function GetResIdx(ByVal nomeRis As String) As Integer
                For i As Integer = 0 To Me.Resources.Count - 1
                    ' Exact, case-sensitive comparison of the resource text.
                    If Me.Resources.Item(i).Text = nomeRis Then Return i
                Next
                Return -1
            End Function

            Public Overloads Function IsRes(ByVal nomeRisorsa As String) As Boolean
                For Each x As ComponentGo.Calendars.Resource In Me.Resources
                    If x.Text = nomeRisorsa Then Return True
                Next
                Return False
            End Function

            Public Overloads Function IsRes(ByRef Ris As Risorsa) As Boolean
                If IsNothing(Ris) Then Return False
                Return Me.Resources.Contains(Ris)
            End Function

            Public Overloads Function IsRes(ByVal idx As Integer) As Boolean
                If idx > -1 AndAlso idx < Me.Resources.Count AndAlso Not IsNothing(Me.Resources(idx)) Then Return True
                Return False
            End Function

            Public Overloads Function AddApp(ByRef app As Appuntamento) As Boolean
                'AHI: non c'è una differenziazione tra subappuntamenti inseriti per volere dell'utente per
                'condivisione e quelli inseriti per necessità tecnica nella visualizzazione differenziata
                'li considero entrambi con lo stesso trattamento:
                'ripulisco il db e aggiungo la versione aggiornata di tutto il mio/i
                'altrimenti dovrei controllare ogni volta se mette o toglie risorse ecc.
                'Loop per inserire tutti i sottoappuntamenti nel calendario
                Dim esito As Boolean = True

                ' Registered first so the link lookups below can find it.
                Me.App(app.ID) = app

                For Each x As Appuntamento.GeneralAppointment In app.SubApp
                    ' Each subapp goes to its saved row. Subapps whose row does not exist yet are
                    ' not shown.
                    Me.ShowSubApp(x, x.RifRisSlv)
                Next

                'gestione dei link
                Dim tmp As String
                ' Links recorded by SetLink before one end existed are completed here, in either
                ' direction. A refusal makes AddApp return False even though the app is already
                ' registered and shown.
                tmp = Me.PrevAppID(app.ID)
                If Not IsNothing(tmp) AndAlso Not IsNothing(Me.App(tmp)) Then esito = esito And Me.AggiungiLinkGant(Me.App(tmp), app)
                tmp = Me.NextAppID(app.ID)
                If Not IsNothing(tmp) AndAlso Not IsNothing(Me.App(tmp)) Then esito = esito And Me.AggiungiLinkGant(app, Me.App(tmp))
                'Se l'appuntamento agg. ha degli agganci nella macro app è possibile che debba 
                'essere visualizzata una subapp (in base alla risorsa visualizzata)

                'gestiamo la visualizzazione delle sub_app in base alla risorsa
                AddHandler app.AggiuntaRisorsa, AddressOf Me.ShowSubApp

                'Restituisco il valore della catena di aggiunta link per verificare
                'che in presenza di altri appuntamenti su questa risorsa non se ne creino di 
                'sovrapposti, quindi visibili sullo stesso progetto/attività/task. 
                Return esito
            End Function

            Private Sub ShowSubApp(ByRef app As Appuntamento.GeneralAppointment, ByVal idxris As Integer)

                ' A subapp is shown only when its row exists, and never twice.
                If Me.IsRes(idxris) AndAlso Not Me.Appointments.Contains(app) Then
                    Me.Appointments.Add(app)
                End If

            End Sub

            'NOTA CHE "DataIniElim" & "DataFineEdim" sono BORROW dei parametri effettivi passati
            'ovvero di fatto non vengono riportati i nuovi valori
            Public Overloads Function DelApp(ByRef app As Appuntamento) As Integer()
                Dim IdxResNoVis As New ArrayList
                Dim d1 As New RENVENIX.RENVENIXDialog.Dialog
                Dim p1 As RENVENIX.RENVENIXDialog.frmDia.sctButDia()
                Dim dr As System.Windows.Forms.DialogResult

                'aggiornati qua controlli su idapp
                If IsNothing(Me.App(app.ID)) Then Return Nothing

                ' Yes deletes every subapp, OK only the one on the selected row, and No cancels.
                ' The Yes of the non-shared dialog leads to the same delete-all branch.
                If app.Condiviso Then
                    ReDim p1(2)
                    p1(0).TestoButton = "Elimina tutti"
                    p1(0).DialogResult = Windows.Forms.DialogResult.Yes
                    p1(0).WidthButton = 120
                    p1(1).TestoButton = "Elimina selezionato"
                    p1(1).DialogResult = Windows.Forms.DialogResult.OK
                    p1(1).WidthButton = 120
                    p1(2).TestoButton = "Annulla"
                    p1(2).DialogResult = Windows.Forms.DialogResult.No
                    p1(2).WidthButton = 120
                    dr = d1.RENVENIXMsgBoxCustom("L'appuntamento è condiviso tra più utenti:" & Chr(13) & "Cosa vuoi fare?", p1, "Elimina Appuntamento", 400, Nothing, Nothing)
                Else
                    dr = d1.RENVENIXMsgBox("Vuoi eliminare l'appuntamento?", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_YesNo, True, "Elimina Appuntamento", Nothing, False, Nothing)
                End If

                Select Case dr
                    Case Windows.Forms.DialogResult.OK 'Elimina selezionato
                        ' SubAppPerRes matches the saved row while RemRes matches the shown one.
                        ' They pick the same subapp only when it has not been moved to another
                        ' row.
                        Me.Appointments.Remove(app.SubAppPerRes(Me.SelectedResource))
                        'AHI: il "BORROW" viene effettuato qui e lo devo risolvere
                        app.RemRes(Me.SelectedResource)
                        IdxResNoVis.Add(Me.SelectedResource)

                        ' The app stays on its other rows and so in its chain: each link is cleared
                        ' and built again by AggiungiLinkGant, which redraws the marker from the
                        ' subapps left.
                        If Not IsNothing(Me.PrevAppID(app.ID)) Then
                            Dim prevapp As Appuntamento = Me.App(Me.PrevAppID(app.ID))
                            Me.PrevAppID(app.ID) = Nothing
                            Me.NextAppID(prevapp.ID) = Nothing
                            Me.AggiungiLinkGant(prevapp, app) 'Cos' sbianca il marker di collegamento
                        End If

                        If Not IsNothing(Me.NextAppID(app.ID)) Then
                            Dim nextapp As Appuntamento = Me.App(Me.NextAppID(app.ID))
                            Me.NextAppID(app.ID) = Nothing
                            Me.PrevAppID(nextapp.ID) = Nothing
                            Me.AggiungiLinkGant(app, nextapp) 'Cos' sbianca il marker di collegamento
                        End If

                    ' Only subapps currently in the calendar are reported. The previous app's next
                    ' pointer is then spliced to this app's next, and the next app's previous pointer
                    ' to this app's previous.
                    Case Windows.Forms.DialogResult.Yes 'Elimina tutti
                        For Each x As Appuntamento.GeneralAppointment In app.SubApp
                            If Me.Appointments.Contains(x) Then
                                IdxResNoVis.Add(x.RifRisSlv)
                                Me.Appointments.Remove(x)
                            End If
                        Next
                        If Not IsNothing(Me.PrevAppID(app.ID)) Then
                            If IsNothing(Me.NextAppID(app.ID)) Then
                                Me.NextAppID(Me.PrevAppID(app.ID)) = Nothing
                            Else
                                Me.NextAppID(Me.PrevAppID(app.ID)) = Me.NextAppID(app.ID)
                            End If
                        End If
                        Me.PrevAppID(Me.NextAppID(app.ID)) = Me.PrevAppID(app.ID)
                        ' Keeps the key with a Nothing value, so App returns Nothing for this ID.
                        Me.App(app.ID) = Nothing 'negativizzo il riferimento correttamente!

                    Case Windows.Forms.DialogResult.No 'L'utente ci ha ripensato e non lo vuole + eliminare
                        Return Nothing

                End Select
                ' With no rows this declares ret(-1), an empty array.
                Dim ret(IdxResNoVis.Count - 1) As Integer
                IdxResNoVis.CopyTo(ret)
                Return ret
            End Function


            'AHI: l'overload con argomento stringa non c'è ancora, non c'è ancora chiarezza se il componente lo prevede...
            Public Function FirstSelected() As Appuntamento
                Return Me.prisel
            End Function

            Public Function SecondSelected() As Appuntamento
                Return Me.secsel
            End Function

            'METODI UTENTE!!!
            Public Overloads Sub Seleziona(ByRef app As Appuntamento.GeneralAppointment)
                If IsNothing(app) Then
                    Exit Sub
                End If
                ' An ID that is not registered yields Nothing, and the overload below returns at
                ' once.
                Me.Seleziona(CType(IDapps.Item(app.ID), Appuntamento))
                Me.SelectedResource = app.RifRisSlv
            End Sub

            ''' <summary>
            ''' The first app selected becomes prisel. Any other app becomes secsel and replaces an
            ''' earlier secsel; selecting prisel again changes nothing. Ctrl+click linking depends
            ''' on this two-slot order.
            ''' </summary>
            Public Overloads Sub Seleziona(ByRef app As Appuntamento)

                If IsNothing(app) Then
                    Exit Sub
                End If
                app.Seleziona = True
                If IsNothing(Me.prisel) Then
                    ' Needs at least one subapp, because the row is taken from subapp 0's saved
                    ' row.
                    Me.prisel = app
                    'Mi riferisco alla prima subapp visualizzata per selezionare la risorsa, quindi 
                    'sempre quella col riferimento risorsa originale
                    Me.SelectedResource = app(0).RifRisSlv
                Else
                    'AHI: situazione anomala di 3 app alla volta selezionati?!?
                    If Me.prisel = app Then
                        'Credo sia solo dino visul, quindi al prossimo refeshh non la vedremo + questoavviso
                    Else
                        Me.secsel = app
                    End If
                End If

            End Sub

            Public Sub DeselezionaTutti()
                Me.Appointments.UnselectAll()
                Me.prisel = Nothing
                Me.secsel = Nothing
            End Sub

            ''' <summary>
            ''' Both parameters are ByRef. When the dates show the link runs backwards, the two are
            ''' swapped here, and so are the caller's variables; after the call appsor always holds
            ''' the earlier app. Nothing changes and False is returned when the apps overlap, when
            ''' either side already has a different neighbour, or when the link would close a loop.
            ''' </summary>
            Public Shadows Function AggiungiLinkGant(ByRef appsor As Appuntamento, _
                                               ByRef appdes As Appuntamento) As Boolean

                'L'appuntamento sorgente viene scelto in base alle date 
                'Si possono verificare 3 casi
                '1. Le due macro app sono adiacenti
                '--------------++++++++++++++
                '2. C'è un buco tra le due macro app
                '------------------   ++++++++++++++
                '3. le due macro app sono sovrapposte
                '------------------++++++++++++++++++++--------

                'Se le date sono sovrapposte non gestiamo il link

                Dim appapp As Appuntamento

                ' Example: source 9:00-10:00 and destination 10:00-11:00 pass straight through,
                ' since adjacent counts as ordered. Source 10:00-11:00 with destination 9:00-10:00
                ' is swapped. Source 9:00-11:00 with destination 10:00-12:00 overlaps and returns
                ' False.
                If appdes.DataInizio < appsor.DataFine Then
                    If appdes.DataFine <= appsor.DataInizio Then
                        'Siamo nel caso in cui è invertito il senso del collegamento
                        appapp = appdes
                        appdes = appsor
                        appsor = appapp
                    Else
                        Return False
                    End If
                End If

                If Not IsNothing(Me.App(Me.NextAppID(appsor.ID))) Then
                    'In questo caso o c'era già un collegamento, se piazziamo una ancora sopra un app collegata
                    'e quindi dobbiamo vedere se è sopra alla freccia, cioè l'ultima subapp dell'app precedente
                    'coincide con la prima subapp dell'app successiva
                    If Me.App(Me.NextAppID(appsor.ID)) <> appdes Then
                        'non rispetta il controllo...esco subito
                        Return False
                    Else
                        'Tolgo il riferimento cosi da tenere un solo collegamento esplicito
                        Me.NextAppID(appsor.ID) = Nothing
                        Me.PrevAppID(appdes.ID) = Nothing
                    End If
                ElseIf Not IsNothing(Me.App(Me.PrevAppID(appdes.ID))) Then
                    'Nessun link appena creato deve prevedere un link indiretto, 
                    'lo scavalcherebbe, risulterebbe cioè inutile e dannoso
                    'A meno che il valore dell'id che ho trovato non corrisponda all'ancora sorgente
                    If Me.App(Me.PrevAppID(appdes.ID)) <> appsor Then
                        Return False
                    Else
                        'Tolgo il riferimento cosi da tenere un solo collegamento esplicito
                        Me.NextAppID(appsor.ID) = Nothing
                        Me.PrevAppID(appdes.ID) = Nothing
                    End If
                End If

                'Aggiungo (o rimuovo) risorse sopra quelle visualizzate (lo faccio anche se non ce n'è bisogno, 
                'tanto come effetto un pò brutto visualizzo le subapp di elementi "inferiori")
                'Compatto l'albero degli appuntameti a cui riconnettermi per aggiungere i link
                Dim idi As String
                idi = appsor.ID
                ' Walks the prev pointers up to the head of the source's chain. This relies on the
                ' prev map holding no cycle, otherwise the loop never ends; the check just below
                ' is what keeps a new link from making one.
                Do
                    Dim ret As String
                    ret = Me.PrevAppID(idi)
                    If IsNothing(ret) Then
                        Exit Do
                    Else
                        idi = ret
                    End If
                Loop

                'Evito cricche temporali inserendo una controcontrolloino di sicurezza
                'Appunto l'ultimo appuntamento GIA' collegato in cima senza cicli incrociati
                If Me.App(idi) = appdes Then Return False

                appapp = Me.App(idi)

                'questa porcheria è incredibile, se trova qualcosa sopra la risorsa visibile, 
                'toglie le visualizzazioni e se li rimette a piacimento in modo che siano sempre
                'in sopra

                Do While appapp <> Me.App(Me.NextAppID(appsor.ID))
                    'leva visualizzazione
                    Me.Appointments.Remove(appapp(0))
                    'rimetti visualizzazione
                    Me.Appointments.Add(appapp(0))
                    appapp = Me.App(Me.NextAppID(appapp.ID))
                Loop
                'aggiorno anche il destinatario in modo che avendo lo stesso trattamento di quello sopr si porti
                'dietro tutti i collegamenti dopo di se già collegati
                appapp = appdes
                'se heu ha già collegtai heu li attacca al collegamento, si dovrà vedere subito lacircostanza
                Do Until appapp Is Nothing
                    'leva visualizzazione
                    Me.Appointments.Remove(appapp(0))
                    'questo è il punto fondamentale proprietà sotto della risorsa di riferimento
                    'rimetti visualizzazione
                    Me.Appointments.Add(appapp(0))
                    appapp = Me.App(Me.NextAppID(appapp.ID))
                Loop

                'viene creato il primo link, diretto ovviamente
                Me.NextAppID(appsor.ID) = appdes.ID
                Me.PrevAppID(appdes.ID) = appsor.ID
                'imposto il segnalapposizione di creazione del link
                appsor.LinkWithNext = True

                Return True

            End Function

            ''' <summary>
            ''' Works only on a direct pair. nextapp's prev pointer must name prevapp, otherwise
            ''' False is returned and nothing changes.
            ''' </summary>
            Public Function Swap(ByRef prevapp As Appuntamento, _
                                 ByRef nextapp As Appuntamento) As Boolean
                'Questa funzione scambia due app tra di loro a prescindere dallo stato di collegamento esistente
                'per poter implementare gli spostamenti tra di loro all'interno dell'albero e,
                'per permettere un senso logico all'interpretazione di quale sia il prev e quale il next
                'tenere conto che tali informazioni saranno presi dal livello SUPERIORE, non da quello appena inserito/modificato!
                'Nel caso un app sia collegata a diverse risorse, tutte vengono spostate assieme

                'Mi preoccupo dei link soltanto (se ci devono essere, se era direttamente collegati, non lo sono +!)
                'Se sono sbagliati i parametri passati in input torno False
                If IsNothing(Me.PrevAppID(nextapp.ID)) OrElse Me.PrevAppID(nextapp.ID) <> prevapp.ID Then
                    Return False
                End If

                'LATO UTENTE: da ricordare che lo spostamento/scambio NON può essere contemporaneo ad una modifica del tipo
                'di attività spostata (ES. Task non consentito/inserito su Attività ecc.)

                'Tempi e durate, inoltre Inizio1 la sposto sul vecchio inizio del sucessivo, Inizio2 la traslo prima della Fine1 in modo da rimanere collegate
                'Non ho bisogno di conservare lo Startslv in quanto è (e deve sempre essere!!!) pari a quello corrente!!!! 
                Dim durataNextApp As TimeSpan = nextapp.Durata
                Dim durataPrevApp As TimeSpan = prevapp.Durata
                nextapp.DataInizioSlv = prevapp.DataInizio
                ' prevapp is placed so that it ends at the value nextapp.DataFine has at this
                ' point.
                prevapp.DataInizioSlv = nextapp.DataFine - prevapp.Durata
                nextapp.DataFineSlv = nextapp.DataInizioSlv + durataNextApp
                prevapp.DataFineSlv = prevapp.DataInizioSlv + durataPrevApp
                'Questi imput li riporto soltanto perchè per ricreare l'app
                'usa la proprietà durata in input e non la differenza date
                nextapp.Durata = durataNextApp
                prevapp.Durata = durataPrevApp

                'Gestito scambio link prev, next
                prevapp.LinkWithNext = nextapp.LinkWithNext
                nextapp.LinkWithNext = True

                'questi aggiornamenti servono solo ed esclusivamente per tenere coerente la mappa dei link
                'hanno poco o nulla a che far con quello che accade a video
                'collegati i 2 centrali e il sucessivo con il precedente
                Me.NextAppID(prevapp.ID) = Me.NextAppID(nextapp.ID)
                'il sucessivo, se c'è, ora segue prevapp
                Me.PrevAppID(Me.NextAppID(prevapp.ID)) = prevapp.ID
                Me.NextAppID(nextapp.ID) = prevapp.ID
                'se ha elementi precedenti
                If Not IsNothing(Me.PrevAppID(prevapp.ID)) Then
                    Me.NextAppID(Me.PrevAppID(prevapp.ID)) = nextapp.ID
                End If
                'Collego elemento attuale al suo precednete e collegando quest'ultimo all'elemento corrente
                Me.PrevAppID(nextapp.ID) = Me.PrevAppID(prevapp.ID)
                Me.PrevAppID(prevapp.ID) = nextapp.ID

                'recepisco lo scambio a video NECESSARIO A RIESCATTARE, altrimenti il diario sembra non accorgersi di nulla
                Me.Appointments.Remove(nextapp.SubAppPerIdx(0))
                'RICORDA la relazione tra diario e elementi del componente non è diretta
                Me.Appointments.Insert(Me.Appointments.IndexOf(prevapp.SubAppPerIdx(0)), nextapp.SubAppPerIdx(0))
                Return True
            End Function

            ''' <summary>
            ''' Only shared apps ask the user. A No answer returns False; any other answer, or a
            ''' non-shared app, returns True.
            ''' </summary>
            Public Shadows Function AppuntamentoModificabile(ByRef app As Appuntamento) As Boolean
                'Questo codice in origine era inserito nell'evento di modifica da parte
                'del calendario che scatena il trasferimento e questo evento viene lanciato
                'però anche dall'albero  ESCLUSIVAMENTE lato calendario

                'Gestiamo la modificabilità dell'appuntamento e l'eventuale richiesta di
                'conferma modifiche condivise con l'utente
                If app.Condiviso Then
                    'Se l'attività è assegnata a più utenti
                    Dim m As New RENVENIX.RENVENIXDialog.Dialog
                    If Windows.Forms.DialogResult.No = m.RENVENIXMsgBox("L'appuntamento del " & app.DataInizio & " è condiviso tra più risorse:" _
                            & Chr(13) & "modificarlo comunque?", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_YesNo, True, "Conferma", Nothing, False, Nothing) Then
                        'ATTENZIONE!!!: qua NADmsgbox ha valori del tutto diversi dovrebbe restituire True/False per
                        'le scelte sì/no e se no dovrebbe interrompere la procedura senza fare alcun aggiornamento
                        'di tutto il calendario togliendo la modifica e se sì prosegue naturalmente tutto
                        Return False
                    Else
                        Return True
                    End If
                Else
                    'Altrimenti faccio proseguire con la modifica
                    Return True
                End If

            End Function

            Public Function HasLinks(ByRef app As Appuntamento) As Boolean
                ' A pointer may name an app that is not registered yet (see SetLink), and it still
                ' counts as a link.
                If IsNothing(Me.PrevAppID(app.ID)) AndAlso IsNothing(Me.NextAppID(app.ID)) Then
                    Return False
                Else
                    Return True
                End If

            End Function

            Public Sub print()

            End Sub

            Public Sub DelAll()
                ' Selection is cleared before the maps, so prisel and secsel never point at
                ' removed apps.
                Me.DeselezionaTutti()
                'Ri-Inizializzazione hash table
                Me.IDapps.Clear()
                Me.IDnext.Clear()
                Me.IDprev.Clear()
                'Eliminazione risorse e appuntamenti
                MyBase.Resources.Clear()
                MyBase.Appointments.Clear()

            End Sub

        End Class

        Public Enum TIPOVIS
            ''' <summary>
            ''' The values equal the CalendarView ones, but CurVis still converts case by case.
            ''' </summary>
            GIORNO = CalendarView.Daily
            SETTIMANA = CalendarView.Weekly
            MESE = CalendarView.Monthly
            LAVOROSETTIMANALE = CalendarView.WorkingWeek
            SCHEDULER = CalendarView.Scheduler
        End Enum
#End Region

        Public Property CurVis() As TIPOVIS
            Get
                Select Case sch.CurrentView
                    Case CalendarView.Daily
                        Return TIPOVIS.GIORNO
                    Case CalendarView.Weekly
                        Return TIPOVIS.SETTIMANA
                    Case CalendarView.Monthly
                        Return TIPOVIS.MESE
                    Case CalendarView.WorkingWeek
                        Return TIPOVIS.LAVOROSETTIMANALE
                    Case CalendarView.Scheduler
                        Return TIPOVIS.SCHEDULER
                End Select
                ' Nothing becomes the zero value of TIPOVIS. It is reached only for a view not
                ' listed above.
                Return Nothing 'l'enumerato è "sbagliato"
            End Get
            Set(ByVal value As TIPOVIS)
                Select Case value
                    Case TIPOVIS.GIORNO
                        sch.CurrentView = CalendarView.Daily
                    Case TIPOVIS.SETTIMANA
                        sch.CurrentView = CalendarView.Weekly
                    Case TIPOVIS.MESE
                        sch.CurrentView = CalendarView.Monthly
                    Case TIPOVIS.LAVOROSETTIMANALE
                        sch.CurrentView = CalendarView.WorkingWeek
                    ' SCHEDULER, and any value not listed, select the scheduler view.
                    Case Else
                        sch.CurrentView = CalendarView.Scheduler
                End Select
            End Set
        End Property
        ''' <summary>
        ''' Imposta e legge la data base per il 
        ''' visuale del calendario, notare che
        ''' visualizza tutto il periodo
        ''' </summary>
        ''' <value></value>
        '''<remarks>La data non viene aggiornata fino a quando non avviene ad un "rebinding" quindi legge la visualizzazione originale
        ''' fino a quando l'utente non cambia pannello o chiede un cambio data!</remarks>

        Public Property CurDat() As Date
            Get
                Return sch.FirstDateTime

            End Get
            Set(ByVal value As Date)
                'Non esiste accettazione preventiva
                sch.FirstDateTime = value
            End Set
        End Property

        ''' <summary>
        ''' Inizio e fine periodo selezionato
        ''' utilizzato per inserire app
        ''' </summary>
        ''' <value></value>
        '''<remarks>penso siano di sola lettura (non si specifica)</remarks>

        Public ReadOnly Property SelectedDateBegin() As Date
            Get
                Return sch.SelectedDateBegin

            End Get
        End Property

        Public ReadOnly Property SelectedDateEnd() As Date
            Get
                Return sch.SelectedDateEnd

            End Get
        End Property

        ''' <summary>
        ''' Ora di inizio e fine (su base giornaliera) lavorativa
        ''' 
        ''' </summary>
        ''' <param name="ini"></param>
        ''' <param name="fin"></param>
        ''' <remarks>Si riferisce alla visualizzaziione, </remarks>

        Public Sub OraLav(ByVal ini As TimeSpan, ByVal fin As TimeSpan)
            ' Sets working hours for the scheduler and daily views only.
            sch.ResourceScheduler.WorkHourBegin = ini
            sch.ResourceScheduler.WorkHourEnd = fin
            sch.DailyCalendar.WorkHourBegin = ini
            sch.DailyCalendar.WorkHourEnd = fin

        End Sub
        Public Sub OraLav(ByVal ini As DateTime, ByVal fin As DateTime)
            ' Only hours and minutes are kept; the date and seconds are dropped. Example: 08:30:45
            ' gives 8:30.
            OraLav(New TimeSpan(ini.Hour, ini.Minute, 0), New TimeSpan(fin.Hour, fin.Minute, 0))

        End Sub
        Public Sub OraLav(ByVal iniH As Integer, ByVal iniM As Integer, _
                          ByVal finH As Integer, ByVal finM As Integer)
            OraLav(New TimeSpan(iniH, iniM, 0), New TimeSpan(finH, finM, 0))

        End Sub


        Public Sub ColInt(ByRef ColRis1 As System.Drawing.Color, _
                      ByRef ColRis2 As System.Drawing.Color, _
                      ByRef ColRisSel As System.Drawing.Color, _
                      ByRef ColDat1 As System.Drawing.Color, _
                      ByRef ColDat2 As System.Drawing.Color, _
                      ByRef ColDatSel As System.Drawing.Color, _
                      ByRef ColNonno As System.Drawing.Color, _
                      ByRef ColPadre As System.Drawing.Color, _
                      ByRef ColFiglio As System.Drawing.Color, _
                      ByRef ColOraLav1 As System.Drawing.Color, _
                      ByRef ColOraLav2 As System.Drawing.Color, _
                      ByRef ColFer As System.Drawing.Color, _
                      ByRef ColLin As System.Drawing.Color)
            'Definizione intestazioni e giorni in base alla visualizzazione
            'I Colori del componente li gestiamo per tipi standard (nonno padre figlio)
            Appuntamento.Appointment.SELECTION_COLOR = ColDatSel
            Appuntamento.Anchor.SELECTION_COLOR = ColDatSel
            'tabella di associazione tra tipo di risorsa e colore, caricate proprietà utente
            If Risorsa.colori.Contains("nonno") Then
                Risorsa.colori.Remove("nonno")
            End If
            Risorsa.colori.Add("nonno", ColNonno) 'ColNonnoRis
            If Risorsa.colori.Contains("padre") Then
                Risorsa.colori.Remove("padre")
            End If
            Risorsa.colori.Add("padre", ColPadre) 'ColPadreRis
            If Risorsa.colori.Contains("figlio") Then
                Risorsa.colori.Remove("figlio")
            End If
            Risorsa.colori.Add("figlio", ColFiglio) 'ColFiglioRis

            ' le risorse in tutti gli altri tipi di visualiz ' rimangono colori monocoloro salvo quanto segue
            'ovvero non supportano civette.

            'DAILY
            sch.DailyCalendar.ResourcesLabelColor = ColRis1
            sch.DailyCalendar.ResourcesLabelColorSecond = ColRis2
            sch.DailyCalendar.DaysLabelColor = ColDat1
            sch.DailyCalendar.DaysLabelColorSecond = ColDat2
            sch.DailyCalendar.WorkHourColor = ColOraLav1
            sch.DailyCalendar.WorkHourColorSecond = ColOraLav2
            sch.DailyCalendar.FreeHourColor = ColFer
            sch.DailyCalendar.LineColor = ColLin
            sch.DailyCalendar.SelectedColor = ColRisSel

            'WEEKLY
            sch.WeeklyCalendar.ResourcesLabelColor = ColRis1
            sch.WeeklyCalendar.ResourcesLabelColorSecond = ColRis2
            sch.WeeklyCalendar.DaysLabelColor = ColDat1
            sch.WeeklyCalendar.DaysLabelColorSecond = ColDat2
            sch.WeeklyCalendar.WorkHourColor = ColOraLav1
            sch.WeeklyCalendar.WorkHourColorSecond = ColOraLav2
            sch.WeeklyCalendar.FreeHourColor = ColFer
            sch.WeeklyCalendar.LineColor = ColLin
            sch.WeeklyCalendar.SelectedColor = ColRisSel

            'MONTHLY
            sch.MonthlyCalendar.ResourcesLabelColor = ColRis1
            sch.MonthlyCalendar.ResourcesLabelColorSecond = ColRis2
            sch.MonthlyCalendar.DaysLabelColor = ColDat1
            sch.MonthlyCalendar.DaysLabelColorSecond = ColDat2
            sch.MonthlyCalendar.WorkHourColor = ColOraLav1
            sch.MonthlyCalendar.WorkHourColorSecond = ColOraLav2
            sch.MonthlyCalendar.FreeHourColor = ColFer
            sch.MonthlyCalendar.LineColor = ColLin
            sch.MonthlyCalendar.SelectedColor = ColDatSel

            'PLANNER
            sch.ResourceScheduler.ResourcesLabelColor = ColRis1
            sch.ResourceScheduler.ResourcesLabelColorSecond = ColRis2

            sch.ResourceScheduler.DatesLabelColor = ColDat1
            sch.ResourceScheduler.DatesLabelColorSecond = ColDat2

            sch.ResourceScheduler.WorkHourColor = ColOraLav1
            sch.ResourceScheduler.WorkHourColorSecond = ColOraLav2
            sch.ResourceScheduler.FreeHourColor = ColFer
            'questa ho dovuto metterla per fare entrare anche la diversificazione per le categorie
            sch.ResourceScheduler.LineColor = ColLin
            sch.ResourceScheduler.SelectedColor = ColDatSel

            'SELEZIONE
            sch.ResourceScheduler.SelectedResourceColor = ColRisSel

        End Sub

        Public Sub New()

            MyBase.New()

            'La chiamata è richiesta dalla finestra di progettazione
            InitializeComponent()

            'Approfittiamo inanzitutto per aggangiare gli eventi del diario (bisogna distinguere
            'tra modifica da utente o su richiesta da programma) - Esternalizzabile
            sch = New Calendario
            'immagini associate agli appuntamenti
            sch.ImageList = imgLis
            sch.Dock = DockStyle.Fill
            'Da determinare se dipende da rsourceselect o quale metodo va usato
            Me.CurVis = TIPOVIS.SCHEDULER
            'questo va gestito e deve essere creato all'interno dell'utente
            Me.OraLav(8, 30, 17, 30)
            ' Also fills the resource colour table, so resources added after construction get
            ' these colours. FIGLIO rows default to Transparent.
            ColInt(Drawing.Color.LightSalmon, Drawing.Color.Khaki, Drawing.Color.DarkRed, _
                        Drawing.Color.Salmon, Drawing.Color.Khaki, Drawing.Color.DarkRed, Drawing.Color.Maroon, Drawing.Color.DarkOrange, Drawing.Color.Transparent, _
                    Drawing.Color.LemonChiffon, Drawing.Color.Khaki, Drawing.Color.Khaki, Drawing.Color.Gold)
            'da valutare la relazione tra Currdate e Selecteddate

            Me.CurDat = DateTime.Today
            MyBase.Controls.Add(sch)


            'AHI! Da valutare/mettere come proprietà pubblica n 30 o qualunque cosa
            sch.ResourceScheduler.RowHeight = 30

        End Sub

#Region "Scheduler"
        Private WithEvents sch As Calendario
#End Region

        ''' <summary>
        ''' Esternalizzabile
        ''' </summary>

        Public Sub ResetCalendario()
            sch.DelAll()

        End Sub
        ''' <summary>
        ''' Aggiunta di risorse se i nomi sono mancanti
        ''' ritornano false e non aggiungono la risorsa
        ''' se invece sono inserite sono accettate,
        ''' condizione da valutare se inserirne 2 uguali!!!
        ''' </summary>
        ''' <param name="nomres"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Public Function AddRes(ByRef nomres As String) As Boolean
            ' Always a FIGLIO resource, and always accepted.
            Return sch.AddRes(New Risorsa(nomres)) 'Per ora le risorse sono sempre aggiunte di default come figlio
        End Function

        Public Function AddRes(ByRef res As Risorsa) As Boolean
            Return sch.AddRes(res)
        End Function

        Public Function AddApp(ByRef app As Appuntamento) As Boolean
            Return sch.AddApp(app)
        End Function
        ''' <summary>
        ''' Elimina una risorsa dalla lista della risorsa
        ''' </summary>
        ''' <param name="nomres"></param>
        ''' <returns></returns>
        ''' <remarks>Restituisc False se non gestito</remarks>

        Public Function DelRes(ByRef nomres As String) As Boolean
            Return sch.DelRes(nomres)
        End Function

        Public Function DelRes(ByRef res As Risorsa) As Boolean
            ' Removes the first resource with the same name, which need not be res itself.
            Return sch.DelRes(res.Nome)
        End Function
        ''' <summary>
        ''' Elimina l'appuntamento e segnala le risorse coinvolte
        ''' </summary>
        ''' <param name="app"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Public Function DelApp(ByRef app As Appuntamento) As Boolean
            ' The third argument is Nothing when the user cancels or the app is not registered.
            Dim idxres As Integer() = sch.DelApp(app)
            RaiseEvent DelAppEvent(Me, app, idxres)
            Return Not IsNothing(idxres)
        End Function
        ''' <summary>
        ''' Resistuisce se uan risorsa è presente
        ''' </summary>
        ''' <param name="res"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Public Function IsRes(ByRef res As Risorsa) As Boolean
            Return sch.IsRes(res)
        End Function

        Public Function GetRes(ByVal idx As Integer) As Risorsa
            Return sch.GetRes(idx)
        End Function


        Public Function GetRes(ByRef nomres As String) As Risorsa
            Return sch.GetRes(nomres)
        End Function


        Public Function GetApp(ByVal idkey As String) As Appuntamento
            Return sch.App(idkey)
        End Function


        ''' <summary>
        ''' When either app is not registered yet, only the two pointers are stored, with no date
        ''' check, and True is returned. AddApp of the missing app later builds the link through
        ''' AggiungiLinkGant.
        ''' </summary>
        Public Function SetLink(ByVal idappsor As String, ByVal idappdes As String) As Boolean

            Dim appsor As Appuntamento = sch.App(idappsor)
            Dim appdes As Appuntamento = sch.App(idappdes)

            If IsNothing(appsor) OrElse IsNothing(appdes) Then
                sch.NextAppID(idappsor) = idappdes
                sch.PrevAppID(idappdes) = idappsor
            Else
                'Disattivata la segnalazione di esito delle funzione causa problemi da coding in aggiunta chiamara (da applicazione)
                Return sch.AggiungiLinkGant(appsor, appdes)
            End If

            Return True

        End Function



        Public Function GetNextApp(ByRef app As Appuntamento) As Appuntamento
            ' Nothing when there is no next pointer or when it names an app that is not
            ' registered.
            Return sch.App(sch.NextAppID(app.ID))
        End Function

        Public Function GetPrevApp(ByRef app As Appuntamento) As Appuntamento
            Return sch.App(sch.PrevAppID(app.ID))
        End Function

        ''' <summary>
        ''' The setter needs a non-Nothing value, and a name that is not present passes -1 to the
        ''' calendar.
        ''' </summary>
        Public Property SelectedResource() As Risorsa
            Get
                'AHI: osservazione molto +sensata degli altri:
                'METTIAMOLA NOI UNA PROPRIETà DI RISORSA SELEZIONATA!
                Return sch.GetRes(sch.SelectedResource)
            End Get
            Set(ByVal value As Risorsa)
                'Non ho spazio per gestire il caso che non sia presente (in realtà non esiste il metodo "AddRis")
                'Metto quindi azione passiva di controllo... lo fa il calendario
                sch.SelectedResource = sch.GetResIdx(value.Nome)
            End Set
        End Property

        Public Property SelectedAppointment() As Appuntamento
            Get
                Return sch.FirstSelected
            End Get
            Set(ByVal value As Appuntamento)
                sch.Seleziona(value)
            End Set
        End Property

        Public Event NewAppEvent(ByVal sch As RENVENIXScheduler, ByVal app As Appuntamento)
        Public Event CloAppEvent(ByVal sch As RENVENIXScheduler, ByVal app As Appuntamento)
        Public Event ModAppEvent(ByVal sch As RENVENIXScheduler, ByVal app As Appuntamento)
        Public Event DelAppEvent(ByVal sch As RENVENIXScheduler, ByVal app As Appuntamento, ByRef idxres As Integer())
        Public Event AppChangedEvent(ByVal sch As RENVENIXScheduler, ByVal app As Appuntamento)
        Public Event AppCatChangedEvent(ByVal sch As RENVENIXScheduler, ByVal app As Appuntamento)
        Public Event AppMovedEvent(ByVal firstmovedapp As Appuntamento, ByVal lastmovedapp As Appuntamento)
        Public Event DelLinkEvent(ByVal appsor As Appuntamento, ByVal appdes As Appuntamento)
        Public Event AddLinkEvent(ByVal appsor As Appuntamento, ByVal appdes As Appuntamento)
        Public Event SwappedAppEvent(ByVal prevapp As Appuntamento, ByVal appsor As Appuntamento, ByVal appdes As Appuntamento)

        Private Sub RENVENIXScheduler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        End Sub

        Private Sub sch_CurrentViewChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sch.CurrentViewChanged

            ' Static locals in an instance method are kept per control. cambvol blocks re-entry,
            ' because the two view changes below raise this event again.
            Static cambvol As Boolean = True
            Static primacambvol As Date

            ' Remembers the first date while the scheduler view is shown, to restore it after the
            ' bounce through the working week.
            If sch.CurrentView = CalendarView.Scheduler Then primacambvol = Me.CurDat
            If cambvol AndAlso sch.CurrentView = CalendarView.Daily Then
                cambvol = False
                ' Switches away and back before restoring the date. cambvol is False during both
                ' nested events.
                sch.CurrentView = CalendarView.WorkingWeek
                'If ComponentGo non mettesse in discarica tutti gli appuntamenti in fase di visualizzazione (CurrentViewChanged)
                sch.CurrentView = CalendarView.Daily
                Me.CurDat = primacambvol 'Di fatto resetta l'odierno del calendario tolto nel traslare a vuoto
                cambvol = True
            End If

        End Sub

        Private Sub sch_DateTimeClick(ByVal sender As Object, ByVal e As ComponentGo.Calendars.DateTimeClickEventArgs) Handles sch.DateTimeClick
            Select Case e.Button
                Case MouseButtons.Left
                    If e.Clicks = 2 Then
                        'Gestiamo l'aggiunta di una nuova applicazione e la passiamo al form chiamante

                        If sch.IsRes(e.ResourceIndex) Then

                            ' AddRes runs before AddApp, so the new subapp is shown by AddApp's
                            ' own loop rather than by the AggiuntaRisorsa handler.
                            Dim appun As New Appuntamento(sch.SelectedDateBegin, _
                                         sch.SelectedDateEnd, , , Appuntamento.TIPOAPP.APPUNTAMENTO, id:=Guid.NewGuid.ToString)
                            'Per ora gestisce solo aggiunta appuntamento da interfaccia grafica
                            'Aggiunta inserimento risorsa principale/selezionata
                            appun.AddRes(e.ResourceIndex)
                            sch.AddApp(appun)
                            'Richiamo funzione di modifica
                            RaiseEvent NewAppEvent(Me, appun)
                        End If


                    End If
                Case MouseButtons.Right
                    'Menu a comparsa della tendina (forse aggiunta veloce)
                    If sch.IsRes(e.ResourceIndex) Then
                        RiempiMenuTendina()
                        ' The menu items read this range and sch.SelectedResource.
                        sch.SelectedDateBegin = e.DateTime
                        sch.SelectedDateEnd = e.DateTime.AddMinutes(30)
                        'Ridondante, ma sch.SelectedResource fa già la verifica sull'indice, ma questa esiste
                        sch.SelectedResource = e.ResourceIndex
                        'AHI: sulla sub_app non la scatena!!!
                        menuTendina.Show(MousePosition.X, MousePosition.Y)
                    Else
                        'Out
                    End If
                Case Else
                    'Out
            End Select

            'Gestione della selezione multipla (comando disponibile all'utente a seconda
            'del settaggio delle proprietà di VB, qua lo prevediamo always with no price.
            sch.DeselezionaTutti()

        End Sub

        Private Sub sch_Appointment_Changed(ByVal sender As Object, ByVal e As ComponentGo.Calendars.AppointmentEventArgs) Handles sch.AppointmentChanged
            Dim AppSlv As Appuntamento
            Dim mygencurapp As Appuntamento.GeneralAppointment
            ' Only GeneralAppointment subapps are ever added to the calendar, so the cast holds.
            mygencurapp = CType(e.Appointment, Appuntamento.GeneralAppointment)
            AppSlv = sch.App(mygencurapp.ID)

            sch.DeselezionaTutti()
            sch.Seleziona(mygencurapp)

            'Messa qui secondo me anzichè all'internod ella classe appuntamento,
            'per lasciare libero programmatore di stabilire se è sono permessi cambiamneti
            'anche per attvità condivise. Naturalmente se si modificano più "sub_app" insieme
            'viene generato UN SOLO mesaggio

            Select Case e.Reason
                Case ComponentGo.Calendars.AppointmentChangeReason.CategoryChange
                    AppSlv.Categoria = e.Appointment.BackColor
                    RaiseEvent AppCatChangedEvent(Me, AppSlv)

                Case ComponentGo.Calendars.AppointmentChangeReason.Drag, ComponentGo.Calendars.AppointmentChangeReason.Move

                    If AppSlv.DataCambiata Then
                        ' A linked app can be dragged only through its first subapp. Dragging any
                        ' other subapp restores the app.
                        If sch.HasLinks(AppSlv) AndAlso AppSlv(0) IsNot mygencurapp Then
                            Dim d1 As New RENVENIX.RENVENIXDialog.Dialog
                            d1.RENVENIXMsgBox("L'appuntamento è condiviso: per modificarlo accedere dalla risorsa principale!", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Information, True, "Errore", Nothing, False, Nothing)
                            AppSlv.Restore()
                        Else
                            Dim CurId As String = AppSlv.ID
                            Dim PrevId As String = AppSlv.ID

                            ' CurId ends at the head of the chain and PrevId at its last app.
                            Do 'PRENDO L'ELEMENTO PIU' IN ALTO
                                Dim retId As String
                                retId = sch.PrevAppID(CurId)
                                If IsNothing(retId) Then
                                    Exit Do
                                Else
                                    CurId = retId
                                End If
                            Loop
                            'ALLA FINE RIMANGO CON IL PIU' ANZIANO
                            Do 'PRENDO L'ELEMENTO PIU' IN BASSO
                                Dim retId As String
                                retId = sch.NextAppID(PrevId)
                                If IsNothing(retId) Then
                                    Exit Do
                                Else
                                    PrevId = retId
                                End If
                            Loop

                            'In CurApp ho l'ancora in alto della catena: controllo se mi consente
                            'di spostarli tutti e se mi dice no faccio ripristino solo e solo se! NOTA BENE se nessuno 
                            'mi dice NO allora faccio lo spostamento

                            Dim CurApp As Appuntamento = sch.App(CurId)
                            Dim Transfer As Boolean = True

                            'Verifica senza tenere conto dei collegamenti dell'appuntamento
                            Do
                                ' Asks once per shared app along the chain. A single No stops the
                                ' walk and restores every app in the chain.
                                If Not sch.AppuntamentoModificabile(CurApp) Then
                                    Transfer = False
                                    Exit Do
                                Else
                                    CurApp = GetNextApp(CurApp)
                                End If
                            Loop Until IsNothing(CurApp)

                            CurApp = sch.App(CurId)
                            If Not Transfer Then
                                'Ripristina tutto nella catena
                                Do
                                    CurApp.Restore()
                                    CurApp = GetNextApp(CurApp)
                                Loop Until IsNothing(CurApp)
                            Else
                                'GESTIONE TRASLAZIONE
                                RaiseEvent AppMovedEvent(sch.App(CurId), sch.App(PrevId))

                                'sposta catena
                                CurApp = sch.App(CurId)
                                ' Runs after AppMovedEvent, so its handlers saw the old
                                ' DataInizioSlv and DataFineSlv beside the new DataInizio and
                                ' DataFine. Sposta then aligns every app of the chain.
                                Do
                                    CurApp.Sposta()
                                    CurApp = GetNextApp(CurApp)
                                Loop Until CurApp Is Nothing
                            End If
                        End If
                    Else
                        'lo sposto su una qualunque risorsa a questo punto non ci interessa definire chi mi ha chiamato
                        'ovvero se ad esempio sulla primaria, l'importante è effettivamente che indipendentemente dal 
                        'contesto meglio non trattarlo.....non riesco a distingure se dopo è collegata o no e poi mi fa 
                        'la prevalenza di fare tutto quello che è qua dentro e non ricompensari lo spostamento sotto....
                        RaiseEvent AppChangedEvent(Me, AppSlv)
                        ' The event comes first, so handlers can still compare IdxRis with
                        ' IdxRisSlv to see the row change before Sposta accepts it.
                        AppSlv.Sposta()
                    End If

                Case ComponentGo.Calendars.AppointmentChangeReason.PrivacyChange
                    'La privacy la gestiamo localmente (o valutazioni coi colleghi)
                    AppSlv.Privato = mygencurapp.Private
                    RaiseEvent AppChangedEvent(Me, AppSlv)

                Case ComponentGo.Calendars.AppointmentChangeReason.Span

                    'Questo evento non scatta nella risorsa principale se si sposta una subapp, però va gestito ugualmente!
                    Dim precApp As Appuntamento = GetPrevApp(AppSlv)
                    Dim sucApp As Appuntamento = GetNextApp(AppSlv)

                    'Modificato per generico senza ingerenze alcune, la scelta della cosa da fare è demandata all'utente
                    If AppSlv.tipo = Appuntamento.TIPOAPP.ANCORA Then
                        'All'anchor appartiene esplicitamente la singola data inizio e fine: non si trascina
                        'l'estremo dell'appuntamento collegato, quindi ripristino tutto
                        If Not IsNothing(precApp) Then precApp.RestoreDataFine()
                        ' Resizing an anchor is always undone, together with the touching ends of
                        ' its neighbours.
                        AppSlv.RestoreDataInizio()
                        AppSlv.RestoreDataFine()
                        If Not IsNothing(sucApp) Then sucApp.RestoreDataInizio()
                    Else
                        ' One end is handled per event. When the start changed, the end is not
                        ' examined.
                        If AppSlv.DataInizioCambiata Then 'sposto l'app con tutto ciò che ne consegue generando (se tutto ok ) in evento di spostamento
                            If Not IsNothing(precApp) Then
                                If precApp.tipo = Appuntamento.TIPOAPP.ANCORA Then
                                    'anche se avevo modificato l'inizio lo riporto sotto alle ancore quello col giusto comportamento
                                    'altrimenti va a finire su in cima a tutte le app. 
                                    precApp.RestoreDataInizio()
                                    precApp.RestoreDataFine()
                                    AppSlv.RestoreDataInizio()
                                Else
                                    ' The previous app and this one are accepted or restored
                                    ' together. AppuntamentoModificabile asks only for shared
                                    ' ones.
                                    If Not sch.AppuntamentoModificabile(precApp) OrElse Not sch.AppuntamentoModificabile(AppSlv) Then
                                        precApp.RestoreDataFine()
                                        AppSlv.RestoreDataInizio()
                                    Else
                                        'Allora faccio due eventi, uno sullo spostamento del precedente e uno su quello modificato
                                        precApp.Sposta()
                                        ' The previous app's event is raised first, then the one
                                        ' for the app the user resized.
                                        RaiseEvent AppChangedEvent(Me, precApp) 'Questo è scambio indotto a monte
                                        AppSlv.Sposta()
                                        RaiseEvent AppChangedEvent(Me, AppSlv) 'Questo è scambio VOLUTO dall'utente
                                    End If
                                End If
                            Else
                                If Not sch.AppuntamentoModificabile(AppSlv) Then
                                    'Modificato per generico senza ingerenze alcune, la scelta della cosa da fare è demandata all'utente
                                    AppSlv.RestoreDataInizio()
                                Else
                                    AppSlv.Sposta()
                                    RaiseEvent AppChangedEvent(Me, AppSlv)
                                End If
                            End If
                        ElseIf AppSlv.DataFineCambiata Then
                            If Not IsNothing(sucApp) Then
                                If sucApp.tipo = Appuntamento.TIPOAPP.ANCORA Then
                                    '(vedi note sopra dell'altro)
                                    AppSlv.RestoreDataFine()
                                    sucApp.RestoreDataInizio()
                                    sucApp.RestoreDataFine()
                                Else
                                    If Not sch.AppuntamentoModificabile(sucApp) OrElse Not sch.AppuntamentoModificabile(AppSlv) Then
                                        AppSlv.RestoreDataFine()
                                        sucApp.RestoreDataInizio()
                                    Else
                                        sucApp.Sposta()
                                        RaiseEvent AppChangedEvent(Me, sucApp)
                                        AppSlv.Sposta()
                                        RaiseEvent AppChangedEvent(Me, AppSlv)
                                    End If
                                End If
                            Else
                                If Not sch.AppuntamentoModificabile(AppSlv) Then
                                    'Modificato per generico senza ingerenze alcune, la scelta della cosa da fare è demandata all'utente
                                    AppSlv.RestoreDataFine()
                                Else
                                    AppSlv.Sposta()
                                    RaiseEvent AppChangedEvent(Me, AppSlv)
                                End If
                            End If
                        End If
                    End If
            End Select
        End Sub

        Private Sub sch_Appointment_Click(ByVal sender As Object, ByVal e As ComponentGo.Calendars.AppointmentClickEventArgs) Handles sch.AppointmentClick
            'Delegato di selezione elemento
            'Select Case per le selezioni a video relativamente ai tasti di modifica col mouse
            Select Case e.Button

                Case MouseButtons.Right
                    'Specializzazione del menu a tendina per ogni tipo di appuntamento
                    e.Appointment.Selected = True

                    ' The menu items depend on the app's links and type.
                    RiempiMenuTendina(Me.sch.App(CType(e.Appointment, Appuntamento.GeneralAppointment).ID))

                    'leva selezione degli app precedentemente selezionate a causa del contextmenu a comparsa
                    menuTendina.Show(MousePosition.X, MousePosition.Y)
                    ' ContextMenuStrip.Show does not wait for a choice, so this reselection
                    ' happens while the menu is open, and the menu handler reads it through
                    ' FirstSelected.
                    sch.DeselezionaTutti()
                    sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))
                Case MouseButtons.Left
                    'Promuoviamo la modifica e il collegamento tra due app
                    If e.Clicks = 2 Then

                        sch.DeselezionaTutti()
                        e.Appointment.Selected = True
                        sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))
                        RaiseEvent ModAppEvent(Me, sch.App(CType(e.Appointment, Appuntamento.GeneralAppointment).ID)) 'Mod su dblClick

                    ElseIf Control.ModifierKeys = Keys.Control Then

                        'Questo evento avviene prima del palesarsi del delegato alla selezione
                        sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))
                        'Se ne va direttamente anzichè uscire attraverso IFonon esegue l'altro
                        If IsNothing(sch.SecondSelected) Then
                            Exit Sub
                        Else
                            ' FirstSelected goes in as source. AggiungiLinkGant takes both ByRef
                            ' and swaps them when they are out of time order, so AddLinkEvent
                            ' below receives the earlier app first.
                            Dim appdes As Appuntamento = sch.FirstSelected
                            Dim appsor As Appuntamento = sch.SecondSelected

                            'CHIAMATA A LIVELLO SUPERIORE E SE OK AVVERTE L'UTENTE DI AVER AGGIUNTO 
                            'IL LINK VENGONO SEGNAATI I DUE APPUNTAMENTI IN QUESTIONE

                            If Not sch.AggiungiLinkGant(appdes, appsor) Then
                                'Controllo sulla corretta creazione del link
                                Dim d1 As New RENVENIX.RENVENIXDialog.Dialog
                                d1.RENVENIXMsgBox("Impossibile creare un collegamento tra i due appuntamenti!", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Exclamation, True, "Errore", Nothing, False, Nothing)
                                sch.DeselezionaTutti()
                                sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))
                            Else
                                'visualizza linea di collegamento 
                                sch.DeselezionaTutti()
                                sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))
                                RaiseEvent AddLinkEvent(appdes, appsor) ' AddLink su Ctrl clk
                            End If

                        End If
                    Else
                        sch.DeselezionaTutti()
                        sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))

                    End If
                Case Else '(es freccia su mouse corda)

                    sch.DeselezionaTutti()
                    sch.Seleziona(CType(e.Appointment, Appuntamento.GeneralAppointment))
            End Select

        End Sub

        Private Sub menuTendina_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menuTendina.ItemClicked

            ' Dispatches on the visible text, so the strings must match RiempiMenuTendina exactly.
            ' Anything else shows an error.
            Select Case e.ClickedItem.Text
                Case "Nuova àncora"
                    'Incollato pari pari da menù principale
                    Dim DapaAppun As Appuntamento
                    ' Uses the range set on right-click as it is. Unlike the appointment case, no
                    ' 30 minute minimum is applied.
                    Dim dataini As Date = sch.SelectedDateBegin
                    Dim datafin As Date = sch.SelectedDateEnd

                    'Per ora gestisce solo aggiunta appuntamento da interfaccia grafica
                    DapaAppun = New Appuntamento(dataini, datafin, , , Appuntamento.TIPOAPP.ANCORA, id:=Guid.NewGuid.ToString)
                    'Aggiunta inserimento risorsa principale/selezionata
                    DapaAppun.AddRes(sch.SelectedResource)

                    If Not sch.AddApp(DapaAppun) Then
                        'Notifica esito negativo (con errore f.c.)
                        Dim d1 As New RENVENIX.RENVENIXDialog.Dialog
                        d1.RENVENIXMsgBox("Errore: impossibile inserire l'àncora nella posizione specificata!" & Chr(13) & _
                                     "Controllare eventuali sovrapposizioni o link con altri appuntamenti!" _
                                     , False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Exclamation, True, "Errore", Nothing, False, Nothing)
                    Else
                        sch.DeselezionaTutti()
                        sch.Seleziona(DapaAppun)
                        'Richiamo funzione di modifica
                        RaiseEvent NewAppEvent(Me, DapaAppun)
                    End If

                Case "Nuovo appuntamento"

                    Dim DapaAppun As Appuntamento
                    Dim dataini As Date = sch.SelectedDateBegin
                    Dim datafin As Date = sch.SelectedDateEnd
                    ' A zero-length range is widened to 30 minutes.
                    If datafin = dataini Then datafin = dataini.AddMinutes(30)

                    'Per ora gestisce solo aggiunta appuntamento da interfaccia grafica
                    DapaAppun = New Appuntamento(dataini, datafin, , , Appuntamento.TIPOAPP.APPUNTAMENTO, id:=Guid.NewGuid.ToString)
                    DapaAppun.AddRes(sch.SelectedResource)

                    If Not sch.AddApp(DapaAppun) Then
                        'Notifica esito negativo (con errore f.c.)
                        Dim d1 As New RENVENIX.RENVENIXDialog.Dialog
                        d1.RENVENIXMsgBox("Errore: impossibile inserire l'appuntamento nella posizione specificata!" & Chr(13) & _
                                     "Controllare eventuali sovrapposizioni o link con altri appuntamenti!" _
                                     , False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Exclamation, True, "Errore", Nothing, False, Nothing)
                    Else
                        sch.DeselezionaTutti()
                        sch.Seleziona(DapaAppun)
                        'Richiamo funzione di modifica
                        RaiseEvent NewAppEvent(Me, DapaAppun)
                    End If

                Case "Elimina il collegamento al precedente"
                    Dim app As Appuntamento = sch.FirstSelected
                    If IsNothing(app) Then
                        'Impossibile
                    Else
                        ' The item is offered only when a previous app exists.
                        Dim sup As Appuntamento = Me.GetPrevApp(app)
                        sup.LinkWithNext = False
                        ' Reads the previous ID before the next line clears it.
                        sch.NextAppID(sch.PrevAppID(app.ID)) = Nothing
                        sch.PrevAppID(app.ID) = Nothing
                        RaiseEvent DelLinkEvent(sup, app) 'Elimina link prev su punta menu
                        sch.DeselezionaTutti()
                        sch.Seleziona(app)
                    End If
                Case "Elimina il collegamento al successivo"
                    Dim sup As Appuntamento = sch.FirstSelected
                    If IsNothing(sup) Then
                        'Impossibile
                    Else
                        Dim des As Appuntamento = GetNextApp(sup)
                        sup.LinkWithNext = False

                        ' Clears the next app's back pointer first, because it is found through
                        ' the forward pointer cleared next.
                        sch.PrevAppID(sch.NextAppID(sup.ID)) = Nothing
                        sch.NextAppID(sup.ID) = Nothing
                        RaiseEvent DelLinkEvent(sup, des) 'elimina link next su punta menu
                        sch.DeselezionaTutti()
                        sch.Seleziona(sup)
                    End If

                Case "Scambia col precedente"
                    Dim AppSlv As Appuntamento
                    Dim SupApp As Appuntamento
                    Dim PrevPrevApp As Appuntamento
                    If Not IsNothing(sch.FirstSelected) Then
                        AppSlv = sch.FirstSelected
                        SupApp = Me.GetPrevApp(AppSlv)
                        ' Taken before Swap rewires the pointers; afterwards GetPrevApp(SupApp)
                        ' would return AppSlv.
                        PrevPrevApp = Me.GetPrevApp(SupApp)
                        ' The event below is raised whatever Swap returns.
                        sch.Swap(SupApp, AppSlv)
                        'Ricambio la visualizzazione della risorsa se ho scambiato le 2 ancore, o meglio gia eseguito
                        RaiseEvent SwappedAppEvent(PrevPrevApp, SupApp, AppSlv)
                        sch.DeselezionaTutti()
                        sch.Seleziona(AppSlv)
                    End If

                Case "Scambia col successivo"

                    Dim AppSlv As Appuntamento
                    Dim SupApp As Appuntamento
                    If Not IsNothing(sch.FirstSelected) Then
                        AppSlv = sch.FirstSelected
                        SupApp = Me.GetNextApp(AppSlv)
                        ' Read before the swap, while it is still AppSlv's previous app.
                        Dim PrevPrevApp As Appuntamento = Me.GetPrevApp(AppSlv)
                        sch.Swap(AppSlv, SupApp)
                        'Ricambio la visualizzazione della risorsa se ho scambiato le 2 ancore, o meglio gia eseguito
                        RaiseEvent SwappedAppEvent(PrevPrevApp, AppSlv, SupApp)
                        sch.DeselezionaTutti()
                        sch.Seleziona(AppSlv)
                    End If

                Case "Elimina àncora"

                    'Dovrebbe essere considerata un 'optional concesso all'utente
                    If Not IsNothing(sch.FirstSelected) Then
                        ' DelApp shows the confirmation, and the event carries Nothing when the
                        ' user cancels.
                        Dim upp As Appuntamento = sch.FirstSelected
                        'AHI: non possiamo "passare" la lista di risorse non visualizzate
                        RaiseEvent DelAppEvent(Me, upp, sch.DelApp(upp)) 'Elimina su punto menu ankor
                        sch.DeselezionaTutti()
                    End If

                Case "Elimina appuntamento"
                    If Not IsNothing(sch.FirstSelected) Then
                        Dim upp As Appuntamento = sch.FirstSelected
                        'AHI: non possiamo "passare" la lista di risorse non visualizzate
                        RaiseEvent DelAppEvent(Me, upp, sch.DelApp(upp)) 'Elimina su punto menu app
                        sch.DeselezionaTutti()
                    End If

                Case Else
                    'Errore forza seguire default
                    Dim d1 As New RENVENIX.RENVENIXDialog.Dialog
                    d1.RENVENIXMsgBox("Errore: voce selezionata non riconosciuta (RENVENIXScheduler->menuTendina_Click)", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Exclamation, True, "Errore", Nothing, False, Nothing)
            End Select

            menuTendina.Close()

        End Sub

        Private Sub RiempiMenuTendina()
            'Pulisce menu tendina e lo setta in base a quale oggetto ci siamo appoggiati
            menuTendina.Items.Clear()
            menuTendina.Items.Add("Nuova àncora")
            menuTendina.Items.Add("Nuovo appuntamento")
            'Non posso passargli nulla, mi baso interamente sui dati contenuti dai suoi membri
        End Sub

        Private Sub RiempiMenuTendina(ByRef app As Appuntamento)
            'reimplementazione sovraccaricante la funzione RiempiMenuTendina con come 
            'parametro un Appuntamento, decido in base al tipo di appuntamento come calibrare il mio menu

            menuTendina.Items.Clear()

            ' The swap items follow the same conditions as the unlink items: a registered direct
            ' neighbour must exist.
            If Not IsNothing(GetPrevApp(app)) Then
                menuTendina.Items.Add("Elimina il collegamento al precedente")
            End If
            If Not IsNothing(GetNextApp(app)) Then
                menuTendina.Items.Add("Elimina il collegamento al successivo")
            End If
            If Not IsNothing(GetPrevApp(app)) Then
                menuTendina.Items.Add("Scambia col precedente")
            End If
            If Not IsNothing(GetNextApp(app)) Then
                menuTendina.Items.Add("Scambia col successivo")
            End If

            ' INDEFINITO apps get no delete item.
            Select Case app.tipo

                Case Appuntamento.TIPOAPP.ANCORA
                    menuTendina.Items.Add("Elimina àncora")
                Case Appuntamento.TIPOAPP.APPUNTAMENTO
                    menuTendina.Items.Add("Elimina appuntamento")

            End Select

        End Sub

    End Class

End Namespace
