' Draws database query results as a chart inside a user control, with combo boxes for month and
' year and buttons to reload, close or move between charts. Callers set the series names, the Y
' and X data kinds, the chart kind and the title, then call CaricaDati. It substitutes the month
' and year into the SQL text, reads one table through a provider-specific wrapper, binds fixed
' column names to the series and adds totals to the legend. It then chooses an axis layout and
' grouping from the X data kind and chart kind. Helpers such as TrendMese, TrendAnno and Torta
' rework the bound series and share state through the total fields, pSlv, preSlv and the reused
' chart areas. The OK button reruns CaricaDati with the stored connection, query and provider, and
' the arrow keys and the previous/next buttons raise events for the host to handle.
Imports Renvenix.Dat
Imports System.Data.OleDb
Imports System.Threading
Imports ComponentGo.Calendars
Imports System.Drawing.Printing
Imports System.Windows.Forms.Form
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports Dundas.Charting.WinControl
Imports CoreLab.PostgreSql
Namespace BrasaRel
''' <summary>
''' Permette la gestione grafica dei dati provenienti dal database
''' </summary>
''' <remarks>
''' Consente di trattare sia data che stringe che valute.
'''  E' necessario assegnare alla proprietà tipDatSerX il tipo di elemento presente sull'asse X ( consente di apporre ordine nell'asse
''' Da Solo posizione nei grafici confrontati con le date (ES. Identifica le ore nel caso del gg)
''' E' necessario assegnare il campo all'interno della base dati da utilizzare come identificativi.
''' Se si utilizzano valori numerici per la definizione della distanza tra le varie voci è possibile leggere la frequenza interna all'asse Y.
'''  Consente di definire le legende all'interno dei grafici impostando modalità di rappresentazione alternativa al grafico. ( Righe, Colonne, Tabella )
'''  Consente in modo automatico il trasferimento su carta dei valori. E' possibile definire la grandezza.
'''  ]Risulta possibile effettuare confronti propedeutici all/a tra serie al fine di mostrare l'andamento complessivo dei flussi.
''' </remarks>
Public Class RENVENIXGra

    Inherits RENVENIXUserControl

    ''' <summary>
    ''' Permette di prevedere il passaggio alla schermata precedente del grafico
    ''' </summary>
    Event keyGraPre_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Permette di prevedere il passaggio alla schermata successiva del grafico
    ''' </summary>
    Event keyGraSuc_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Permette di prevedere il passaggio tra la schermata con falegimane e quella normale
    ''' </summary>
    Event keyInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Chart currently shown. CaricaDati disposes it and creates a new one on every load, so code
    ''' outside that method must check it for Nothing before touching series or legends. ColoreSer1,
    ''' ColoreSer2 and the legend combo all do this check.
    ''' </summary>
    Private gra As Chart
    ''' <summary>
    ''' Wait form created by CaricaDati for each load. It runs its message loop on a worker thread
    ''' through Loader, and CaricaDati closes it through Invoke once the data set has returned.
    ''' </summary>
    Private loaSlv As frmLoader

#Region "Costrutture"
    ''' <summary>
    ''' Consente di dichiare gli elementi che possono essere utilizzati
    ''' </summary>
    Private cnnStrSlv, selCmdSlv, datProSlv As String

    ''' <summary>
    ''' Definisce quale tipologia di grafico mostrare all'interno del RenvenixGra
    ''' </summary>
    Public Enum tipGra
        ''' <summary>
        ''' Chart kinds. Not every kind is handled for every X data kind: CaricaDati dispatches on
        ''' the pair (tipDatSerX, tipoGra), and any pair it does not list leaves the bound series
        ''' with default styling and no grouping.
        ''' </summary>
        mensile_Isto
        annuale_Isto
        trendAnno
        annuale_Torta
        mensile_Torta
        istogramma
        istogramma_Barre
        trendConfronto
        trendMese
    End Enum

    Private tipGraSlv As tipGra

    ''' <summary>
    ''' Definisce la tipologia di legenda
    ''' </summary>
    Public Enum tipLeg
        ''' <summary>
        ''' Legend layout. Predefinito maps to Row in CaricaDati but to Table in Torta, TrendAnno
        ''' and ConfrontaAziende.
        ''' </summary>
        Predefinito
        Colonne
        righe
        tabella
    End Enum

    Private tipLegSlv As tipLeg

    ''' <summary>
    ''' Indica il tipo dell'elemento indicato come data
    ''' </summary>
    Public Enum tipDat
        ''' <summary>
        ''' Kind of value on an axis. For the X axis it selects the grouping interval in CaricaDati:
        ''' Data_Mese groups by day, Data_Anno by month, Stringa by axis label, and Data_Decennio
        ''' spans ten years. For the Y axis it sets the unit text shown in legend totals.
        ''' </summary>
        Data_Ora
        Data_Mese
        Data_Anno
        Stringa
        Valuta
        Intero
        Data_Decennio
    End Enum

    ''' <summary>
    ''' Identifica il punto di previsione all'interno del grafico Istogramma
    ''' </summary>
    Dim preSlv As Date

    ''' <summary>
    ''' Chart areas kept as fields and added by reference to each new chart. cha1 always holds the
    ''' main series. cha2 is added only when a difference series name is set, and every series whose
    ''' ChartArea is cha2 needs it to exist.
    ''' </summary>
    Dim cha1 As New ChartArea
    Dim cha2 As New ChartArea
    ''' <summary>
    ''' Company names found by ConfrontaAziende. CaricaDati calls ConfrontaAziende only while this
    ''' array is Nothing, so once it is filled the nested CaricaDati calls made per company do not
    ''' start the comparison again.
    ''' </summary>
    Dim arrAziSlv() As String
    ''' <summary>
    ''' Series names. Each non-empty Y name creates a series of that name bound to a fixed column
    ''' (sery1 to sery4, serdif to serdif3), and every series takes its X value from column serx1.
    ''' The names are also the keys for gra.Series lookups and appear in the legend text.
    ''' </summary>
    Dim nomSerY1Slv, nomSerY2Slv, nomSerY3Slv, nomSerY4Slv, nomSerY5Slv, nomSerY6Slv, nomSerX1Slv As String
    Dim nomSerDifSlv, nomSerDif2Slv, nomSerDif3Slv As String
    Dim tipDatYSlv As tipDat
    Dim tipDatXSlv As tipDat
    Dim titSlv As String
    Dim tit As New Title
    ''' <summary>
    ''' Legend totals. CaricaDati zeroes the tot*Slv fields and then adds up the bound Y values of
    ''' each series. tot1Pre and tot2Pre hold the running total reached at the forecast point, set
    ''' by TrendMese or TrendAnno when pSlv is True.
    ''' </summary>
    Dim tot1Slv, tot2Slv, tot3Slv, tot4Slv, totDifSlv, totDif2Slv, totDif3Slv, tot1Pre, tot2Pre As Double
    ''' <summary>
    ''' True when TrendMese or TrendAnno found that the shown period reaches today or later. The
    ''' difference-series helpers read it to decide whether to write the two-line legend with a
    ''' forecast total.
    ''' </summary>
    Dim pSlv As Boolean
    ''' <summary>
    ''' Unit text appended to every legend total. Only the tipDatSerY setter writes it, so it stays
    ''' Nothing (printed as empty) until that property is set.
    ''' </summary>
    Dim uniMisSlv As String
    ''' <summary>
    ''' Increased by every series-name setter each time a non-empty value is assigned, including
    ''' when the same name is assigned again. Nothing in this class resets it.
    ''' </summary>
    Dim numSerSlv As Integer
    Dim colSer1Slv, colSer2Slv As Drawing.Color

    ''' <summary>
    ''' InitializeComponent creates the designer controls used here (combos, buttons). The chart
    ''' itself is created only later, by CaricaDati.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " Proprietà "

    ''' <summary>
    ''' Indica la tipologia di grafico da visualizzare
    ''' </summary>
    Public Property tipoGra() As tipGra
        Get
            Return tipGraSlv
        End Get
        Set(ByVal Value As tipGra)
            tipGraSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Consente di settare il colore da applicare alla serie prevista come prima
    ''' </summary>
    ''' <remarks>
    ''' le serie di appartenenza permetteranno l'identificazione dello elemento
    ''' </remarks>
    Public Property ColoreSer1() As Drawing.Color
        Get
            Return colSer1Slv
        End Get
        Set(ByVal Value As Drawing.Color)
            colSer1Slv = Value
            ' Call after CaricaDati, because the setter writes to the current chart; before the
            ' first load there is none and the value is only kept. Each CaricaDati builds a new
            ' chart with its own fixed series colours.
            If Not IsNothing(gra) Then gra.Series(nomSerY1Slv).Color = Value
        End Set
    End Property

    ''' <summary>
    ''' Consente di settare il colore da applicare alla serie prevista come secondo
    ''' </summary>
    ''' <remarks>
    ''' le serie di appartenenza permetteranno l'identificazione dello elemento
    ''' </remarks>
    Public Property ColoreSer2() As Drawing.Color
        Get
            Return colSer2Slv
        End Get
        Set(ByVal Value As Drawing.Color)
            colSer2Slv = Value
            ' Same rule as ColoreSer1, applied to the series named by nomSerY2.
            If Not IsNothing(gra) Then gra.Series(nomSerY2Slv).Color = Value
        End Set
    End Property

    ''' <summary>
    ''' Funziona solo si usa su trendMese. INDICA IL MESE IN CUI è AVVENUTA LA PREVISIONE
    ''' </summary>
    Public Property Previsione() As Date
        Get
            Return preSlv
        End Get
        Set(ByVal Value As Date)
            ' TrendMese and TrendAnno also write this field during a load (1 January of a later
            ' year, or today), so a value set by the caller can be replaced before it is used.
            preSlv = Value

        End Set
    End Property
    ''' <summary>
    ''' indica la tipologia di legenda da visualizzare 
    ''' </summary>
    Public Property tipoLegenda() As tipLeg
        Get
            Return tipLegSlv
        End Get
        Set(ByVal Value As tipLeg)
            tipLegSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica la connection String da utilizzare per ottenere i dati
    ''' </summary>
    Public Property CnnStr() As String
        Get
            Return cnnStrSlv
        End Get
        Set(ByVal Value As String)
            cnnStrSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica la stringa SQL da eseguire 
    ''' ( è possibile al suo interno indicare mese e anno che verranno sostituiti automaticamente )
    ''' </summary>
    Public Property SelCmd() As String
        Get
            Return selCmdSlv
        End Get
        Set(ByVal Value As String)
            selCmdSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' indica il provider da utilizzare per la connessione e le query
    ''' </summary>
    Public Property DatPro() As String
        Get
            Return datProSlv
        End Get
        Set(ByVal Value As String)
            datProSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica il primo elemento che si desidera rappresentare all'interno del grafico
    ''' </summary>
    Public Property nomSerY1() As String
        Get
            Return nomSerY1Slv
        End Get
        Set(ByVal Value As String)
            nomSerY1Slv = Value
            ' Only non-empty names count toward numSerSlv. An empty name makes CaricaDati skip
            ' creating, totalling and grouping that series.
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il secondo elemento che si desidera rappresentare all'interno del grafico
    ''' </summary>
    Public Property nomSerY2() As String
        Get
            Return nomSerY2Slv
        End Get
        Set(ByVal Value As String)
            nomSerY2Slv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il terzo elemento che si desidera rappresentare all'interno del grafico
    ''' </summary>
    Public Property nomSerY3() As String
        Get
            Return nomSerY3Slv
        End Get
        Set(ByVal Value As String)
            nomSerY3Slv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il quarto elemento che si desidera rappresentare all'interno del grafico
    ''' </summary>
    Public Property nomSerY4() As String
        Get
            Return nomSerY4Slv
        End Get
        Set(ByVal Value As String)
            nomSerY4Slv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il primo elemento che si desidera rappresentare all'interno dell'asse x
    ''' </summary>
    Public Property nomSerX1() As String
        Get
            Return nomSerX1Slv
        End Get
        Set(ByVal Value As String)
            nomSerX1Slv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il nome da assegnare alla serie di differenze
    ''' </summary>
    Public Property nomSerDif() As String
        Get
            Return nomSerDifSlv
        End Get
        Set(ByVal Value As String)
            nomSerDifSlv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il nome da assegnare alla seconda serie di differenze
    ''' </summary>
    Public Property nomSerDif2() As String
        Get
            Return nomSerDif2Slv
        End Get
        Set(ByVal Value As String)
            nomSerDif2Slv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica il nome da assegnare alla  terza serie di differenze
    ''' </summary>
    Public Property nomSerDif3() As String
        Get
            Return nomSerDif3Slv
        End Get
        Set(ByVal Value As String)
            nomSerDif3Slv = Value
            If Value <> "" Then
                numSerSlv += 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' indica il tipo di dato che si sta utilizzando all'interno delle serie presenti sugli assi (Y)
    ''' </summary>
    Public Property tipDatSerY() As tipDat
        Get
            Return tipDatYSlv
        End Get
        Set(ByVal Value As tipDat)
            tipDatYSlv = Value
            ' Data_Mese, Data_Anno and Data_Decennio have no case here, so choosing one of them
            ' leaves the unit text from the previous assignment.
            Select Case Value
                Case tipDat.Data_Ora
                    uniMisSlv = "ore"
                Case tipDat.Intero
                    uniMisSlv = "numeri"
                Case tipDat.Stringa
                    uniMisSlv = "stringhe"
                Case tipDat.Valuta
                    ' Currency values get the euro sign after their totals in every legend built
                    ' from uniMisSlv.
                    uniMisSlv = "€"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Indica il tipo di dato che si sta utilizzando all'interno delle serie presenti sugli assi (X)
    ''' </summary>
    Public Property tipDatSerX() As tipDat
        Get
            Return tipDatXSlv
        End Get
        Set(ByVal Value As tipDat)
            tipDatXSlv = value
        End Set
    End Property

    ''' <summary>
    ''' Indica il mese da visualizzare nel grafico (
    ''' </summary>
    Public Property mese() As Integer
        Get
            ' Month is the combo index plus one, so January is index 0. With no selection
            ' SelectedIndex is -1 and the getter returns 0, which CaricaDati treats as a request
            ' to use the current month.
            Return cbMes.SelectedIndex + 1
        End Get
        Set(ByVal Value As Integer)
            ' Zero or negative values are ignored and the current selection is kept. A value
            ' larger than the number of combo items makes the combo raise an out-of-range error.
            If Value > 0 Then
                cbMes.SelectedIndex = Value - 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica l'anno da visualizzare nel grafico
    ''' </summary>
    Public Property anno() As Integer
        Get
            ' An empty combo text reads as 0, which CaricaDati replaces with the current year.
            ' Text that is not a number makes CInt throw.
            If cbAnn.Text <> "" Then

                Return CInt(cbAnn.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            ' The value is written as text, so a year outside the preloaded items (current year
            ' plus or minus five) is still accepted and shown.
            cbAnn.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Indica il titolo da assegnare al grafico ( Per adesso accetta un solo valore)
    ''' </summary>
    Public Property Titolo() As String
        Get
            Return titSlv
        End Get
        Set(ByVal Value As String)
            titSlv = Value
        End Set
    End Property

#End Region

#Region " Procedure "

    ''' <summary>
    ''' Consente di caricare i valori all'interno del grafico
    ''' </summary>
    ''' <param name="cnn">Indica la stringa di connessione al database</param>
    ''' <param name="selCmd">Indica la select Command utilzzata per acquisire i dati</param>
    ''' <param name="datPro">Indica il tipo di database davanti al quale ci si trova. </param>
    ''' <remarks>
    ''' le date potranno avere al loro interno :
    ''' Anno :
    ''' Mese : da 1 a 12
    ''' </remarks>
    Public Function CaricaDati( _
                          ByVal cnn As String, _
                          ByVal selCmd As String, _
                          ByVal datPro As String) As Boolean
        ' Stored so that keyOk_Click and ConfrontaAziende can reload without the caller supplying
        ' the arguments again.
        cnnStrSlv = cnn
        selCmdSlv = selCmd
        Me.DatPro = datPro

        ' All totals restart at zero because the legend loops below add onto them. Without this,
        ' each reload would add to the totals left by the previous load.
        tot1Slv = 0
        tot2Slv = 0
        tot3Slv = 0
        tot4Slv = 0
        totDifSlv = 0
        totDif2Slv = 0
        totDif3Slv = 0

        ' The old chart is disposed only if it is among this control's children. Disposing a
        ' Windows Forms control also removes it from its parent's Controls collection.
        If Me.Controls.Contains(gra) Then
            gra.Dispose()
        End If

        Dim thrSlv As Threading.Thread
        ' This command object only receives the final SQL text. The query itself runs through
        ' datWra.GetDataSet below.
        Dim selcmdadd As New CoreLab.PostgreSql.PgSqlCommand
        Dim cnnAdd As New CoreLab.PostgreSql.PgSqlConnection(cnn)
        Dim dtsAdd As New DataSet
        Dim datWra As Renvenix.Dat.DBWrapper

        gra = New Chart
        ' The wrapper class is chosen from the provider string, and the connection string is
        ' assigned to it before any query.
        datWra = Renvenix.Dat.DBWrapper.GetADONETWrapper(datPro)

        datWra.ConnectionString = cnn


        'Gestione della select Command

        Dim strsel As String = selCmd
        ' Placeholder substitution is case-sensitive and replaces every occurrence. Example: with
        ' anno 2023, "WHERE y=anno AND m=mese" becomes "WHERE y=2023 AND m=mese" here, and the
        ' month step below then replaces mese. The year combo is shown only when the query
        ' contains the year placeholder.
        If InStr(strsel, "anno") > 0 Then
            ' A missing year defaults to the current one. The value goes through the anno setter,
            ' so the combo text shows it and the title uses it.
            If anno <= 0 Then
                anno = Now.Year
            End If
            ' These three Replace calls protect one qualified identifier that itself contains the
            ' year placeholder. It is shortened to a marker before the year is substituted and
            ' restored afterwards, so its name reaches the database unchanged.
            strsel = strsel.Replace("mario.annoni", "mario")
            strsel = strsel.Replace("anno", anno.ToString)
            strsel = strsel.Replace("mario", "mario.annoni")
            cbAnn.Visible = True
        Else
            cbAnn.Visible = False
        End If

        ' Same scheme for the month. The year has already been substituted at this point, so only
        ' the month placeholder is left to replace.
        If InStr(strsel, "mese") > 0 Then
            If mese <= 0 Then
                mese = Now.Month
            End If

            strsel = strsel.Replace("mese", mese.ToString)
            cbMes.Visible = True
        Else
            cbMes.Visible = False
        End If

        ' Reload and close buttons only make sense when there is a month or year to change, so
        ' they are hidden when the query has neither placeholder.
        If Not cbMes.Visible And Not cbAnn.Visible Then
            keyClo.Visible = False
            keyOk.Visible = False
        Else
            keyClo.Visible = True
            keyOk.Visible = True
        End If


        selcmdadd.CommandText = strsel

        ' The wait form runs on its own thread because GetDataSet blocks this one. As soon as the
        ' data set returns, the form is closed from its own thread once it exists, which ends the
        ' thread (aborting it could hit the forms library mid-call and close the host too).
        loaSlv = New frmLoader
        thrSlv = New Threading.Thread(AddressOf Loader)
        thrSlv.Start()

        ' The form is closed even when the query fails, so its thread ends and the error reaches
        ' the caller.
        Try
            ' The result table is named RenvenixGra. Every later lookup in this method and in
            ' ConfrontaAziende uses that name.
            dtsAdd = datWra.GetDataSet(strsel, "RenvenixGra", False, True)
        Finally
            ' Invoke needs the form's window handle, so this loop waits until the worker thread
            ' has created it. If the thread has already ended, Invoke is skipped.
            Do While thrSlv.IsAlive AndAlso Not loaSlv.IsHandleCreated
                Threading.Thread.Sleep(10)
            Loop
            If thrSlv.IsAlive Then loaSlv.Invoke(New MethodInvoker(AddressOf loaSlv.Close))
            ' Join makes the next load, or a nested load from ConfrontaAziende, start only after
            ' the previous wait form's thread has ended.
            thrSlv.Join()
        End Try
        thrSlv = Nothing

        'Se il caricamento dati riguarda più aziende si alimentano le variabili di lavoro
        If tipGraSlv = tipGra.trendConfronto And IsNothing(arrAziSlv) Then
            ' ConfrontaAziende calls CaricaDati again for each company, and each of those calls
            ' replaces gra with a new chart.
            ConfrontaAziende(dtsAdd, strsel)
        End If

        'Se è presente un valore all'interno del dataset allora è possibile tracciare le informazioni all'interno del grafico.
        If dtsAdd.Tables("RenvenixGra").Rows.Count > 0 Then
            With gra

                cha1.Name = "cha1"

                ' A new chart normally starts with no chart areas, so cha1 is added as the first
                ' one. Series are later placed by the area name "cha1".
                If .ChartAreas.Count < 1 Then
                    .ChartAreas.Add(cha1)
                End If

                ' cha2 is added only when a difference series is named. TrendMese and TrendAnno
                ' access ChartAreas(1) without checking, so those chart kinds also need a
                ' difference name.
                If nomSerDif <> "" Or nomSerDif2 <> "" Or nomSerDif3 <> "" Then
                    cha2.Name = "cha2"

                    If .ChartAreas.Count < 2 Then
                        .ChartAreas.Add(cha2)
                    End If
                End If

            End With

            'Definizione delle probabilità solite della legenda visto il caricamento dati su charrt
            With gra.Legends(0)
                .Docking = LegendDocking.Bottom
                .Alignment = StringAlignment.Center
                If tipGraSlv = tipGra.trendConfronto Then
                    .Docking = LegendDocking.Right
                    .LegendStyle = LegendStyle.Table

                End If

                Select Case tipLegSlv

                    Case tipLeg.Predefinito
                        .LegendStyle = LegendStyle.Row
                    Case tipLeg.Colonne
                        gra.Legends(0).LegendStyle = LegendStyle.Column
                    Case tipLeg.righe
                        gra.Legends(0).LegendStyle = LegendStyle.Row
                    Case tipLeg.tabella
                        gra.Legends(0).LegendStyle = LegendStyle.Table
                End Select
                .Font = New Font("Arial", 10, FontStyle.Regular)

            End With


            ' Series bind by column name from this data set when DataBind runs. All series must be
            ' added before DataBind for their points to be filled.
            gra.DataSource = dtsAdd      'Carica all'interno del GRA i valori del dataset
            gra.Palette = ChartColorPalette.SemiTransparent

            Dim ser1, ser2, ser3, ser4, serDif, serDif2, serDif3 As Series

            'Caricamento della serie numero 1
            If nomSerY1Slv <> "" Then
                ser1 = New Series(nomSerY1Slv)
                With ser1
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "sery1"
                    .BackGradientType = GradientType.VerticalCenter
                    .BackGradientEndColor = Drawing.Color.FromArgb(128, 255, 128)
                    .Color = Drawing.Color.Green
                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha1"
                End With
                ' PixelPointWidth is a custom chart attribute that fixes the column width in
                ' pixels, here 20, for series 1 to 4.
                ser1("PixelPointWidth") = "20"
                gra.Series.Add(ser1)
            End If

            'Caricamento della serie numero 2
            If nomSerY2Slv <> "" Then
                ser2 = New Series(nomSerY2Slv)
                With ser2
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "sery2"
                    .BackGradientType = GradientType.VerticalCenter
                    .BackGradientEndColor = Drawing.Color.FromArgb(255, 128, 0)
                    .Color = Drawing.Color.Red
                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha1"
                End With
                ser2("PixelPointWidth") = "20"
                gra.Series.Add(ser2)
            End If

            'Caricamento della serie numero 3
            If nomSerY3Slv <> "" Then
                ser3 = New Series(nomSerY3Slv)
                With ser3
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "sery3"
                    .BackGradientEndColor = Drawing.Color.FromArgb(0, 192, 192)
                    .BackGradientType = GradientType.VerticalCenter
                    .Color = Drawing.Color.MintCream
                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha1"
                End With
                ser3("PixelPointWidth") = "20"
                gra.Series.Add(ser3)
            End If

            'Caricamento della serie numero 4
            If nomSerY4Slv <> "" Then
                ser4 = New Series(nomSerY4Slv)
                With ser4
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "sery4"
                    .BackGradientEndColor = Drawing.Color.FromArgb(0, 192, 192)
                    .BackGradientType = GradientType.VerticalCenter
                    .Color = Drawing.Color.YellowGreen
                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha1"
                End With
                ser4("PixelPointWidth") = "20"
                gra.Series.Add(ser4)
            End If

            'Caricamento della serie  DIFFERENZE

            If nomSerDifSlv <> "" Then
                serDif = New Series(nomSerDifSlv)
                With serDif
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "serdif"
                    .BackGradientEndColor = Drawing.Color.AliceBlue
                    .BackGradientType = GradientType.VerticalCenter
                    .Color = Drawing.Color.FromArgb(180, 180, 255)

                    If tipGraSlv <> tipGra.trendAnno Then
                        .ShowInLegend = True
                    Else
                        .ShowInLegend = False
                    End If

                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha2"
                End With

                ' Narrower columns (10 pixels) keep the difference bars visually separate from the
                ' main series.
                serDif("PixelPointWidth") = "10"
                gra.Series.Add(serDif)
            End If

            'Caricamento della seconda serie  DIFFERENZE

            If nomSerDif2Slv <> "" Then
                serDif2 = New Series(nomSerDif2Slv)
                With serDif2
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "serdif2"
                    .BackGradientEndColor = Drawing.Color.Black
                    .BackGradientType = GradientType.VerticalCenter
                    .Color = Drawing.Color.Black
                    If tipGraSlv <> tipGra.trendAnno Then
                        .ShowInLegend = True
                    Else
                        .ShowInLegend = False
                    End If

                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha2"
                End With

                serDif2("PixelPointWidth") = "10"
                gra.Series.Add(serDif2)
            End If

            'Caricamento della terza serie  DIFFERENZE
            If nomSerDif3Slv <> "" Then
                serDif3 = New Series(nomSerDif3Slv)
                With serDif3
                    .ValueMemberX = "serx1"
                    .ValueMembersY = "serdif3"
                    .BackGradientEndColor = Drawing.Color.Black
                    .BackGradientType = GradientType.VerticalCenter
                    .Color = Drawing.Color.Black
                    If tipGraSlv <> tipGra.trendAnno Then
                        .ShowInLegend = True
                    Else
                        .ShowInLegend = False
                    End If

                    .ToolTip = "#VAL{N}"
                    .FontAngle = -90
                    .LabelFormat = "{N}"
                    .ChartArea = "cha2"
                End With

                serDif3("PixelPointWidth") = "10"
                gra.Series.Add(serDif3)
            End If
            ' DataBind copies the table rows into the points of every added series. The totals,
            ' grouping and reshaping below all work on these points, so this call must come before
            ' them.
            gra.DataBind() 'Esegue il DataBind

            'Imposta la dimensione del caratter a seconda della griglia.
            If tipGraSlv <> tipGra.annuale_Torta And tipGraSlv <> tipGra.mensile_Torta Then
                With gra.ChartAreas("cha1").AxisX
                    .Title = ""
                    .LabelStyle.OffsetLabels = False
                    .LabelStyle.ShowEndLabels = False
                    .MajorGrid.LineColor = Drawing.Color.LightGray
                    .MajorGrid.Enabled = True
                    .LabelStyle.Enabled = True
                End With
                gra.ChartAreas("cha1").AxisY.MajorGrid.LineColor = Drawing.Color.LightGray

                ' When the difference area exists, day labels are shown only under cha2 and hidden
                ' on cha1. The secondary X axis of cha2, crossing at zero, draws a black line at
                ' zero that separates positive from negative differences.
                If gra.ChartAreas.Contains(cha2) Then
                    With gra.ChartAreas("cha2").AxisX
                        .LabelStyle.OffsetLabels = False
                        .LabelStyle.ShowEndLabels = False
                        .MajorGrid.LineColor = Drawing.Color.LightGray
                        .MajorGrid.Enabled = True
                        .LabelStyle.Enabled = True
                        gra.ChartAreas("cha1").AxisX.LabelStyle.Enabled = False
                    End With
                    gra.ChartAreas("cha2").AxisY.MajorGrid.LineColor = Drawing.Color.LightGray

                    With gra.ChartAreas("cha2").AxisX2
                        .LineWidth = 1
                        .LineColor = Drawing.Color.Black
                        .Crossing = 0
                        .LabelStyle.Enabled = False
                        .MajorGrid.Enabled = False
                        .MajorTickMark.Enabled = False
                        .Enabled = AxisEnabled.True
                    End With
                    gra.ChartAreas("cha2").AxisY2.Crossing = 0
                End If

            End If

            'Impostazione del titolo
            tit.Font = New Font("Times New Roman", 16, FontStyle.Bold)


            ' Totals are taken from the raw bound points, before any grouping. Example: Y values
            ' 100, 250 and 50 give tot1Slv = 400, shown in the legend as "name ( 400.00 € )" when
            ' the unit is the euro sign.
            Dim I As Integer = 0
            If nomSerY1 <> "" Then
                For I = 0 To gra.Series(nomSerY1).Points.Count - 1
                    tot1Slv += CDbl(gra.Series(nomSerY1).Points(I).YValues(0))
                Next

                gra.Series(nomSerY1).LegendText = nomSerY1 & " ( " & Format(tot1Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            I = 0


            If nomSerY2 <> "" Then
                For I = 0 To gra.Series(nomSerY2).Points.Count - 1
                    tot2Slv += CDbl(gra.Series(nomSerY2).Points(I).YValues(0))
                Next

                gra.Series(nomSerY2).LegendText = nomSerY2 & " ( " & Format(tot2Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            I = 0
            If nomSerY3 <> "" Then
                For I = 0 To gra.Series(nomSerY3).Points.Count - 1
                    tot3Slv += CDbl(gra.Series(nomSerY3).Points(I).YValues(0))
                Next

                gra.Series(nomSerY3).LegendText = nomSerY3 & " ( " & Format(tot3Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            I = 0
            If nomSerY4 <> "" Then
                For I = 0 To gra.Series(nomSerY4).Points.Count - 1
                    tot4Slv += CDbl(gra.Series(nomSerY4).Points(I).YValues(0))
                Next

                gra.Series(nomSerY4).LegendText = nomSerY4 & " ( " & Format(tot4Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            ' The same totalling is applied to the difference series. TrendMese, TrendAnno and
            ' Torta read these totals later for their own legend lines.
            I = 0
            If nomSerDif <> "" Then
                For I = 0 To gra.Series(nomSerDif).Points.Count - 1
                    totDifSlv += CDbl(gra.Series(nomSerDif).Points(I).YValues(0))
                Next
                gra.Series(nomSerDif).LegendText = nomSerDif & " ( " & Format(totDifSlv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            If nomSerDif2 <> "" Then
                For I = 0 To gra.Series(nomSerDif2).Points.Count - 1
                    totDif2Slv += CDbl(gra.Series(nomSerDif2).Points(I).YValues(0))
                Next
                gra.Series(nomSerDif2).LegendText = nomSerDif2 & " ( " & Format(totDif2Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            If nomSerDif3 <> "" Then
                For I = 0 To gra.Series(nomSerDif3).Points.Count - 1
                    totDif3Slv += CDbl(gra.Series(nomSerDif3).Points(I).YValues(0))
                Next

                gra.Series(nomSerDif3).LegendText = nomSerDif3 & " ( " & Format(totDif3Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            End If

            With gra
                ' The Y labels of both areas use numeric format with thousands separators.
                .ChartAreas(0).AxisY.LabelStyle.Format = "{N}"
                If .ChartAreas.Contains(cha2) Then
                    .ChartAreas(1).AxisY.LabelStyle.Format = "{N}"
                End If


                ' The layout is chosen first by the X data kind and then by the chart kind. Each
                ' branch sets the axes with a helper and then merges points with Group or
                ' GroupByAxisLabel.
                Select Case tipDatXSlv
                    Case tipDat.Data_Mese

                        Select Case tipGraSlv
                            ' Monthly histogram: IstogrammaMensile fixes the axis to the month,
                            ' then each named series is summed per day. Example: two rows on day 3
                            ' with values 10 and 15 become one point of 25.
                            Case tipGra.mensile_Isto
                                IstogrammaMensile()

                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY4Slv)
                                End If

                                If nomSerDifSlv <> "" Then

                                    ' Before the difference series is grouped, a running-total
                                    ' copy is built under the same name plus a trailing space, so
                                    ' both names can coexist. Example: differences 10, -4, 6 give
                                    ' cumulative points 10, 6, 12. The last point equals
                                    ' totDifSlv.
                                    Dim serDifTmp As New Series(nomSerDifSlv & " ")
                                    With serDifTmp
                                        .Color = Drawing.Color.Blue
                                        .BorderWidth = 3
                                        If tipGraSlv <> tipGra.trendAnno Then
                                            .ShowInLegend = False
                                        End If

                                        .ToolTip = "#VAL{N}"
                                        .LabelFormat = "{N}"
                                        .ChartArea = "cha2"
                                    End With

                                    Dim sData = gra.Series(nomSerDifSlv)
                                    Dim j As Integer = 0
                                    Dim TotTmp As Double = 0
                                    For j = 0 To sData.Points.Count - 1


                                        Dim dataPoint = sData.Points.Item(j)

                                        TotTmp += dataPoint.YValues(0)

                                        Dim newPoint As New DataPoint
                                        newPoint.SetValueXY(dataPoint.XValue, TotTmp)
                                        serDifTmp.Points.Add(newPoint)

                                        serDifTmp.Type = SeriesChartType.Stock

                                    Next

                                    gra.Series.Add(serDifTmp)
                                    serDifTmp = Nothing


                                    ' The original difference series is grouped per day only after
                                    ' the cumulative copy was taken from its ungrouped points.
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerDifSlv)
                                End If
                            ' Monthly pie: Torta switches the first series to a pie, and its
                            ' slices are then summed per day.
                            Case tipGra.mensile_Torta
                                Torta()
                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY1Slv)
                                End If
                            ' Horizontal stacked bars use the same daily grouping and cumulative
                            ' difference line as the monthly histogram.
                            Case tipGra.istogramma_Barre
                                IstogrammaBarre()
                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY4Slv)
                                End If

                                If nomSerDifSlv <> "" Then

                                    Dim serDifTmp As New Series(nomSerDifSlv & " ")
                                    With serDifTmp
                                        .Color = Drawing.Color.Blue
                                        .BorderWidth = 3
                                        If tipGraSlv <> tipGra.trendAnno Then
                                            .ShowInLegend = False
                                        End If
                                        .ToolTip = "#VAL{N}"
                                        .LabelFormat = "{N}"
                                        .ChartArea = "cha2"
                                    End With

                                    Dim sData = gra.Series(nomSerDifSlv)
                                    Dim j As Integer = 0
                                    Dim TotTmp As Double = 0
                                    For j = 0 To sData.Points.Count - 1
                                        Dim dataPoint = sData.Points.Item(j)
                                        TotTmp += dataPoint.YValues(0)

                                        Dim newPoint As New DataPoint
                                        newPoint.SetValueXY(dataPoint.XValue, TotTmp)
                                        serDifTmp.Points.Add(newPoint)

                                        serDifTmp.Type = SeriesChartType.Stock

                                    Next

                                    gra.Series.Add(serDifTmp)
                                    serDifTmp = Nothing


                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerDifSlv)
                                End If

                            ' Plain histogram over dates: a scrollable view from Istogramma, the
                            ' same daily grouping and a cumulative difference line.
                            Case tipGra.istogramma
                                Istogramma()
                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY4Slv)
                                End If

                                If nomSerDifSlv <> "" Then

                                    Dim serDifTmp As New Series(nomSerDifSlv & " ")
                                    With serDifTmp
                                        .Color = Drawing.Color.Blue
                                        .BorderWidth = 3
                                        If tipGraSlv <> tipGra.trendAnno Then
                                            .ShowInLegend = False
                                        End If

                                        .ToolTip = "#VAL{N}"
                                        .LabelFormat = "{N}"
                                        .ChartArea = "cha2"
                                    End With

                                    Dim sData = gra.Series(nomSerDifSlv)
                                    Dim j As Integer = 0
                                    Dim TotTmp As Double = 0
                                    For j = 0 To sData.Points.Count - 1


                                        Dim dataPoint = sData.Points.Item(j)

                                        TotTmp += dataPoint.YValues(0)

                                        Dim newPoint As New DataPoint
                                        newPoint.SetValueXY(dataPoint.XValue, TotTmp)
                                        serDifTmp.Points.Add(newPoint)

                                        serDifTmp.Type = SeriesChartType.Stock

                                    Next

                                    gra.Series.Add(serDifTmp)
                                    serDifTmp = Nothing


                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerDifSlv)
                                End If
                            ' Monthly trend: TrendMese replaces series 1 and 2 with running
                            ' totals. Each named difference series then gets its own cumulative
                            ' copy, with the colour and legend chosen by its position 1 to 3.
                            Case tipGra.trendMese

                                TrendMese()
                                If nomSerDifSlv <> "" Then
                                    CreaSerieDifferenzeTrendMese(nomSerDifSlv, 1)
                                End If
                                If nomSerDif2Slv <> "" Then
                                    CreaSerieDifferenzeTrendMese(nomSerDif2Slv, 2)
                                End If
                                If nomSerDif3Slv <> "" Then
                                    CreaSerieDifferenzeTrendMese(nomSerDif3Slv, 3)
                                End If

                        End Select


                    ' Year on the X axis: the same patterns as the month branch, but points are
                    ' summed per calendar month.
                    Case tipDat.Data_Anno
                        Select Case tipGraSlv
                            Case tipGra.annuale_Isto
                                IstogrammaAnnuale()

                                'Consente di identificare l'insieme degli elementi

                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY4Slv)
                                End If

                                If nomSerDifSlv <> "" Then

                                    Dim serDifTmp As New Series(nomSerDifSlv & " ")
                                    With serDifTmp
                                        .Color = Drawing.Color.Blue
                                        .BorderWidth = 3
                                        If tipGraSlv <> tipGra.trendAnno Then
                                            .ShowInLegend = False
                                        End If

                                        .ToolTip = "#VAL{N}"
                                        .LabelFormat = "{N}"
                                        .ChartArea = "cha2"
                                    End With

                                    Dim sData = gra.Series(nomSerDifSlv)
                                    Dim j As Integer = 0
                                    Dim TotTmp As Double = 0
                                    For j = 0 To sData.Points.Count - 1


                                        Dim dataPoint = sData.Points.Item(j)

                                        TotTmp += dataPoint.YValues(0)

                                        Dim newPoint As New DataPoint
                                        newPoint.SetValueXY(dataPoint.XValue, TotTmp)
                                        serDifTmp.Points.Add(newPoint)

                                        serDifTmp.Type = SeriesChartType.Stock

                                    Next

                                    gra.Series.Add(serDifTmp)
                                    serDifTmp = Nothing


                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerDifSlv)
                                End If
                            ' Yearly pie: Torta, then monthly sums for the first series.
                            Case tipGra.annuale_Torta
                                Torta()
                                gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY1Slv)

                            ' Yearly trend: TrendAnno builds the running totals and the forecast
                            ' marker, then each difference series gets a cumulative copy grouped
                            ' by month.
                            Case tipGra.trendAnno
                                TrendAnno()

                                If nomSerDifSlv <> "" Then
                                    CreaSerieDifferenzeTrendAnno(nomSerDifSlv, 1)
                                End If

                                If nomSerDif2Slv <> "" Then
                                    CreaSerieDifferenzeTrendAnno(nomSerDif2Slv, 2)
                                End If

                                If nomSerDif3Slv <> "" Then
                                    CreaSerieDifferenzeTrendAnno(nomSerDif3Slv, 3)
                                End If

                            ' Histogram over a year. Unlike the other branches, the cumulative
                            ' difference copy is always left out of the legend here.
                            Case tipGra.istogramma

                                Istogramma()

                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerY4Slv)
                                End If

                                If nomSerDifSlv <> "" Then

                                    Dim serDifTmp As New Series(nomSerDifSlv & " ")
                                    With serDifTmp
                                        .Color = Drawing.Color.Blue
                                        .BorderWidth = 3
                                        .ShowInLegend = False
                                        .ToolTip = "#VAL{N}"
                                        .LabelFormat = "{N}"
                                        .ChartArea = "cha2"
                                    End With


                                    Dim sData = gra.Series(nomSerDifSlv)
                                    Dim j As Integer = 0
                                    Dim TotTmp As Double = 0
                                    For j = 0 To sData.Points.Count - 1


                                        Dim dataPoint = sData.Points.Item(j)

                                        TotTmp += dataPoint.YValues(0)

                                        Dim newPoint As New DataPoint
                                        newPoint.SetValueXY(dataPoint.XValue, TotTmp)
                                        serDifTmp.Points.Add(newPoint)

                                        serDifTmp.Type = SeriesChartType.Stock

                                    Next

                                    gra.Series.Add(serDifTmp)
                                    serDifTmp = Nothing


                                    gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerDifSlv)
                                End If

                        End Select

                    ' Ten-year trend: TrendAnno spans five years on each side of anno. The first
                    ' two difference series get cumulative copies and year-end value labels.
                    Case tipDat.Data_Decennio

                        Select Case tipGraSlv

                            Case tipGra.trendAnno
                                TrendAnno()

                                If nomSerDifSlv <> "" Then
                                    CreaSerieDifferenzeDecennio(nomSerDifSlv)

                                End If
                                If nomSerDif2Slv <> "" Then
                                    CreaSerieDifferenzeDecennio(nomSerDif2Slv)
                                End If
                        End Select

                    ' Text on the X axis: points are merged by identical axis label instead of by
                    ' date interval.
                    Case tipDat.Stringa

                        Select Case tipGraSlv


                            Case tipGra.annuale_Torta, tipGra.mensile_Torta
                                Torta()
                                'raggruppa la sezione Sqlcon tutti i valori portandoli ad un unico totale
                                If nomSerY1Slv <> "" Then

                                    ' GroupByAxisLabel sums all points that share a label back
                                    ' into the same series, so each category appears once as a
                                    ' slice.
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY1Slv, nomSerY1Slv)

                                End If
                                I = 0
                                Dim dataPoint As DataPoint
                                Dim totAltri As Double

                                ' The slices are sorted largest first. Beyond 15 slices, the rest
                                ' are merged into one. Example: 20 categories leave 15 slices plus
                                ' one "Altri" slice with the sum of the five smallest, 16 in all.
                                With gra.Series(nomSerY1)

                                    'Crea un ordinamento


                                    .Sort(PointsSortOrder.Descending)

                                    If .Points.Count > 15 Then
                                        I = 0
                                        Dim pkt As New DataPoint

                                        For I = 15 To .Points.Count - 1
                                            dataPoint = .Points(I)
                                            totAltri += CDbl(dataPoint.YValues(0))
                                            ' The merged point's Y is overwritten on every pass,
                                            ' so it ends as the sum of all points from index 15
                                            ' on.
                                            pkt.SetValueY(totAltri)
                                        Next

                                        .Points.RemoveRange(15, .Points.Count - 15)
                                        pkt.AxisLabel += "Altri"
                                        .Points.Add(pkt)
                                    End If
                                    'Effettua scomposizione tot

                                    For I = 0 To .Points.Count - 1
                                        ' Each slice's legend shows its value, unit and category.
                                        ' #PERCENT in the axis label and legend tooltip is a chart
                                        ' keyword that is replaced by the slice's share of the
                                        ' total.
                                        .Points(I).LegendText = "( " & Format(gra.Series(nomSerY1).Points(I).YValues(0), "#,###,##0.00 ") & uniMisSlv & "  ) " & gra.Series(nomSerY1).Points(I).AxisLabel
                                        .Points(I).AxisLabel += " ( #PERCENT )"
                                        .LegendToolTip = "#PERCENT"
                                        .ToolTip = "#VAL"

                                    Next

                                End With

                            ' Text histogram: the scrollable view from Istogramma, then values are
                            ' summed per label for each named series.
                            Case tipGra.istogramma
                                Istogramma()


                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY1Slv, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY2Slv, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY3Slv, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY4Slv, nomSerY4Slv)
                                End If

                            Case tipGra.istogramma_Barre

                                IstogrammaBarre()

                                If nomSerY1Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY1Slv, nomSerY1Slv)
                                End If

                                If nomSerY2Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY2Slv, nomSerY2Slv)
                                End If

                                If nomSerY3Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY3Slv, nomSerY3Slv)
                                End If

                                If nomSerY4Slv <> "" Then
                                    gra.DataManipulator.GroupByAxisLabel("SUM", nomSerY4Slv, nomSerY4Slv)
                                End If
                        End Select

                End Select
            End With


            ' Aligning cha2 with cha1 makes the two areas share X positions, so a day's difference
            ' bar sits under the same day's main values.
            If gra.ChartAreas.Contains(cha2) Then gra.ChartAreas("cha2").AlignWithChartArea = "cha1"

            ' The title combines titSlv with the combo texts, even when the combos are hidden. For
            ' Data_Decennio the title that TrendAnno set with the year range is kept.
            If tipDatXSlv <> tipDat.Data_Decennio Then tit.Text = titSlv & " - " & cbMes.Text & " " & cbAnn.Text


            ' The title is added only when titSlv is not empty. titSlv is then cleared, so a later
            ' reload (for example from the OK button) shows no title unless Titolo is set again.
            If titSlv <> "" Then
                gra.Titles.Add(tit)
                titSlv = ""

            End If

            ' Shows the chart's built-in toolbar and hides some of its default commands, which are
            ' chosen by their position in the toolbar's item list.
            With gra.UI.Toolbar
                .Enabled = True
                .Items(5).Command.Visible = True
                .Items(6).Command.Visible = False
                .Items(8).Command.Visible = False
                .Items(11).Command.Visible = False
                .Items(12).Command.Visible = False
            End With

            With gra
                ' Printing defaults to landscape. PageSettings margins are in hundredths of an
                ' inch, so 10 gives a tenth of an inch on each side.
                .Printing.PrintDocument.DefaultPageSettings.Landscape = True

                .Printing.PrintDocument.DefaultPageSettings.Margins.Left = 10
                .Printing.PrintDocument.DefaultPageSettings.Margins.Right = 10
                .Printing.PrintDocument.DefaultPageSettings.Margins.Bottom = 10
                .Printing.PrintDocument.DefaultPageSettings.Margins.Top = 10
            End With


            gra.Dock = DockStyle.Fill
            ' The data wrapper is closed here, once DataBind and grouping have finished.
            datWra.Disconnect()
            datWra.Dispose()
            ' The chart becomes visible only when it is added to Controls here, after all
            ' configuration is done. Dock fill is set both before and after adding it.
            Me.Controls.Add(gra)
            gra.Dock = DockStyle.Fill
        Else
            Dim mesBox As New RENVENIXDialog.Dialog
            mesBox.RENVENIXMsgBox("Nessun valore presente", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, " ", Nothing, False, Nothing)
        End If

        Me.Dock = DockStyle.Fill
        ' The return value is True when the query produced at least one row. The same table count
        ' decided the branch above.
        Return dtsAdd.Tables("RenvenixGra").Rows.Count > 0
    End Function 'Carica i valori all'interno del 

    ''' <summary>
    ''' Effettua la creazione della serie di differenze trendMese nella posizione designata. 
    ''' </summary>
    Private Sub CreaSerieDifferenzeTrendMese(ByVal nomSerDifTmp As String, ByVal pos As Integer)

        ' Builds a cumulative copy of a difference series in cha2, named with a trailing space.
        ' pos picks the colour (1 blue, 2 black, 3 brown) and which total goes into the legend.
        Dim serDifTmp As New Series(nomSerDifTmp & " ")

        Select Case pos
            Case 1
                serDifTmp.Color = Drawing.Color.Blue
            Case 2
                serDifTmp.Color = Drawing.Color.Black
            Case 3
                serDifTmp.Color = Drawing.Color.Brown
        End Select

        With serDifTmp
            .BorderWidth = 3
            .ToolTip = "#VAL{N}"
            .LabelFormat = "{N}"
            .ChartArea = "cha2"
        End With

        ' The bound difference series is read in its current order. The running total is built
        ' before daily grouping, so it covers every raw row.
        Dim sData = gra.Series(nomSerDifTmp)
        Dim j As Integer = 0
        Dim TotTmp As Double = 0
        For j = 0 To sData.Points.Count - 1


            Dim dataPoint = sData.Points.Item(j)

            TotTmp += dataPoint.YValues(0)

            Dim newPoint As New DataPoint
            newPoint.SetValueXY(dataPoint.XValue, TotTmp)
            serDifTmp.Points.Add(newPoint)

            serDifTmp.Type = SeriesChartType.Stock

        Next

        gra.Series.Add(serDifTmp)
        serDifTmp = Nothing


        ' The original is summed per day only after its points have been copied into the running
        ' total.
        gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerDifTmp)

        ' Position 1 shows the first series total minus the second. Example: tot1Slv 400 and
        ' tot2Slv 150 give 250.00. Positions 2 and 3 show the totals of their own difference
        ' series.
        Select Case pos
            Case 1
                gra.Series(nomSerDifTmp & " ").LegendText = nomSerDifTmp & "  ( " & Format(tot1Slv - tot2Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            Case 2
                gra.Series(nomSerDifTmp & " ").LegendText = nomSerDifTmp & "  ( " & Format(totDif2Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            Case 3
                gra.Series(nomSerDifTmp & " ").LegendText = nomSerDifTmp & "  ( " & Format(totDif3Slv, "#,##0.00") & "  " & uniMisSlv & " )"
        End Select

        ' When a forecast is active, the legend of any position becomes two lines: the difference
        ' of the running totals at the forecast point, then the full-period difference labelled
        ' Previsione.
        If pSlv Then
            gra.Series(nomSerDifTmp & " ").LegendText = nomSerDifTmp & "  ( " & Format(tot1Pre - tot2Pre, "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot1Slv - tot2Slv, "#,##0.00") & " " & uniMisSlv & " )"


        End If

    End Sub

    ''' <summary>
    ''' Same cumulative construction as CreaSerieDifferenzeTrendMese, but the original is grouped by
    ''' month. In the ten-year layout the copy also gets year-end value labels.
    ''' </summary>
    Private Sub CreaSerieDifferenzeTrendAnno(ByVal nomSerDif As String, ByVal pos As Integer)

        Dim serDifTmp As New Series(nomSerDif & " ")
        Select Case pos
            Case 1
                serDifTmp.Color = Drawing.Color.Blue
            Case 2
                serDifTmp.Color = Drawing.Color.Black
            Case 3
                serDifTmp.Color = Drawing.Color.Brown
        End Select


        With serDifTmp
            .BorderWidth = 3
            ' This method is reached only from the trendAnno branches, so the copy stays in the
            ' legend there and carries the total text set below.
            If tipGraSlv <> tipGra.trendAnno Then
                .ShowInLegend = False
            End If

            .ToolTip = "#VAL{N}"
            .LabelFormat = "{N}"
            .ChartArea = "cha2"
        End With

        Dim sData = gra.Series(nomSerDif)
        Dim j As Integer = 0
        Dim TotTmp As Double = 0
        For j = 0 To sData.Points.Count - 1


            Dim dataPoint = sData.Points.Item(j)

            TotTmp += dataPoint.YValues(0)

            Dim newPoint As New DataPoint
            newPoint.SetValueXY(dataPoint.XValue, TotTmp)
            serDifTmp.Points.Add(newPoint)

            serDifTmp.Type = SeriesChartType.Stock

        Next

        gra.Series.Add(serDifTmp)


        ' Monthly grouping is applied to the original after the cumulative copy was taken from the
        ' raw points.
        gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nomSerDif)
        If tipDatSerX = tipDat.Data_Decennio Then
            labelFineanno(serDifTmp)
        End If

        Select Case pos
            Case 1
                gra.Series(nomSerDif & " ").LegendText = nomSerDif & "  ( " & Format(tot1Slv - tot2Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            Case 2
                gra.Series(nomSerDif & " ").LegendText = nomSerDif & "  ( " & Format(totDif2Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            Case 3
                gra.Series(nomSerDif & " ").LegendText = nomSerDif & "  ( " & Format(totDif3Slv, "#,##0.00") & "  " & uniMisSlv & " )"
        End Select
        If pSlv Then
            gra.Series(nomSerDif & " ").LegendText = nomSerDif & "  ( " & Format(tot1Pre - tot2Pre, "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot1Slv - tot2Slv, "#,##0.00") & " " & uniMisSlv & " )"


        End If

    End Sub


    ''' <summary>
    ''' Effettua il trend di gg all'interno del diagramma
    ''' Per poterlo calcolare necessita di disporre degli elementi qui indicati
    ''' (Necessita del mese e dell'anno a cui si sta facendo riferimento per la query)
    ''' </summary>
    Private Sub CreaSerieDifferenzeDecennio(ByVal nom As String)

        ' Ten-year variant: a cumulative copy in blue, a two-line legend that always includes the
        ' forecast total, and year-end value labels on the main and cumulative lines.
        If nom <> "" Then

            Dim serDifTmp As New Series(nom & " ")


            With serDifTmp
                .Color = Drawing.Color.Blue
                .BorderWidth = 3
                If tipGraSlv <> tipGra.trendAnno Then
                    .ShowInLegend = False
                End If
                .ToolTip = "#VAL{N}"
                .LabelFormat = "{N}"
                .ChartArea = "cha2"
            End With

            Dim sData = gra.Series(nom)
            Dim j As Integer = 0
            Dim TotTmp As Double = 0
            For j = 0 To sData.Points.Count - 1


                Dim dataPoint = sData.Points.Item(j)

                TotTmp += dataPoint.YValues(0)

                Dim newPoint As New DataPoint
                newPoint.SetValueXY(dataPoint.XValue, TotTmp)
                serDifTmp.Points.Add(newPoint)

                serDifTmp.Type = SeriesChartType.Stock

            Next

            gra.Series.Add(serDifTmp)


            ' The original is sorted by X only after the running total was taken, so the
            ' cumulative copy follows the order of the query rows.
            gra.Series(nom).Sort(PointsSortOrder.Ascending, "X")

            gra.DataManipulator.Group("SUM", 1, IntervalType.Months, nom)

            ' Unlike the other difference helpers, this legend always has two lines, whatever pSlv
            ' is. tot1Pre and tot2Pre come from TrendAnno, which runs just before in the ten-year
            ' branch.
            gra.Series(nom & " ").LegendText = nom & "  ( " & Format(tot1Pre - tot2Pre, "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot1Slv - tot2Slv, "#,##0.00") & " " & uniMisSlv & " )"

            ' labelFineanno marks the last point of each year as a value label. It is applied to
            ' the two cumulative main series built by TrendAnno and to this difference copy.
            labelFineanno(gra.Series(nomSerY1))
            labelFineanno(gra.Series(nomSerY2))

            labelFineanno(serDifTmp)

            serDifTmp = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Permette di visualizzare l'istogramma Mensile
    ''' </summary>
    Private Sub IstogrammaMensile()
        ' The axis runs from the day before the 1st to the day after the month's last day, so the
        ' first and last columns are not clipped. Example: February 2024 spans 31 January to 1
        ' March. The date strings are day-month-year, so CDate relies on a culture that reads
        ' dates in that order.
        Dim ax As Axis
        ax = gra.ChartAreas("cha1").AxisX
        With ax
            .Minimum = CDate("1-" & mese & "-" & anno).AddDays(-1).ToOADate
            .Maximum = CDate(System.DateTime.DaysInMonth(anno, mese) & "-" & mese & "-" & anno).AddDays(1).ToOADate
            .LabelStyle.Format = "{dd}"
            .LabelStyle.IntervalType = DateTimeIntervalType.Days 'qui inseriscono ogni quanto
            .IntervalOffsetType = DateTimeIntervalType.Days
            .MajorGrid.IntervalType = DateTimeIntervalType.Days
            .Interval = 1
            .MajorGrid.Interval = 1
            .LabelStyle.Enabled = True
        End With

        ' The same day range and daily grid are applied to cha2, so the difference bars line up
        ' under the main ones.
        If gra.ChartAreas.Contains(cha2) Then
            ax = gra.ChartAreas("cha2").AxisX
            With ax
                .Minimum = CDate("1-" & mese & "-" & anno).AddDays(-1).ToOADate
                .Maximum = CDate(System.DateTime.DaysInMonth(anno, mese) & "-" & mese & "-" & anno).AddDays(1).ToOADate
                .LabelStyle.Format = "{dd}"
                .LabelStyle.IntervalType = DateTimeIntervalType.Days 'qui inseriscono ogni quanto
                .IntervalOffsetType = DateTimeIntervalType.Days
                .MajorGrid.IntervalType = DateTimeIntervalType.Days
                .Interval = 1
                .MajorGrid.Interval = 1
                .LabelStyle.Enabled = True
            End With
        End If


        ' The difference series legend text is rewritten with its total after the axes are set.
        If nomSerDifSlv <> "" Then
            gra.Series(nomSerDifSlv).LegendText = nomSerDifSlv & " ( " & Format(totDifSlv, "#,##0.00") & "  " & uniMisSlv & " )"
        End If

    End Sub

    ''' <summary>
    ''' The year axis runs from 1 December of the previous year to 31 December, with one grid line
    ''' and full month-name label per month. Month labels at the two ends are hidden.
    ''' </summary>
    Private Sub IstogrammaAnnuale()
        Dim ax As Axis
        ax = gra.ChartAreas("cha1").AxisX
        With ax
            .Minimum = CDate("1-" & 1 & "-" & anno).AddMonths(-1).ToOADate
            .Maximum = CDate("31-" & 12 & "-" & anno).ToOADate
            .LabelStyle.IntervalType = DateTimeIntervalType.Months
            .LabelStyle.Format = "{MMMM}"
            .IntervalOffsetType = DateTimeIntervalType.Months
            .MajorGrid.IntervalType = DateTimeIntervalType.Months
            .Interval = 1
            .MajorGrid.Interval = 1
            .MajorTickMark.Enabled = False
            .LabelStyle.Enabled = True
            .LabelStyle.ShowEndLabels = False
        End With

        If gra.ChartAreas.Contains(cha2) Then
            ax = gra.ChartAreas("cha2").AxisX
            With ax
                .Minimum = CDate("1-" & 1 & "-" & anno).AddMonths(-1).ToOADate
                .Maximum = CDate("31-" & 12 & "-" & anno).ToOADate
                .LabelStyle.IntervalType = DateTimeIntervalType.Months
                .LabelStyle.Format = "{MMMM}"
                .IntervalOffsetType = DateTimeIntervalType.Months
                .MajorGrid.IntervalType = DateTimeIntervalType.Months
                .Interval = 1
                .MajorGrid.Interval = 1
                .MajorTickMark.Enabled = False
                .LabelStyle.Enabled = True
                .LabelStyle.ShowEndLabels = False
            End With
        End If

    End Sub

    ''' <summary>
    ''' Pie layout. The first added series, which is series 1 whenever it is named, becomes a pie
    ''' with labels outside its slices. Predefinito means a table legend here.
    ''' </summary>
    Private Sub Torta()

        'Settaggio tipologia di grafico
        gra.Series(0).Type = SeriesChartType.Pie


        If nomSerY1 <> "" Then
            With gra

                .Legend.Font = New Font("Times New Roman", 12)    'gestione dimensione testo
                .Legend.Docking = LegendDocking.Bottom   'qui gestisco la posizione della legenda

                Select Case tipLegSlv   'setta il tipo di legenda e la posizione della stessa

                    Case tipLeg.Predefinito
                        gra.Legends(0).LegendStyle = LegendStyle.Table 'tabella
                    Case tipLeg.Colonne
                        gra.Legends(0).LegendStyle = LegendStyle.Column
                    Case tipLeg.righe
                        gra.Legends(0).LegendStyle = LegendStyle.Row
                    Case tipLeg.tabella
                        gra.Legends(0).LegendStyle = LegendStyle.Table
                End Select
                .Legend.EquallySpacedItems = True   'mette le colonne siano equidistanti
                .Series(nomSerY1)("PieLabelStyle") = "Outside"

            End With
        Else
            ' Without a first-series name the legend setup is skipped and the user gets a prompt.
            ' The title and total item below are still built.
            MsgBox("specificare il nome della serie", MsgBoxStyle.OkOnly)


        End If
        gra.Palette = ChartColorPalette.SemiTransparent
        gra.ChartAreas(0).Area3DStyle.Enable3D = True

        tit.Font = New Font("Times New Roman", 16, FontStyle.Bold)
        ' mese is an Integer, so comparing it with Nothing tests for 0. The month and year are
        ' appended straight after titSlv. Title text that Torta sets here can be replaced by the
        ' title line at the end of CaricaDati.
        If mese <> Nothing Then
            tit.Text = titSlv & mese & " " & anno
        Else
            tit.Text = titSlv & " " & anno
        End If


        Dim legItm As New LegendItem

        ' Adds an extra legend line with the grand total, computed in CaricaDati before Torta
        ' runs. Example: tot1Slv 1234.5 with Valuta gives " Totale: 1.234,50 € " in an Italian
        ' culture. Other Y kinds get no total text.
        Select Case tipDatSerY      'tipo di gra che sto visualizzando
            Case tipDat.Valuta
                Dim totStr As String = Format(tot1Slv, "0,###.00")
                legItm.Name = " Totale: " & totStr & " € " 'setta il suo nome
            Case tipDat.Data_Ora
                legItm.Name = " Totale: " & CStr(tot1Slv) & "  " & uniMisSlv

        End Select
        legItm.Style = LegendImageStyle.Marker
        legItm.ShadowOffset = 1
        legItm.Color = Drawing.Color.LightBlue
        legItm.MarkerStyle = MarkerStyle.None

        gra.Legends("Default").CustomItems.Add(legItm)

        gra.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' Histogram view: a scrollbar inside the area and a visible window of 10 X units, one grid
    ''' line per unit. cha2 gets the same scrolling so both areas can be moved together.
    ''' </summary>
    Private Sub Istogramma()
        Dim ax As Axis
        ax = gra.ChartAreas("cha1").AxisX
        With ax
            .Interval = 1
            .MajorGrid.Interval = 1
            .MajorTickMark.Enabled = False
            .LabelStyle.ShowEndLabels = False

            With .ScrollBar
                .Enabled = True
                .BackColor = Drawing.Color.White
            End With
            .View.Size = 10
            .ScrollBar.Buttons = ScrollBarButtonStyle.All
            .ScrollBar.PositionInside = True
            .ScrollBar.Size = 15
            .LabelStyle.Enabled = True
        End With

        If gra.ChartAreas.Contains(cha2) Then
            ax = gra.ChartAreas("cha2").AxisX
            With ax

                .Interval = 1
                .MajorGrid.Interval = 1
                .MajorTickMark.Enabled = False
                .LabelStyle.ShowEndLabels = False

                With .ScrollBar
                    .Enabled = True
                    .BackColor = Drawing.Color.White
                End With
                .View.Size = 10
                .ScrollBar.Buttons = ScrollBarButtonStyle.All
                .IntervalType = DateTimeIntervalType.Milliseconds
                .ScrollBar.PositionInside = True
                .ScrollBar.Size = 15
                .LabelStyle.Enabled = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' Turns every named main series into horizontal stacked bars. Only cha1 gets the 20-unit
    ''' scrolling view here.
    ''' </summary>
    Private Sub IstogrammaBarre()

        If nomSerY1Slv <> "" Then
            With gra.Series(nomSerY1Slv)
                .Type = SeriesChartType.StackedBar
                .BackGradientType = GradientType.HorizontalCenter
            End With
        End If
        If nomSerY2Slv <> "" Then
            With gra.Series(nomSerY2Slv)
                .Type = SeriesChartType.StackedBar
                .BackGradientType = GradientType.HorizontalCenter
            End With
        End If

        If nomSerY3Slv <> "" Then
            With gra.Series(nomSerY3Slv)
                .Type = SeriesChartType.StackedBar
                .BackGradientType = GradientType.HorizontalCenter
            End With
        End If

        If nomSerY4Slv <> "" Then
            With gra.Series(nomSerY4)
                .Type = SeriesChartType.StackedBar
                .BackGradientType = GradientType.HorizontalCenter
            End With
        End If

        With gra.ChartAreas("cha1").AxisX
            .Interval = 1
            .MajorGrid.Interval = 1
            .MajorTickMark.Enabled = False
            .View.Size = 20
            .ScrollBar.Enabled = True
            .ScrollBar.Buttons = ScrollBarButtonStyle.All
            .ScrollBar.PositionInside = True
            .ScrollBar.Size = 10
            .ScrollBar.BackColor = Drawing.Color.White
            .LabelStyle.Enabled = True
        End With

    End Sub

    'Trendmese deve fare 2 cose 
    'Deve scremare i 2 dataset e raggrupparli mese per mese
    'Deve disegnare i dati effettuando una scelta se è il primo o il secondo
    Private Sub TrendMese()

        ' Monthly trend. Needs series 1 and 2 and the second chart area, which it reaches by
        ' index. Series 1 and 2 are sorted and summed per day, then each is replaced by a
        ' running-total line. Points after the forecast date are recoloured, and a dashed vertical
        ' marker is drawn at that date in both areas.
        Dim serA, serb As Series
        Dim I As Integer = 0

        Dim dataPoint As DataPoint

        'Cicla all'interno della seria 1 per mese per mese raggruppare gli inserimenti ed effettuare una proiezione mensile
        'Lo stesso effettua con la seria 2.
        'Carica quindi nomeseriex_ di cia seria sono 2 punti successivamente rende visualizzabile e nasconde i valori precedenti.

        gra.Series(nomSerY1).Sort(PointsSortOrder.Ascending, "X")

        gra.Series(nomSerY2).Sort(PointsSortOrder.Ascending, "X")

        If nomSerY3 <> "" Then
            gra.Series(nomSerY3).Sort(PointsSortOrder.Ascending, "X")
        End If

        If nomSerY4 <> "" Then
            gra.Series(nomSerY4).Sort(PointsSortOrder.Ascending, "X")
        End If

        ' Daily grouping happens after sorting and before the running totals, so each day adds one
        ' step to the cumulative line.
        gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY1Slv)
        gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY2Slv)
        If nomSerY3 <> "" Then
            gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY3Slv)
        End If
        If nomSerY4 <> "" Then
            gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY4Slv)
        End If

        Dim Data As Double
        Dim DataIniLab As Double

        Dim pktY1Pre As DataPoint = Nothing ' 'qui ha memorizzato il dato del'anno precedente
        Dim pktY2Pre As DataPoint = Nothing

        'CREAZIONE DATI con relativa alimentazione della serie Y1 originale.

        serA = New Series(nomSerY1)

        ' Running total of the daily points. Example: days with 100, 50 and 75 give 100, 150 and
        ' 225. The original series is removed before the new one is added, so name lookups
        ' afterwards find the cumulative series.
        Dim tot As Double = 0
        For I = 0 To gra.Series(nomSerY1).Points.Count - 1
            dataPoint = gra.Series(nomSerY1).Points.Item(I)
            tot += dataPoint.YValues(0)
            Dim ptsnew As New DataPoint
            ptsnew.SetValueXY(dataPoint.XValue, tot)
            serA.Points.Add(ptsnew)
            serA.Type = SeriesChartType.Stock

        Next

        gra.Palette = ChartColorPalette.SemiTransparent
        gra.Series.Remove(gra.Series(nomSerY1))

        With serA 'primo dato
            .Color = Drawing.Color.LightGreen
            .LabelFormat = "#,##0.00"
            .ToolTip = "#VAL{#,##0.00}"
        End With
        gra.Series.Add(serA)

        'CREAZIONE DATI con relativa alimentazione della serie Y2 ORIGINALE.
        serb = New Series(nomSerY2)
        'qii accumula dati e flessibilizza riga

        I = 0
        tot = 0
        For I = 0 To gra.Series(nomSerY2).Points.Count - 1
            dataPoint = gra.Series(nomSerY2).Points.Item(I)
            tot += dataPoint.YValues(0)
            Dim ptsnew As New DataPoint
            ptsnew.SetValueXY(dataPoint.XValue, tot)
            serb.Points.Add(ptsnew)
            serb.Type = SeriesChartType.Stock

        Next


        gra.Series.Remove(gra.Series(nomSerY2)) 'rimuove il dato precedente
        With serb
            .Color = Drawing.Color.Red
            .LabelFormat = "#,##0.00"
            .ToolTip = "#VAL{#,##0.00}"
        End With
        gra.Series.Add(serb) 'riaggiunge il secondo dato

        serA.BorderWidth = 2
        serb.BorderWidth = 2
        gra.ChartAreas(0).AxisX.MajorGrid.LineColor = Drawing.Color.Black
        gra.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray
        ' Legends show the raw totals from CaricaDati. When a forecast is active they are replaced
        ' below by two-line text.
        gra.Series(nomSerY1).LegendText = nomSerY1 & " ( " & Format(tot1Slv, "#,##0.00") & "  " & uniMisSlv & " )"
        gra.Series(nomSerY2).LegendText = nomSerY2 & " ( " & Format(tot2Slv, "#,##0.00") & "  " & uniMisSlv & " )"

        ' Series 3 and 4 keep their daily sums without a running total, and get legend totals only
        ' when both are named.
        If nomSerY3Slv <> "" And nomSerY4Slv <> "" Then
            gra.Series(nomSerY3).LegendText = nomSerY3 & " ( " & Format(tot3Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            gra.Series(nomSerY4).LegendText = nomSerY4 & " ( " & Format(tot4Slv, "#,##0.00") & "  " & uniMisSlv & " )"
        End If


        ' Forecast rules: any month of a later year is marked from 1 January of that year, the
        ' current month at today, and other months have no forecast. pSlv is kept for
        ' CreaSerieDifferenzeTrendMese, which builds a two-line legend from it. The marker's
        ' axis spans the month as the X axis below does.
        pSlv = False
        DataIniLab = CDate("1-" & mese & "-" & anno).AddDays(-1).ToOADate
        Data = CDate(System.DateTime.DaysInMonth(anno, mese) & "-" & mese & "-" & anno).AddDays(1).ToOADate
        If anno >= Now.Date.Year Then
            If mese >= Now.Date.Month Or anno > Now.Date.Year Then
                pSlv = True
                If Now.Year <> anno Then
                    ' Previsione parses this text as a date. A zero point is inserted at 1 January
                    ' of that year and the points are re-sorted, so a point with exactly that X
                    ' exists for the search below.
                    Me.Previsione = "1 - 1 - " & anno
                    serA.Points.AddXY(preSlv.ToOADate, 0)
                    serA.Sort(PointsSortOrder.Ascending, "X")

                    serb.Points.AddXY(preSlv.ToOADate, 0)

                    serb.Sort(PointsSortOrder.Ascending, "X")
                Else
                    pSlv = False
                    If mese = Now.Month Then
                        pSlv = True
                        preSlv = Now.Date
                    End If
                End If
            End If
        Else
            pSlv = False
        End If


        ' Finds the first point whose X equals the forecast date exactly and recolours every later
        ' point. If none matches, nothing is recoloured and pktY1Pre ends as the last point, whose
        ' X and Y are then used for the marker and legend.
        If pSlv Then
            For I = 0 To serA.Points.Count - 1
                pktY1Pre = serA.Points(I)
                If pktY1Pre.XValue = preSlv.ToOADate Then
                    For J = I + 1 To serA.Points.Count - 1
                        serA.Points(J).Color = Drawing.Color.YellowGreen

                    Next

                    Exit For
                End If
            Next I

            For I = 0 To serb.Points.Count - 1
                pktY2Pre = serb.Points(I)
                If pktY2Pre.XValue = preSlv.ToOADate Then
                    For J = I + 1 To serb.Points.Count - 1
                        serb.Points(J).Color = Drawing.Color.LightSalmon

                    Next
                    Exit For

                End If
            Next I

            ' The secondary axes act as a marker. AxisX2 spans the same dates as the month axis,
            ' and setting its Crossing to the forecast point's X places the dashed, unlabelled
            ' AxisY2 at that date as a vertical line.
            Dim assTmp As Axis = gra.ChartAreas(0).AxisY2

            With assTmp
                .Enabled = AxisEnabled.True
                .MinorGrid.LineColor = Drawing.Color.LightGray
                .MajorGrid.LineColor = Drawing.Color.LightGray
                .MajorTickMark.Enabled = False
                .LineStyle = ChartDashStyle.Dash
                .LineWidth = 2

                .LabelStyle.Enabled = False


            End With
            gra.ChartAreas(0).AxisX2.LabelStyle.Enabled = False
            gra.ChartAreas(0).AxisX2.Minimum = dataIniLab
            gra.ChartAreas(0).AxisX2.Maximum = Data
            gra.ChartAreas(0).AxisX2.Crossing = pktY1Pre.XValue
            assTmp = Nothing


            assTmp = gra.ChartAreas(1).AxisY2

            With assTmp
                .Enabled = AxisEnabled.True
                .MinorGrid.LineColor = Drawing.Color.LightGray
                .MajorGrid.LineColor = Drawing.Color.LightGray
                .MajorTickMark.Enabled = False
                .LineStyle = ChartDashStyle.Dash
                .LineWidth = 2

                .LabelStyle.Enabled = False


            End With
            gra.ChartAreas(1).AxisX2.LabelStyle.Enabled = False
            gra.ChartAreas(1).AxisX2.Minimum = dataIniLab
            gra.ChartAreas(1).AxisX2.Maximum = Data
            gra.ChartAreas(1).AxisX2.Crossing = pktY2Pre.XValue
            assTmp = Nothing
            ' The running totals at the forecast point go into the legend, followed by the
            ' full-period total. Example: 150 reached today out of 225 gives "( 150.00 … )" and
            ' then "Previsione ( 225.00 … )". The same values feed the difference legends.
            tot1Pre = pktY1Pre.YValues(0)
            tot2Pre = pktY2Pre.YValues(0)
            gra.Series(nomSerY1).LegendText = nomSerY1 & " ( " & Format(pktY1Pre.YValues(0), "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot1Slv, "#,##0.00") & " " & uniMisSlv & " )"
            gra.Series(nomSerY2).LegendText = nomSerY2 & " ( " & Format(pktY2Pre.YValues(0), "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot2Slv, "#,##0.00") & " " & uniMisSlv & " )"

            If tipGraSlv = tipGra.trendConfronto Then
                gra.Legends(0).BackImageAlign = ChartImageAlign.Right
            End If

        End If

        ' Without a forecast, the secondary axes of both areas are turned off so no marker line is
        ' drawn.
        If pSlv = False Then
            gra.ChartAreas(0).AxisX2.Enabled = AxisEnabled.False
            gra.ChartAreas(0).AxisY2.Enabled = AxisEnabled.False
            gra.ChartAreas(1).AxisY2.Enabled = AxisEnabled.False
            gra.ChartAreas(1).AxisX2.Enabled = AxisEnabled.False
        End If

        gra.ChartAreas(0).AxisX.MajorGrid.LineColor = Drawing.Color.Black
        gra.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray

        ' Only the Data_Mese layout is handled: a daily axis across the month with alternating
        ' bands, applied to both areas with the same range as IstogrammaMensile.
        Select Case tipDatXSlv

            Case tipDat.Data_Mese

                With gra.ChartAreas(0).AxisX

                    .LabelStyle.ShowEndLabels = True
                    .Minimum = CDate("1-" & mese & "-" & anno).AddDays(-1).ToOADate
                    .Maximum = CDate(System.DateTime.DaysInMonth(anno, mese) & "-" & mese & "-" & anno).AddDays(1).ToOADate
                    .LabelStyle.Format = "{dd}" 'formattazione dell'etichetta
                    .LabelStyle.IntervalType = DateTimeIntervalType.Days 'qui inseriscono ogni quanto
                    .IntervalOffsetType = DateTimeIntervalType.Days
                    .MajorGrid.IntervalType = DateTimeIntervalType.Days
                    .Interval = 1
                    .MajorGrid.Interval = 1
                    .LabelStyle.Enabled = True
                    .MinorGrid.Enabled = True
                    .MajorGrid.Enabled = False
                    .Interlaced = True
                    .InterlacedColor = Drawing.Color.AliceBlue
                    .LabelStyle.Enabled = True
                End With

                ' The title uses the combo texts for month and year. CaricaDati sets it again the
                ' same way afterwards, unless the X kind is Data_Decennio.
                tit.Text = titSlv & " - " & cbMes.Text & " " & cbAnn.Text

                gra.ChartAreas(1).AxisX.MajorGrid.LineColor = Drawing.Color.Black
                gra.ChartAreas(1).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray

                With gra.ChartAreas(1).AxisX

                    .LabelStyle.ShowEndLabels = True
                    .Minimum = CDate("1-" & mese & "-" & anno).AddDays(-1).ToOADate
                    .Maximum = CDate(System.DateTime.DaysInMonth(anno, mese) & "-" & mese & "-" & anno).AddDays(1).ToOADate
                    .LabelStyle.Format = "{dd}" 'formattazione dell'etichetta
                    .LabelStyle.IntervalType = DateTimeIntervalType.Days 'qui inseriscono ogni quanto
                    .IntervalOffsetType = DateTimeIntervalType.Days
                    .MajorGrid.IntervalType = DateTimeIntervalType.Days
                    .Interval = 1
                    .MajorGrid.Interval = 1
                    .LabelStyle.Enabled = True
                    .MinorGrid.Enabled = True
                    .MajorGrid.Enabled = False
                    .Interlaced = True
                    .InterlacedColor = Drawing.Color.AliceBlue
                    .LabelStyle.Enabled = True
                End With
        End Select
    End Sub

    ''' <summary>
    ''' The form's own message loop keeps this worker thread busy until CaricaDati closes the form
    ''' after the data set has been read. The loop is not modal, so the host stays enabled.
    ''' </summary>
    Private Sub Loader()
        Application.Run(loaSlv)
    End Sub
    'Mentre si è effettuata la testa di scambio sugli assi è necessario indicare il tipo di dato \
    'Se gg deve effettuare raggruppamenti e prevedere dati
    'Se decennio deve effettuare i raggruppamenti ma non prevedere dati.
    Private Sub TrendAnno()


        ' Yearly or ten-year trend. Works like TrendMese, but series 3 and 4 are also turned into
        ' running totals, the axis range depends on the X kind, and the forecast rule differs
        ' between one year and ten years. It also reaches both chart areas by index.
        Dim serA, serB As Series
        Dim I As Integer = 0
        Dim dataPoint As DataPoint


        gra.Series(nomSerY1).Sort(PointsSortOrder.Ascending, "X")

        gra.Series(nomSerY2).Sort(PointsSortOrder.Ascending, "X")

        If nomSerY3 <> "" Then
            gra.Series(nomSerY3).Sort(PointsSortOrder.Ascending, "X")
        End If

        If nomSerY4 <> "" Then
            gra.Series(nomSerY4).Sort(PointsSortOrder.Ascending, "X")
        End If


        ' Grouping is per day here, even for the year and decade layouts, so the cumulative lines
        ' have one step per day that has data.
        gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY1Slv)
        gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY2Slv)

        If nomSerY3 <> "" Then
            gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY3Slv)
        End If

        If nomSerY4 <> "" Then
            gra.DataManipulator.Group("SUM", 1, IntervalType.Days, nomSerY4Slv)
        End If


        Dim Data As Double
        Dim DataIniLab As Double


        Dim pointy1pre As DataPoint = Nothing ' 'qui ha memorizzato il dato del'anno precedente
        Dim pointy2pre As DataPoint = Nothing

        'CREAZIONE DATI con relativa alimentazione della serie Y1 originale.

        serA = New Series(nomSerY1)

        I = 0
        Dim tot As Double = 0
        For I = 0 To gra.Series(nomSerY1).Points.Count - 1
            dataPoint = gra.Series(nomSerY1).Points.Item(I)
            tot += dataPoint.YValues(0)
            Dim ptsnew As New DataPoint
            ptsnew.SetValueXY(dataPoint.XValue, tot)
            serA.Points.Add(ptsnew)
            serA.Type = SeriesChartType.Stock

        Next

        gra.Palette = ChartColorPalette.SemiTransparent
        gra.Series.Remove(gra.Series(nomSerY1))
        With serA 'primo dato
            .Color = Drawing.Color.LightGreen
            .LabelFormat = "#,##0.00"
            .ToolTip = "#VAL{#,##0.00}"
        End With

        gra.Series.Add(serA)

        'CREAZIONE DATI con relativa alimentazione della serie Y2 ORIGINALE.
        serB = New Series(nomSerY2)

        I = 0
        tot = 0
        For I = 0 To gra.Series(nomSerY2).Points.Count - 1
            dataPoint = gra.Series(nomSerY2).Points.Item(I)
            tot += dataPoint.YValues(0)
            Dim ptsnew As New DataPoint
            ptsnew.SetValueXY(dataPoint.XValue, tot)
            serB.Points.Add(ptsnew)
            serB.Type = SeriesChartType.Stock

        Next
        gra.Series.Remove(gra.Series(nomSerY2)) 'rimuove il dato precedente
        With serB
            .Color = Drawing.Color.Red
            .LabelFormat = "#,##0.00"
            .ToolTip = "#VAL{#,##0.00}"
        End With

        gra.Series.Add(serB) 'riaggiunge il secondo dato

        ' Series 3 and 4, when named, are also replaced by running totals with their own colours
        ' and a 2-pixel line.
        If nomSerY3Slv <> "" Then
            Dim serC As New Series(nomSerY3)
            I = 0
            tot = 0
            For I = 0 To gra.Series(nomSerY3).Points.Count - 1
                dataPoint = gra.Series(nomSerY3).Points.Item(I)
                tot += dataPoint.YValues(0)
                Dim ptsnew As New DataPoint
                ptsnew.SetValueXY(dataPoint.XValue, tot)
                serC.Points.Add(ptsnew)
                serC.Type = SeriesChartType.Stock

            Next

            gra.Palette = ChartColorPalette.SemiTransparent

            gra.Series.Remove(gra.Series(nomSerY3))
            With serC
                .Color = Drawing.Color.DarkMagenta
                .LabelFormat = "#,##0.00"
                .ToolTip = "#VAL{#,##0.00}"
                .BorderWidth = 2
            End With
            gra.Series.Add(serC)
        End If

        If nomSerY4 <> "" Then
            Dim serD As New Series(nomSerY4)

            I = 0
            tot = 0
            For I = 0 To gra.Series(nomSerY4).Points.Count - 1
                dataPoint = gra.Series(nomSerY4).Points.Item(I)
                tot += dataPoint.YValues(0)
                Dim ptsnew As New DataPoint
                ptsnew.SetValueXY(dataPoint.XValue, tot)
                serD.Points.Add(ptsnew)
                serD.Type = SeriesChartType.Stock

            Next

            gra.Palette = ChartColorPalette.SemiTransparent

            gra.Series.Remove(gra.Series(nomSerY4))
            With serD
                .Color = Drawing.Color.DarkTurquoise
                .LabelFormat = "#,##0.00"
                .ToolTip = "#VAL{#,##0.00}"
                .BorderWidth = 2
            End With

            gra.Series.Add(serD)
        End If


        serA.BorderWidth = 2
        serB.BorderWidth = 2
        gra.ChartAreas(0).AxisX.MajorGrid.LineColor = Drawing.Color.Black
        gra.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray
        gra.Series(nomSerY1).LegendText = nomSerY1 & " ( " & Format(tot1Slv, "#,##0.00") & "  " & uniMisSlv & " )"
        gra.Series(nomSerY2).LegendText = nomSerY2 & " ( " & Format(tot2Slv, "#,##0.00") & "  " & uniMisSlv & " )"

        If nomSerY3Slv <> "" And nomSerY4Slv <> "" Then
            gra.Series(nomSerY3).LegendText = nomSerY3 & " ( " & Format(tot3Slv, "#,##0.00") & "  " & uniMisSlv & " )"
            gra.Series(nomSerY4).LegendText = nomSerY4 & " ( " & Format(tot4Slv, "#,##0.00") & "  " & uniMisSlv & " )"
        End If
        ' Year layout: 1 January to 1 January of the next year. Decade layout: five years on each
        ' side. Example: anno 2020 gives 1 January 2015 to 1 January 2026.
        If tipDatXSlv = tipDat.Data_Anno Then
            DataIniLab = CDate("1-" & 1 & "-" & anno).ToOADate
            Data = CDate("31-" & 12 & "-" & anno).AddDays(1).ToOADate
        Else
            DataIniLab = CDate("1-" & 1 & "-" & anno - 5).ToOADate
            Data = CDate("31-" & 12 & "-" & anno + 5).AddDays(1).ToOADate
        End If

        Select Case tipDatXSlv
            Case tipDat.Data_Anno
                ' One year: a later year gets a zero point at 1 January as the forecast start, the
                ' current year uses today, and an earlier year has no forecast.
                If Now.Year <= anno Then
                    pSlv = True
                    If Now.Year <> anno Then
                        Me.Previsione = "1 - 1 - " & anno
                        serA.Points.AddXY(preSlv.ToOADate, 0)
                        serA.Sort(PointsSortOrder.Ascending, "X")

                        serB.Points.AddXY(preSlv.ToOADate, 0)

                        serB.Sort(PointsSortOrder.Ascending, "X")
                    Else
                        preSlv = Now.Date
                    End If
                Else ' nego la linea di previsione
                    pSlv = False
                End If

            Case tipDat.Data_Decennio
                ' Decade: a forecast is shown when anno is later than five years before the
                ' current year. preSlv is not changed here, so the marker uses whatever date it
                ' already holds.
                If tipDatXSlv = tipDat.Data_Decennio And anno > Now.Year - 5 Then
                    pSlv = True
                Else
                    pSlv = False
                End If
        End Select

        If pSlv Then

            ' Same search as in TrendMese: the first point at the forecast date starts the
            ' recolouring, and if there is no match the last point is used for the marker and the
            ' legend.
            For I = 0 To serA.Points.Count - 1
                pointY1pre = serA.Points(I)
                If pointY1pre.XValue = preSlv.ToOADate Then
                    For J = I + 1 To serA.Points.Count - 1
                        serA.Points(J).Color = Drawing.Color.YellowGreen

                    Next

                    Exit For
                End If
            Next I

            For I = 0 To serB.Points.Count - 1
                pointY2Pre = serB.Points(I)
                If pointY2Pre.XValue = preSlv.ToOADate Then
                    For J = I + 1 To serB.Points.Count - 1
                        serB.Points(J).Color = Drawing.Color.LightSalmon

                    Next
                    Exit For

                End If
            Next I

            Dim assTmp As Axis = gra.ChartAreas(0).AxisY2

            With assTmp
                .Enabled = AxisEnabled.True
                .MinorGrid.LineColor = Drawing.Color.LightGray
                .MajorGrid.LineColor = Drawing.Color.LightGray
                .MajorTickMark.Enabled = False
                .LineStyle = ChartDashStyle.Dash
                .LineWidth = 2

                .LabelStyle.Enabled = False


            End With
            gra.ChartAreas(0).AxisX2.LabelStyle.Enabled = False
            gra.ChartAreas(0).AxisX2.Minimum = dataIniLab
            gra.ChartAreas(0).AxisX2.Maximum = Data
            gra.ChartAreas(0).AxisX2.Crossing = pointY1pre.XValue
            assTmp = Nothing


            assTmp = gra.ChartAreas(1).AxisY2

            With assTmp
                .Enabled = AxisEnabled.True
                .MinorGrid.LineColor = Drawing.Color.LightGray
                .MajorGrid.LineColor = Drawing.Color.LightGray
                .MajorTickMark.Enabled = False
                .LineStyle = ChartDashStyle.Dash
                .LineWidth = 2


                .LabelStyle.Enabled = False

            End With

            gra.ChartAreas(1).AxisX2.LabelStyle.Enabled = False
            gra.ChartAreas(1).AxisX2.Minimum = dataIniLab
            gra.ChartAreas(1).AxisX2.Maximum = Data
            gra.ChartAreas(1).AxisX2.Crossing = pointY2pre.XValue
            assTmp = Nothing
            tot1Pre = pointY1pre.YValues(0)
            tot2Pre = pointY2pre.YValues(0)
            gra.Series(nomSerY1).LegendText = nomSerY1 & " ( " & Format(pointY1pre.YValues(0), "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot1Slv, "#,##0.00") & " " & uniMisSlv & " )"
            gra.Series(nomSerY2).LegendText = nomSerY2 & " ( " & Format(pointY2pre.YValues(0), "#,##0.00") & "  " & uniMisSlv & " )" & vbLf & vbCr & "Previsione ( " & Format(tot2Slv, "#,##0.00") & " " & uniMisSlv & " )"

            ' The legend style is reapplied after the forecast text is set. Predefinito becomes a
            ' table so the two-line entries line up.
            Select Case tipLegSlv   'setta il tipo di legenda e la posizione della stessa

                Case tipLeg.Predefinito
                    gra.Legends(0).LegendStyle = LegendStyle.Table
                Case tipLeg.Colonne
                    gra.Legends(0).LegendStyle = LegendStyle.Column
                Case tipLeg.righe
                    gra.Legends(0).LegendStyle = LegendStyle.Row
                Case tipLeg.tabella
                    gra.Legends(0).LegendStyle = LegendStyle.Table
            End Select

            If tipGraSlv = tipGra.trendConfronto Then
                gra.Legends(0).BackImageAlign = ChartImageAlign.Right

            End If
        End If
        If pSlv = False Then
            gra.ChartAreas(0).AxisX2.Enabled = AxisEnabled.False
            gra.ChartAreas(0).AxisY2.Enabled = AxisEnabled.False
            gra.ChartAreas(1).AxisY2.Enabled = AxisEnabled.False
            gra.ChartAreas(1).AxisX2.Enabled = AxisEnabled.False
        End If

        gra.ChartAreas(1).AxisX.MajorGrid.LineColor = Drawing.Color.Black
        gra.ChartAreas(1).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray

        Select Case tipDatXSlv

            Case tipDat.Data_Anno


                ' Year axis: weekly labels show the day number, monthly major grid lines, and a
                ' second label row with the month name at each month.
                With gra.ChartAreas(0).AxisX
                    .LabelStyle.ShowEndLabels = True
                    .Minimum = DataIniLab
                    .Maximum = Data
                    .LabelStyle.Format = "{dd}" 'formattazione dell'etichetta
                    .LabelStyle.IntervalType = DateTimeIntervalType.Weeks 'qui inseriscono ogni quanto
                    .IntervalOffsetType = DateTimeIntervalType.Weeks
                    .MinorGrid.IntervalType = DateTimeIntervalType.Weeks
                    .MajorGrid.IntervalType = DateTimeIntervalType.Months
                    .MinorGrid.Enabled = True
                    .Interval = 1
                    .MinorGrid.Interval = 1
                    .MajorGrid.Interval = 1
                    .Interlaced = True
                    .InterlacedColor = Drawing.Color.AliceBlue
                    .MinorTickMark.Enabled = False
                    .MajorTickMark.Enabled = False
                    .LabelStyle.Enabled = True
                    .CustomLabels.Add(1, DateTimeIntervalType.Months, "{MMMM}", LabelRow.Second, LabelMark.SideMark)
                End With
                tit.Text = titSlv & " - " & cbAnn.Text
                gra.ChartAreas(1).AxisX.MajorGrid.LineColor = Drawing.Color.Black
                gra.ChartAreas(1).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray
                With gra.ChartAreas(1).AxisX
                    .LabelStyle.ShowEndLabels = True
                    .Minimum = DataIniLab
                    .Maximum = Data
                    .LabelStyle.Format = "{dd}" 'formattazione dell'etichetta
                    .LabelStyle.IntervalType = DateTimeIntervalType.Weeks 'qui inseriscono ogni quanto
                    .IntervalOffsetType = DateTimeIntervalType.Weeks
                    .MinorGrid.IntervalType = DateTimeIntervalType.Weeks
                    .MajorGrid.IntervalType = DateTimeIntervalType.Months
                    .MinorGrid.Enabled = True
                    .Interval = 1
                    .MinorGrid.Interval = 1
                    .MajorGrid.Interval = 1
                    .Interlaced = True
                    .InterlacedColor = Drawing.Color.AliceBlue
                    .MinorTickMark.Enabled = False
                    .MajorTickMark.Enabled = False
                    .CustomLabels.Add(1, DateTimeIntervalType.Months, "{MMMM}", LabelRow.Second, LabelMark.SideMark)
                End With

            Case tipDat.Data_Decennio

                ' Decade axis: one interval per year, labelled with the four-digit year.
                With gra.ChartAreas(0).AxisX
                    .LabelStyle.ShowEndLabels = False
                    .Minimum = DataIniLab
                    .Maximum = Data
                    .IntervalType = DateTimeIntervalType.Years 'qui inseriscono ogni quanto

                    .MajorGrid.IntervalType = DateTimeIntervalType.Years
                    .Interval = 1

                    .MajorGrid.Interval = 1
                    .LabelStyle.Enabled = True

                    .Interlaced = True
                    .InterlacedColor = Drawing.Color.AliceBlue
                    .MinorTickMark.Enabled = False
                    .MajorTickMark.Enabled = False
                    .CustomLabels.Add(1, DateTimeIntervalType.Years, "{yyyy}", LabelRow.First, LabelMark.SideMark)

                End With

                ' The title shows the decade range. Example: anno 2020 gives "( 2015 - 2025 )".
                ' CaricaDati does not overwrite it for this X kind.
                Me.tit.Text = titSlv & "  ( " & anno - 5 & " - " & anno + 5 & " )"

                With gra.ChartAreas(1).AxisX
                    .LabelStyle.ShowEndLabels = False
                    .Minimum = DataIniLab
                    .Maximum = Data
                    .IntervalType = DateTimeIntervalType.Years
                    .MajorGrid.IntervalType = DateTimeIntervalType.Years
                    .Interval = 1
                    .MajorGrid.Interval = 1
                    .Interlaced = True
                    .InterlacedColor = Drawing.Color.AliceBlue
                    .MinorTickMark.Enabled = False
                    .MajorTickMark.Enabled = False
                    .CustomLabels.Add(1, DateTimeIntervalType.Years, "{yyyy}", LabelRow.First, LabelMark.LineSideMark)

                End With
        End Select
    End Sub

    ''' <summary>
    ''' Walks the points from last to first, starting with the year anno + 5. When a point lies in
    ''' or before that year and the point before it lies in the year below, that earlier point is
    ''' the last one of its year and is shown as a value label. The year being checked then moves
    ''' back by one.
    ''' </summary>
    Private Function labelFineanno(ByVal serTmp As Series) As Integer

        Dim annoTmp As Integer = anno + 5

        For I = serTmp.Points.Count - 1 To 0 Step -1
            Dim DataTmp As DataPoint = serTmp.Points(I)
            If DataTmp.XValue <= CDate("31-12-" & annoTmp).ToOADate Then
                If I > 1 Then
                    ' Example: points in December 2024 and January 2025 while checking 2025.
                    ' January passes the first test, December is before 1 January 2025 and within
                    ' 2024, so December gets the label and the check moves to 2024.
                    If serTmp.Points(I - 1).XValue < CDate("1-1-" & annoTmp).ToOADate Then

                        If serTmp.Points(I - 1).XValue >= CDate("1-1-" & annoTmp - 1).ToOADate Then
                            serTmp.Points(I - 1).ShowLabelAsValue = True
                        End If

                        annoTmp -= 1
                    End If

                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' The close button shuts the form that hosts the control, if there is one, and then disposes
    ''' the control itself.
    ''' </summary>
    Private Sub RenvenixButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyClo.Click

        If Not IsNothing(Me.ParentForm) Then

            Me.ParentForm.Close()
        End If
        Me.Dispose()
    End Sub

#End Region


    ''' <summary>
    ''' Reloads with the month and year picked in the combos. CInt raises an error if the year text
    ''' is empty. With no month selected, mese becomes 0 and CaricaDati falls back to the current
    ''' month.
    ''' </summary>
    Private Sub keyOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyOk.Click

        mese = cbMes.SelectedIndex + 1
        anno = CInt(cbAnn.Text)


        ' The other totals are zeroed at the start of CaricaDati, so only these two are cleared
        ' here.
        totDif2Slv = 0
        totDif3Slv = 0

        CaricaDati(cnnStrSlv, selCmdSlv, DatPro)
    End Sub
    ''' <summary>
    ''' Scrolls the X view of cha1 to position 5, turns on cursor auto-scroll, and moves the X
    ''' cursor of the area named Default forward by one interval.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With gra.ChartAreas("cha1").AxisX
            .ScrollBar.PositionInside = True
            .ScrollBar.Enabled = True
            .View.Position = 5
        End With

        Dim scroll As New AxisScrollBar(gra.ChartAreas(0).AxisX)
        scroll.Enabled = True

        gra.ChartAreas("cha1").CursorX.AutoScroll = True
        gra.ChartAreas("cha1").CursorY.AutoScroll = True


        With gra.ChartAreas("Default").CursorX

            .Position = .Position + gra.ChartAreas("Default").CursorX.Interval


        End With
    End Sub

    ''' <summary>
    ''' Fills the year combo with eleven years centred on today. Example: in 2024 it lists 2019 to
    ''' 2029. The anno property can still hold years outside this range.
    ''' </summary>
    Private Sub RENVENIXGra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nom As Integer
        For nom = Now.Year - 5 To Now.Year + 5
            cbAnn.Items.Add(nom)
        Next

    End Sub

    ''' <summary>
    ''' Next/previous buttons only raise events. Loading another chart is left to the host's
    ''' handlers.
    ''' </summary>
    Private Sub keySuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keySuc.Click
        RaiseEvent keyGraSuc_Click(sender, e)
    End Sub

    Private Sub keyPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyPre.Click
        RaiseEvent keyGraPre_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The key then goes on to the base, so the host form still gets its command keys.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' GetAsyncKeyState returns a negative value while the key is held down. The arrows raise
        ' the same events as the buttons, but with Nothing as sender and arguments, so handlers
        ' must not rely on them.
        If GetAsyncKeyState(Keys.Left) < 0 Then
            RaiseEvent keyGraPre_Click(Nothing, Nothing)
        End If
        If GetAsyncKeyState(Keys.Right) < 0 Then
            RaiseEvent keyGraSuc_Click(Nothing, Nothing)
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' Reloads from the selPre2 command text with fixed series names and no title, then switches to
    ''' a bright palette. Each name assignment increases numSerSlv again.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        titSlv = ""
        nomSerY1 = "ENTRATE2"
        nomSerY2 = "USCITE2"
        nomSerDif = "Entrate - Uscite2"
        CaricaDati(CnnStr, selPre2.CommandText, DatPro)
        gra.Palette = ChartColorPalette.Bright
    End Sub

#Region "Gestione di altri elementi"

    ''' <summary>
    ''' Company comparison. Distinct names are taken from the nomazi column by comparing each row
    ''' with the previous one, so the query must be ordered by company. Example: rows A, A, B give A
    ''' and B. Then for each company the query is filtered to that company and reloaded through
    ''' CaricaDati.
    ''' </summary>
    Private Function ConfrontaAziende(ByVal ds As DataSet, ByVal strsel As String) As Integer
        Dim i, j As Integer
        Dim st As String = String.Empty 'variabile di lavoro
        ' Crea l'elenco di tutte le aziende interessate all'interno di un Array attrbuendo gli stessi alle serie.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            Dim drwTmp As DataRow = ds.Tables("RenvenixGra").Rows(i)
            ' Only a change from the previous row starts a new entry, so rows A, B, A would list A
            ' twice.
            If CStr(drwTmp("nomazi")) <> st Then
                st = CStr(drwTmp("nomazi"))
                If Not IsNothing(arrAziSlv) Then
                    ' The array grows by one slot for each new name. Length before the ReDim
                    ' becomes the new upper bound, and the name goes into that last slot.
                    ReDim Preserve arrAziSlv(arrAziSlv.Length)
                Else
                    ReDim Preserve arrAziSlv(0)
                End If

                arrAziSlv(arrAziSlv.Length - 1) = st
            End If
        Next

        For i = 0 To arrAziSlv.Length - 1
            'Si modifica la where question per iniziare a prendere le informazioni dalla stringa in oggetto
            If i > 0 Then

                ' From the second company on, the previous company's escaped name in the query is
                ' turned back into the placeholder, so the same filter can take the next name.
                If InStr(strsel, arrAziSlv(i - 1).Replace("'", "''")) > 0 Then
                    strsel = strsel.Replace(arrAziSlv(i - 1).Replace("'", "''"), "nomeazienda")
                End If
            Else
                ' First pass: the filter is inserted just before the last ORDER BY. InStrRev is
                ' 1-based and Insert is 0-based, so subtracting one puts the text right before the
                ' clause. The query must contain ORDER BY and a WHERE clause for the added AND to
                ' be valid.
                strsel = strsel.Insert(InStrRev(strsel, "ORDER BY") - 1, "AND nomazi='nomeazienda' ")

            End If
            ' Single quotes in the name are doubled so it forms a valid SQL string literal, for
            ' example O'Neil becomes O''Neil.
            strsel = strsel.Replace("nomeazienda", arrAziSlv(i).Replace("'", "''"))
            CaricaDati(CnnStr, strsel, DatPro)
            ' The company name is appended to the series names after each load and is never
            ' removed. Example: "Entrate" becomes "Entrate( A" and then "Entrate( A( B", which the
            ' next load uses.
            nomSerY1Slv &= "( " & arrAziSlv(i)
            nomSerY2Slv &= "( " & arrAziSlv(i)
            nomSerDifSlv &= "( " & arrAziSlv(i)
            ' Each nested load builds a new chart, so the legend style and palette are applied
            ' again to it.
            Select Case tipLegSlv   'setta il tipo di legenda e la posizione della stessa

                Case tipLeg.Predefinito
                    gra.Legends(0).LegendStyle = LegendStyle.Table
                Case tipLeg.Colonne
                    gra.Legends(0).LegendStyle = LegendStyle.Column
                Case tipLeg.righe
                    gra.Legends(0).LegendStyle = LegendStyle.Row
                Case tipLeg.tabella
                    gra.Legends(0).LegendStyle = LegendStyle.Table
            End Select
            gra.Legends(0).Position.Right()
            gra.Palette = ChartColorPalette.SemiTransparent
            Dim str1 As String = Mid(strsel, strsel.Length - 100)
        Next

    End Function

#End Region

    ''' <summary>
    ''' The info button only raises keyInfo_Click, and the host decides how to switch views.
    ''' </summary>
    Private Sub RenvenixButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenvenixButton1.Click
        RaiseEvent keyInfo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Combo indexes 0 and 1 both mean rows, 2 columns and 3 table. The choice is stored for the
    ''' next load and applied at once to the current chart's legend when a chart exists.
    ''' </summary>
    Private Sub cbLeg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLeg.SelectedIndexChanged
        Select Case Me.cbLeg.SelectedIndex
            Case 0, 1
                Me.tipoLegenda = tipLeg.righe
                If Not IsNothing(Me.gra) Then
                    If Not IsNothing(Me.gra.Legends(0)) Then
                        Me.gra.Legends(0).LegendStyle = LegendStyle.Row
                    End If
                End If
            Case 2
                Me.tipoLegenda = tipLeg.Colonne
                If Not IsNothing(Me.gra) Then
                    If Not IsNothing(Me.gra.Legends(0)) Then
                        Me.gra.Legends(0).LegendStyle = LegendStyle.Column
                    End If
                End If
            Case 3
                Me.tipoLegenda = tipLeg.tabella
                If Not IsNothing(Me.gra) Then
                    If Not IsNothing(Me.gra.Legends(0)) Then
                        Me.gra.Legends(0).LegendStyle = LegendStyle.Table
                    End If
                End If

        End Select


    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
End Namespace
