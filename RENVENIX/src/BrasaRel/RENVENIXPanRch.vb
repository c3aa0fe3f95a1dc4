' Provides a search panel with three modes (generic, advanced and macro), switched by three link
' labels that also dock and show the matching panel. On the first Load, a 20 ms timer runs
' GstDisGraRicAva once. That method walks the select list of sctFrmSlv.strSqlEleSlv, looks each
' column up in a configuration table and records the searchable fields in lisNomCmp. OK or Enter
' runs cmpStrWhr, which turns the mode combo and the search text into a WHERE fragment over those
' fields and stores it in sctFrmSlv.strSqlWhr and CondizioneSQL. AggiornaRicerca then raises
' OnUpdate; in advanced mode it joins the conditions of the RENVENIXGstRchAva rows that
' creaControlliRicercaAvanzata builds the first time that mode opens. Most change handlers enable
' keyOk and paint it red, and keyFinRic raises OnUpdate with an empty condition and the original
' query.
#Region " Option "

Option Strict On
Option Explicit On 

#End Region

#Region " Imports "

Imports RENVENIX.NADDB

#End Region

Namespace BrasaRel
''' <summary>
''' Classe che gestisce l'oggetto RENVENIXPanRch (eredita RENVENIXUserControl)
''' </summary>
Public Class RENVENIXPanRch
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl
#Region " Members "

    ''' <summary>
    ''' Distanza verticale tra i controlli in pixel
    ''' </summary>
    Private Const cstDisYCnt As Short = 5
    ''' <summary>
    ''' Set by the first Load, so the configuration timer is started only once even if Load fires
    ''' again.
    ''' </summary>
    Private GiaLoaSlv As Boolean

    ''' <summary>
    ''' Original list query that keyFinRic_Click hands back through OnUpdate to drop the filter;
    ''' while it is empty, that button only shows an error box.
    ''' </summary>
    Private strSqlEleOriSlv As String

    'Slv: frm che ha proiettato il pannello!
    Private sctFrmGstEdiSlv As RENVENIX.Glb.sctFrmGstEdi

    ''' <summary>
    ''' Searchable fields found by GstDisGraRicAva, held as boxed datCmp values and read in order by
    ''' cmpStrWhr. Entries of type "ntl" hold the configured nomext text rather than a column name.
    ''' </summary>
    Private lisNomCmp As ArrayList

    ''' <summary>
    ''' Backs Filtro; setting it true also hides keyOk.
    ''' </summary>
    Private isFilter As Boolean

    ''' <summary>
    ''' Last composed WHERE fragment, without the WHERE keyword. cmpStrWhr and AggiornaRicerca write
    ''' it, and OnUpdate carries it to the listener.
    ''' </summary>
    Public Property CondizioneSQL() As String
        Get
            Return conSqlSlv
        End Get
        Set(ByVal Value As String)
            conSqlSlv = Value
        End Set
    End Property
    Private conSqlSlv As String

#End Region

#Region "Properties"

    ''' <summary>
    ''' Unfiltered query that keyFinRic_Click raises as the second OnUpdate argument.
    ''' </summary>
    Public Property strSqlEleOri() As String
        Get
            Return strSqlEleOriSlv
        End Get
        Set(ByVal Value As String)
            strSqlEleOriSlv = Value
        End Set
    End Property

    Public Property sctFrmGstEdi() As RENVENIX.Glb.sctFrmGstEdi
        Get
            Return sctFrmGstEdiSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctFrmGstEdi)
            ' A Nothing value is ignored, so the structure assigned earlier is kept.
            If Not IsNothing(Value) Then
                sctFrmGstEdiSlv = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indica se il bottone per annullare il filtro è visibile
    ''' </summary>
    Public Property keyAnnullaFiltroVisible() As Boolean
        Get
            Return keyFinRic.Visible
        End Get
        Set(ByVal Value As Boolean)
            keyFinRic.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica se il bottone OK e visibile
    ''' </summary>
    Public Property keyOkVisible() As Boolean
        Get
            Return keyOk.Visible
        End Get
        Set(ByVal Value As Boolean)
            keyOk.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica se e un filtraggio oppure un tabnavegation, se è filtraggio nasconde il bottone di aggiornamento ricerca
    ''' </summary>
    Public Property Filtro() As Boolean
        Get
            Return isFilter
        End Get
        Set(ByVal Value As Boolean)
            isFilter = Value
            ' Setting true hides keyOk, but setting false does not show it again; keyOkVisible
            ' must be used for that.
            If isFilter = True Then
                keyOk.Visible = False
            End If
        End Set
    End Property

#End Region

#Region "Load"

    Private Sub RENVENIXPanRch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is created here, before the timer fires, so GstDisGraRicAva always has a list
        ' to add to.
        lisNomCmp = New ArrayList
        'seleziono la 0 della combo di testo
        Me.cbSelMod.DropDownStyle = ComboBoxStyle.DropDownList
        ' cbSelMod needs at least one designer item. Index 0 is the starting mode, which cmpStrWhr
        ' reads through the combo's Text.
        Me.cbSelMod.SelectedIndex = 0

        If GiaLoaSlv = False Then
            GiaLoaSlv = True
            ' The 20 ms tick runs tmrPar_Tick after Load has returned, so the configuration
            ' queries run outside the Load handler.
            Me.tmrPar.Interval = 20
            Me.tmrPar.Enabled = True
        End If

        ' When no mode has been chosen yet, the generic handler is called directly with Nothing
        ' arguments, which it does not read, so the panel opens in generic search.
        If llabRicGen.LinkVisited = False And llabRicAva.LinkVisited = False And llabMacRic.LinkVisited = False Then
            llabRicGen_LinkClicked(Nothing, Nothing)
        End If


    End Sub
#End Region

#Region " Events "
    ''' <summary>
    ''' Evento scatenato all'aggiornamento delle impostazioni
    ''' </summary>
    Public Event OnUpdate(ByVal StrWhere As String, ByVal strSqlEleTmp As String)

#End Region

#Region " Methods "
    ''' <summary>
    ''' Attiva il focus sulla textbox per la ricerca testo
    ''' </summary>
    Public Sub FocusTb()
        tbTxtCnt.Select()
    End Sub

    ''' <summary>
    ''' clicco ok
    ''' legge la combo e il testo cioe 2 parametri
    ''' </summary>
    Public Sub keyOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyOk.Click
        ' cmpStrWhr must run first, because in generic mode AggiornaRicerca copies
        ' sctFrmSlv.strSqlWhr, which cmpStrWhr has just rebuilt.
        cmpStrWhr()

        AggiornaRicerca()

    End Sub

    ''' <summary>
    ''' scateno evento e passo la condizione sql
    ''' </summary>
    Public Sub AggiornaRicerca()
        ' Enabling the cancel button after every search lets keyFinRic_Click restore the
        ' unfiltered query.
        Me.keyFinRic.Enabled = True
        ' Each link handler clears the LinkVisited flag of the other two, so at most one branch
        ' runs. In macro mode neither branch runs, and the condition left by cmpStrWhr is raised
        ' as it is.
        If Me.llabRicGen.LinkVisited = True Then
            'è ricerca generica
            'creo la condizione sql
            Me.CondizioneSQL = sctFrmSlv.strSqlWhr
        End If
        If Me.llabRicAva.LinkVisited = True Then
            'è ricerca parametrica
            'creo la condizione sql, controllo tutti gli oggetti 
            Me.CondizioneSQL = ""
            Dim wndAva As RENVENIXGstRchAva
            Dim i As Integer
            ' Index Count-1 is the last row added by creaControlliRicercaAvanzata, which is the
            ' first column of the list query, so the conditions come out in select-list order. The
            ' cast requires every child of panRicAva to be a RENVENIXGstRchAva, which is all that
            ' method adds.
            For i = Me.panRicAva.Controls.Count - 1 To 0 Step -1
                wndAva = CType(Me.panRicAva.Controls.Item(i), RENVENIXGstRchAva)
                ' Rows whose check is off, or whose own condition is empty, add nothing; each
                ' accepted condition is followed by " AND ".
                If wndAva.abilitato = True Then
                    If wndAva.CondizioneSQL <> "" Then
                        Me.CondizioneSQL &= wndAva.CondizioneSQL & " AND "
                    End If
                End If
            Next i
            ' InStrRev gives the 1-based start of the last " AND ". Used as a 0-based index for
            ' Remove, it falls on the "A", so exactly "AND" is dropped. For example, "a=1 AND b=2
            ' AND " becomes "a=1 AND b=2  " with two trailing spaces.
            If InStrRev(Me.CondizioneSQL, "AND ") > 0 Then
                'tolgo l'ultimo AND
                Me.CondizioneSQL = Me.CondizioneSQL.Remove(InStrRev(Me.CondizioneSQL, " AND "), 3)
            End If
        End If


        ' The second argument is empty here; only keyFinRic_Click passes a query in it.
        RaiseEvent OnUpdate(Me.CondizioneSQL, "")
    End Sub

    ''' <summary>
    ''' Metodo per comporre la stringa  (where) sql
    ''' </summary>
    Public Sub cmpStrWhr()
        'creo la stringa strsqlwhr
        Dim i As Integer
        ' Builds the generic-mode condition. Each field in lisNomCmp gets one test, chosen by the
        ' cbSelMod text and using tbTxtCnt. The tests are joined, wrapped in parentheses and
        ' stored in sctFrmSlv.strSqlWhr and CondizioneSQL. Fields of type "ntl" are not tested
        ' directly: the text is searched in a lookup list query, and the keys found become idkey
        ' equalities. An early exit on a failed connection or reader leaves strSqlWhr empty and
        ' CondizioneSQL unchanged.
        Dim tipOpePerOrAnd As String
        Dim stringa As String
        Dim infCmp As datCmp
        Dim strIdkeys As String
        Dim strRicPerNTLCol As String
        Dim strSqlEle As String
        Dim rido As IDataReader
        Dim datPerTab As RENVENIX.Glb.sctFrmGstEdi

        ' Cleared first, so a failed lookup or the advanced branch leaves no earlier condition
        ' behind.
        With sctFrmSlv
            .strSqlWhr = ""
        End With

        'controllo se sia o no ricerca avanzata
        'ho utilzzato una proprietà visible perchè avrebbe portato all'errore utilizzando Enable
        If Me.panRicAva.Visible = True Then
            'entro qua solo se è ricerca avanzata e non prendo in considerazione la combo e la testbox
        Else
            'modalità di ricerca
            stringa = String.Empty
            ' Positive modes join fields with OR, so a row matches when any one field matches.
            tipOpePerOrAnd = " OR "
            datPerTab = sctFrmSlv

            ' Negated modes join with AND, because a row lacks the text only when no field has it.
            ' For example, NOT Like on two fields must hold for both.
            If Me.cbSelMod.Text = "NON Contiene" Or Me.cbSelMod.Text = "NON Uguale" Or Me.cbSelMod.Text = "NON Inizia con" Then
                tipOpePerOrAnd = " AND "
            End If

            ' A separator is added before every field after the first. When a field adds no test,
            ' the branches below strip that separator again, so no OR or AND is left dangling.
            For i = 0 To lisNomCmp.Count - 1
                If i > 0 Then
                    stringa &= tipOpePerOrAnd
                End If
                ' Unboxes a copy of the stored datCmp, so changes to infCmp would not reach the
                ' list.
                infCmp = CType(lisNomCmp.Item(i), datCmp)
                ' Entries of type "ntl" come from configuration rows typed ntl or ntlo and are
                ' searched only when chkRicNtl is checked; otherwise the separator added for them
                ' is removed.
                If infCmp.TipCmp = "ntl" Then
                    'riempo una stringa con tutte le idkey che hanno nella loro colonna corrispondente alla ricerca almeno una occorrenza
                    If Me.chkRicNtl.Checked = True Then
                        strSqlEle = ""
                        strRicPerNTLCol = ""
                        Dim cnAdd As Renvenix.Dat.DBWrapper = Nothing
                        ' Connects to the main database; on failure the method ends with strSqlWhr
                        ' still empty.
                        If Not RENVENIX.NADDB.Functions.Connetti(sctAccDatSlv, cnAdd, False) Then Exit Sub

                        'cerco nella tabella di configurazione NTL(ntlo)
                        Dim cnAdd2 As Renvenix.Dat.DBWrapper = Nothing
                        ' Reads at most one configuration row for the field, matched on its stored
                        ' name; SQLsafe doubles any quote in that name before it goes into the
                        ' literal.
                        rido = cnAdd.ExecuteReader("SELECT * FROM """ & sctAccDatSlv.NomDb & """.tabcnfcmpsin WHERE (riftipcnt='ntl' OR riftipcnt='ntlo') AND rifopzcnftabgen='" & SQLsafe(CType(Me.lisNomCmp.Item(i), datCmp).NomCmp) & "' LIMIT 1")
                        If IsNothing(rido) Then
                            RENVENIX.NADDB.Functions.Disconnetti(cnAdd)
                            Exit Sub
                        End If

                        ' With no matching row, strSqlEle stays empty and the column loop below
                        ' never runs. strIdkeys then stays empty, no lookup query is made, and the
                        ' field adds no test.
                        If rido.Read Then
                            Dim infOpz As New RENVENIX.Glb.sctParCmp

                            ' strnomcmpvis names the column of the lookup query whose values are
                            ' collected below as idkeys.
                            If Not IsDBNull(rido.Item("strnomcmpvis")) Then
                                strRicPerNTLCol = CStr(rido.Item("strnomcmpvis"))
                            End If
                            ' dbrif selects the database that holds the lookup list; loadSctAccDat
                            ' turns it into the connection data used for cnAdd2.
                            If Not IsDBNull(rido.Item("dbrif")) Then
                                infOpz.dbRif = CStr(rido.Item("dbrif"))
                            End If
                            If Not IsDBNull(rido.Item("rifopzcnftabgen")) Then
                                infOpz.strNomTabGen = CStr(rido.Item("rifopzcnftabgen"))
                            End If
                            'copio il database
                            Dim loaDat As New clsLoaSctDat
                            Dim datLoa As RENVENIX.Glb.sctAccDat
                            datLoa = loaDat.loadSctAccDat(sctAccDatSlv, sctAccDatRenvenixTlsSlv, infOpz.dbRif)

                            Dim datAva As New RENVENIX.Glb.sctAccDat

                            'carico nel frm le informazioni del controllo
                            loaDat.loadSctFrmGstEdiEle(datLoa, datAva, sctAccDatRenvenixTlsSlv, datPerTab, infOpz, "MOD")
                            ' The lookup list query is read from datPerTab after
                            ' loadSctFrmGstEdiEle has run with it.
                            strSqlEle = datPerTab.strSqlEleSlv
                            'cerco tutte le idkey che hanno nella loro colonna corrispondente alla ricerca almeno una occorrenza
                            If Not RENVENIX.NADDB.Functions.Connetti(datAva, cnAdd2, False) Then
                                rido.Close()
                                rido.Dispose()
                                RENVENIX.NADDB.Functions.Disconnetti(cnAdd)
                                Exit Sub
                            End If

                        End If
                        ' The configuration reader is closed before the lookup query runs, on the
                        ' same connection or on another one.
                        rido.Close()
                        rido.Dispose()
                        Dim prvNomTbl As String = ""
                        Dim strTmpTblPerLi As String = ""
                        strIdkeys = ""
                        Dim idkey As Integer = 0
                        Dim inzSELECT As Integer
                        Dim fineSELECT As Integer
                        Dim inzFROM As Integer
                        ' Position 8 is the first character after "SELECT " (six letters and a
                        ' space), where the first column starts.
                        inzSELECT = 8
                        ' The text before this FROM is the column list that is split at commas
                        ' below.
                        inzFROM = InStr(strSqlEle.ToUpper, "FROM", CompareMethod.Text)
                        fineSELECT = InStr(strSqlEle, "=", CompareMethod.Text)
                        If fineSELECT <> 0 Then
                            'select a uno
                            fineSELECT = InStr(fineSELECT + 2, strSqlEle, ".", CompareMethod.Text)
                            If fineSELECT = 0 Then
                                fineSELECT = Len(strSqlEle) + 1
                            End If
                        Else
                            'select a * e quindi non ci sono uni
                            fineSELECT = InStr(strSqlEle.ToUpper, "FROM", CompareMethod.Text)
                            fineSELECT = InStr(fineSELECT + 5, strSqlEle, " ", CompareMethod.Text)
                            If fineSELECT = 0 Then
                                fineSELECT = Len(strSqlEle) + 1
                            End If
                        End If
                        'primo controllo
                        Dim tmpPrimaCom As Integer = InStr(inzSELECT, strSqlEle, ",", CompareMethod.Text)
                        If tmpPrimaCom = 0 Then
                            tmpPrimaCom = inzFROM - 1
                        End If
                        While inzSELECT < inzFROM
                            strTmpTblPerLi = Mid(strSqlEle, inzSELECT, tmpPrimaCom - inzSELECT)
                            ' A comma found after FROM, for example in a WHERE clause, makes the
                            ' slice run past FROM; the part from FROM on is cut off and only the
                            ' column is kept.
                            If InStr(strTmpTblPerLi, "FROM", CompareMethod.Text) <> 0 Then
                                'check se è presente la table dopo il from
                                'presente per questo motivo lo tolgo
                                strTmpTblPerLi = Mid(strTmpTblPerLi, 1, InStr(strTmpTblPerLi.ToUpper, "FROM", CompareMethod.Text) - 2)
                                If InStr(1, strTmpTblPerLi, ".", CompareMethod.Text) <> 0 Then
                                    'è stata trovata la tabella
                                    prvNomTbl = Mid(strTmpTblPerLi, InStr(1, strTmpTblPerLi, ".", CompareMethod.Text) + 1, Len(strTmpTblPerLi) - InStr(1, strTmpTblPerLi, ".", CompareMethod.Text))
                                Else
                                    prvNomTbl = strTmpTblPerLi
                                End If
                            Else
                                ' Keeps the text after the first dot, so "t.b" gives "b". Without
                                ' a dot, InStr returns 0 and the whole slice is kept.
                                prvNomTbl = Mid(strTmpTblPerLi, InStr(1, strTmpTblPerLi, ".", CompareMethod.Text) + 1, Len(strTmpTblPerLi) - InStr(1, strTmpTblPerLi, ".", CompareMethod.Text))
                            End If

                            ' A bracketed name such as "[b]" loses its first and last character.
                            If Mid(prvNomTbl, 1, 1) = "[" Then
                                prvNomTbl = Mid(prvNomTbl, 2, Len(prvNomTbl) - 2)
                            End If

                            'mi fermo trovato il primo e lo memorizzo in prvNomTbl la tabella precedente
                            If InStr(prvNomTbl, " AS ", CompareMethod.Text) <> 0 Then
                                prvNomTbl = Mid(prvNomTbl, InStr(prvNomTbl.ToUpper, " AS ", CompareMethod.Text) + 4)
                            End If

                            ' Column tests are joined with the same OR or AND that was chosen for
                            ' the fields.
                            If idkey > 0 Then
                                strIdkeys &= tipOpePerOrAnd
                            End If
                            ' Each lookup column gets the same test an ordinary field would,
                            ' qualified with the lookup table name datPerTab.strNomTabReaEle.
                            Select Case Me.cbSelMod.Text
                                Case "Contiene"
                                    strIdkeys &= repeat(datPerTab.strNomTabReaEle, prvNomTbl, "Like", Me.tbTxtCnt.Text)
                                Case "NON Contiene"
                                    strIdkeys &= "(" & repeat(datPerTab.strNomTabReaEle, prvNomTbl, "NOT Like", Me.tbTxtCnt.Text) & _
                                    "  OR (" & datPerTab.strNomTabReaEle & "." & prvNomTbl & " is Null))"
                                Case "Uguale"
                                    If Me.tbTxtCnt.Text = "" Then
                                        'modifica singola-NON MULTIPLA
                                        strIdkeys &= " upper(" & datPerTab.strNomTabReaEle & "." & prvNomTbl & ") is Null "
                                    Else
                                        strIdkeys &= " upper(" & datPerTab.strNomTabReaEle & "." & prvNomTbl & ") = upper('" & SQLsafe(Me.tbTxtCnt.Text) & "') "
                                    End If
                                Case "NON Uguale"
                                    strIdkeys &= " (upper(" & datPerTab.strNomTabReaEle & "." & prvNomTbl & ") <> upper('" & SQLsafe(Me.tbTxtCnt.Text) & "') OR " & _
                                                        datPerTab.strNomTabReaEle & "." & prvNomTbl & " is Null)"
                                Case "Inizia con"
                                    strIdkeys &= " upper(" & datPerTab.strNomTabReaEle & "." & prvNomTbl & ") Like upper('" & SQLsafe(Me.tbTxtCnt.Text) & "%') "
                                Case "NON Inizia con"
                                    strIdkeys &= " (upper(" & datPerTab.strNomTabReaEle & "." & prvNomTbl & ") NOT Like upper('" & SQLsafe(Me.tbTxtCnt.Text) & "%') OR " & _
                                                   datPerTab.strNomTabReaEle & "." & prvNomTbl & " is Null)"
                            End Select
                            ' Here idkey only counts the columns handled so far, to place
                            ' separators.
                            idkey += 1
                            ' The next column starts two characters after the comma, skipping the
                            ' comma and the space after it, so the list is expected in the form
                            ' "a, b".
                            inzSELECT = tmpPrimaCom + 2
                            tmpPrimaCom = InStr(inzSELECT + 1, strSqlEle, ",", CompareMethod.Text)
                            If tmpPrimaCom = 0 Then
                                tmpPrimaCom = inzFROM - 1
                            End If
                        End While
                        Dim posWhereInStm As Integer
                        'controllo se c'è una WHERE nello statement
                        posWhereInStm = InStr(strSqlEle.ToUpper, "WHERE", CompareMethod.Binary)
                        ' Without WHERE, the condition goes before ORDER BY when there is one, or
                        ' else at the end. With a WHERE, the condition is spliced in right after
                        ' the keyword and joined to the existing clause with AND.
                        If posWhereInStm = 0 Then
                            'prima dell'order by non ci sono Where quindi aggiungo
                            posWhereInStm = InStrRev(strSqlEle.ToUpper, "ORDER BY", -1, CompareMethod.Binary)
                            If posWhereInStm = 0 Then
                                'non ho ordine nella query sql
                                strSqlEle &= " WHERE " & strIdkeys
                            Else
                                'ho ordine nello statement sql
                                strSqlEle = Mid(strSqlEle, 1, posWhereInStm - 1) & " WHERE " & strIdkeys & " " & Mid(strSqlEle, posWhereInStm)
                            End If
                        Else
                            'esiste già una where aggiungo la condizione in AND
                            strSqlEle = Mid(strSqlEle, 1, posWhereInStm + 6) & " (" & strIdkeys & ") AND " & Mid(strSqlEle, posWhereInStm + 6)
                        End If
                        'mi dimentico che abbia una from e una select
                        If strIdkeys = "" Then
                            ' No column tests means no lookup query; the Nothing reader makes the
                            ' collecting loop below skip.
                            rido = Nothing
                        ElseIf Not IsNothing(cnAdd2) Then
                            ' The lookup runs on the referenced database when that connection was
                            ' made, and otherwise on the main one.
                            rido = cnAdd2.ExecuteReader(strSqlEle)
                        Else
                            rido = cnAdd.ExecuteReader(strSqlEle)
                        End If
                        ' idkey is reused here to count the collected keys.
                        idkey = 0
                        Dim strIdkEqu As String = ""
                        'ricreo la sql per avere l'elenco dei campi
                        While Not IsNothing(rido) AndAlso rido.Read
                            ' " OR " goes in before every key after the first; a null value
                            ' removes it again.
                            If idkey > 0 Then
                                strIdkEqu &= " OR "
                            End If
                            If Not IsDBNull(rido.Item(strRicPerNTLCol)) Then
                                ' Each non-null lookup value becomes an equality on idkey of the
                                ' main list table, quoted as text. For example, value 7 gives "
                                ' T.idkey='7'", where T is sctFrmSlv.strNomTabReaEle.
                                strIdkEqu &= " " & sctFrmSlv.strNomTabReaEle & ".idkey='" & SQLsafe(CStr(rido.Item(strRicPerNTLCol))) & "'"
                                idkey += 1
                            Else
                                If idkey > 0 Then
                                    strIdkEqu = Mid(strIdkEqu, 1, strIdkEqu.Length - " OR ".Length)
                                End If
                            End If
                        End While
                        ' Only a non-empty key list is added, in parentheses, as this field's
                        ' test.
                        If idkey > 0 Then
                            stringa &= "(" & strIdkEqu & ")"
                        End If
                        If Not IsNothing(rido) Then
                            rido.Close()
                            rido.Dispose()
                        End If
                        ' With no keys, the separator added before this field is dropped.
                        If idkey = 0 Then
                            'elimino il tipOpePerOrAnd che è presente alla fine
                            If i > 0 Then
                                stringa = Mid(stringa, 1, stringa.Length - tipOpePerOrAnd.Length)
                            End If
                        End If


                        ' Both connections are closed before the next field is handled.
                        If Not IsNothing(cnAdd2) Then
                            RENVENIX.NADDB.Functions.Disconnetti(cnAdd2)
                        End If
                        RENVENIX.NADDB.Functions.Disconnetti(cnAdd)
                    Else
                        'elimino il tipOpePerOrAnd che è presente alla fine
                        If i > 0 Then
                            stringa = Mid(stringa, 1, stringa.Length - tipOpePerOrAnd.Length)
                        End If
                    End If
                Else

                    ' Ordinary fields are tested directly on sctFrmSlv.strNomTabReaEle and the
                    ' field name. The negated modes also accept nulls, because NOT Like and <> do
                    ' not yield true for a null column in SQL.
                    Select Case Me.cbSelMod.Text

                        Case "Contiene"
                            ' repeat splits the text on spaces, so "Contiene" with "ab cd" matches
                            ' a value that has either word.
                            stringa &= repeat(sctFrmSlv.strNomTabReaEle, CType(Me.lisNomCmp.Item(i), datCmp).NomCmp, "Like", Me.tbTxtCnt.Text)
                        Case "NON Contiene"
                            stringa &= "(" & repeat(sctFrmSlv.strNomTabReaEle, CType(Me.lisNomCmp.Item(i), datCmp).NomCmp, "NOT Like", Me.tbTxtCnt.Text) & _
                                    "  OR (" & sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & " is Null))"
                        Case "Uguale"
                            ' With "Uguale", an empty text searches for null values instead of an
                            ' empty string.
                            If Me.tbTxtCnt.Text = "" Then
                                'modifica singola-NON MULTIPLA
                                stringa &= " upper(" & sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & ") is Null "
                            Else
                                stringa &= " upper(" & sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & ") = upper('" & SQLsafe(Me.tbTxtCnt.Text) & "') "
                            End If
                        Case "NON Uguale"
                            stringa &= " (upper(" & sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & ") <> upper('" & SQLsafe(Me.tbTxtCnt.Text) & "') OR " & _
                                                sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & " is Null)"
                        Case "Inizia con"
                            ' "Inizia con" puts % only at the end, so the text must match the
                            ' start of the value; upper() on both sides ignores case.
                            stringa &= " upper(" & sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & ") Like upper('" & SQLsafe(Me.tbTxtCnt.Text) & "%') "
                        Case "NON Inizia con"
                            stringa &= " (upper(" & sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & ") NOT Like upper('" & SQLsafe(Me.tbTxtCnt.Text) & "%') OR " & _
                                                sctFrmSlv.strNomTabReaEle & "." & CType(Me.lisNomCmp.Item(i), datCmp).NomCmp & " is Null)"
                    End Select

                End If
            Next i

            ' The joined tests are wrapped so they can be combined with other conditions without
            ' their ORs binding across them.
            If stringa <> "" Then
                stringa = "(" & stringa & ")"
            End If

            If sctFrmSlv.strSqlWhr = "" Then
                sctFrmSlv.strSqlWhr = stringa
            Else
                sctFrmSlv.strSqlWhr &= " AND " & stringa
            End If

        End If
        'meccanismo di aggiornamento
        Me.CondizioneSQL = sctFrmSlv.strSqlWhr
        ' A trailing " OR " is removed from CondizioneSQL only; strSqlWhr keeps its own text.
        If Me.CondizioneSQL.EndsWith(" OR ") Then
            'tolgo l'ultimo OR
            Me.CondizioneSQL = Me.CondizioneSQL.Remove(Me.CondizioneSQL.Length - 4)
        End If


    End Sub

    ''' <summary>
    ''' verifico quale check ha cambiato di stato
    ''' chk=check, pan=panel
    ''' </summary>
    Private Sub chkTmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each field check's Tag holds its panel. Control names are a prefix plus the field name,
        ' so Mid(name, 4) strips the three-letter "chk" or "pan". Checking a box enables and shows
        ' the panel and rebuilds its condition. Unchecking hides the panel, clears the field's
        ' text box and unchecks its synonym check.
        With CType(sender, CheckBox)

            With CType(.Tag, Panel)

                If CType(sender, CheckBox).Checked Then
                    .Enabled = True
                    .Visible = True
                    ' MakSqlWhe works on the parent panel of the control it gets, so any child
                    ' will do, but the panel must have at least one child.
                    MakSqlWhe(CType(.Controls.Item(0), Control))
                Else
                    .Enabled = False
                    .Visible = False
                    Dim i As Integer
                    Dim statc As String
                    For i = 0 To .Controls.Count - 1

                        statc = .Controls.Item(i).Name

                        Select Case statc
                            ' Matches "tb" plus the check's name without "chk", so check "chkNome"
                            ' clears "tbNome".
                            Case "tb" & Mid(CType(sender, CheckBox).Name, 4)
                                CType(.Controls.Item(i), TextBox).Text = ""
                            Case "chkRicSin" & Mid(CType(sender, CheckBox).Name, 4)
                                CType(.Controls.Item(i), CheckBox).Checked = False

                        End Select

                    Next i


                End If

            End With
        End With
        ' keyOk is flagged on every change, unchecking included.
        Me.keyOk.Enabled = True
        Me.keyOk.BackColor = Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Like the three handlers that follow, this one rebuilds the condition of the panel that holds
    ''' the sender.
    ''' </summary>
    Private Sub chkSinTmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakSqlWhe(sender)
    End Sub

    Private Sub cbTabCorTmp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakSqlWhe(sender)
    End Sub

    Private Sub cbTmp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakSqlWhe(sender)
    End Sub

    ''' <summary>
    ''' la combo con dal e al serve per la visibilità dei datetimepicker.
    ''' </summary>
    Private Sub cbDtpTmp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Shows or hides the two date pickers of a date panel to suit the chosen mode, then
        ' rebuilds the panel condition. Both pickers, named "dtpdal" and "dtpal" plus the panel
        ' name without "pan", must be in the panel, since their Visible is set without a null
        ' check.
        Dim dtp1 As DateTimePicker
        Dim cb As ComboBox
        Dim pan As Panel
        Dim stc As String
        Dim s As Integer
        Dim dtp As DateTimePicker
        dtp = Nothing
        cb = CType(sender, ComboBox)
        pan = CType(cb.Parent, Panel)
        s = pan.Controls.Count
        dtp1 = Nothing
        'prima volta dtp1 per il first e poi solo l'altra
        For s = 0 To pan.Controls.Count - 1
            stc = pan.Controls.Item(s).Name
            Select Case stc
                Case "dtpdal" & Mid(pan.Name, 4)
                    dtp = CType(pan.Controls.Item(s), DateTimePicker)
                Case "dtpal" & Mid(pan.Name, 4)
                    dtp1 = CType(pan.Controls.Item(s), DateTimePicker)
            End Select
        Next
        ' Presence modes need no date, so the start picker is hidden.
        If cb.Text = "Presente" Or cb.Text = "NON Presente" Then
            dtp.Visible = False
        Else
            dtp.Visible = True
        End If
        ' Only "Dal Al" needs the end picker.
        If cb.Text = "Dal Al" Then
            dtp1.Visible = True
        Else
            dtp1.Visible = False
        End If
        MakSqlWhe(sender)
    End Sub

    Private Sub tbTmp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakSqlWhe(sender)
    End Sub

    ''' <summary>
    ''' Enter in the generic text box runs the same path as the OK button.
    ''' </summary>
    Private Sub tbTxtCnt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTxtCnt.KeyPress
        If CStr(e.KeyChar) = vbCr Or CStr(e.KeyChar) = vbCrLf Then

            Me.keyOk_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub dtpTmp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'controllo che visibile!
        If CType(sender, DateTimePicker).Visible Then
            ' Hidden pickers do not rebuild the condition, so the end picker has no effect until
            ' "Dal Al" shows it.
            MakSqlWhe(sender)
        End If
    End Sub

    Private Sub chkValTmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'creo la stringa sql
        MakSqlWhe(sender)
    End Sub

    Private Sub chkCSTmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakSqlWhe(sender)
    End Sub

    ''' <summary>
    ''' Switches to generic mode: its link and panel are marked and shown, the other two links dock
    ''' at the bottom, and a navy background and "&lt;&lt;&lt;" mark the active link.
    ''' </summary>
    Private Sub llabRicGen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llabRicGen.LinkClicked

        Me.llabRicAva.LinkVisited = False
        Me.llabRicGen.LinkVisited = True
        Me.llabMacRic.LinkVisited = False
        Me.panRicGen.Visible = True
        Me.panRicAva.Visible = False
        Me.panMacRic.Visible = False

        Me.llabRicGen.Dock = DockStyle.Top
        Me.llabRicAva.Dock = DockStyle.Bottom
        Me.llabMacRic.Dock = DockStyle.Bottom
        Me.llabRicAva.BringToFront()
        Me.panRicGen.Dock = DockStyle.Fill
        Me.panRicGen.BringToFront()
        Me.llabRicAva.BackColor = Me.panOpzRic.BackColor
        Me.llabRicGen.BackColor = Color.Navy
        Me.llabMacRic.BackColor = Me.panOpzRic.BackColor
        llabRicGen.Text = "Ricerca Generica <<<"
        llabRicAva.Text = "Ricerca Avanzata >>>"
        llabMacRic.Text = "Macro di Ricerca >>>"


    End Sub

    ''' <summary>
    ''' Switches to macro mode. All three links dock at the top, and panMacRic fills the remaining
    ''' space.
    ''' </summary>
    Private Sub llabMacRic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llabMacRic.LinkClicked
        Me.llabRicAva.LinkVisited = False
        Me.llabRicGen.LinkVisited = False
        Me.llabMacRic.LinkVisited = True

        Me.panRicGen.Visible = False
        Me.panMacRic.Visible = True
        Me.panRicAva.Visible = False

        Me.llabRicGen.Dock = DockStyle.Top
        Me.llabRicAva.Dock = DockStyle.Top
        Me.llabMacRic.Dock = DockStyle.Top
        Me.llabMacRic.BringToFront()
        Me.panMacRic.Dock = DockStyle.Fill
        Me.panMacRic.BringToFront()
        Me.llabRicAva.BackColor = Me.panOpzRic.BackColor
        Me.llabRicGen.BackColor = Me.panOpzRic.BackColor
        Me.llabMacRic.BackColor = Color.Navy
        llabRicGen.Text = "Ricerca Generica >>>"
        llabRicAva.Text = "Ricerca Avanzata >>>"
        llabMacRic.Text = "Macro di Ricerca <<<"

    End Sub

    ''' <summary>
    ''' When the advanced panel appears, its container is widened to the width of this control.
    ''' </summary>
    Private Sub panRicAva_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.panRicAva.Visible = True Then
            Me.panRicAva.Parent.Width = Me.Width
        End If
    End Sub

    Private Sub tmrPar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPar.Tick
        Dim pwd As String
        ' The timer is stopped first so that the configuration is read only once.
        Me.tmrPar.Enabled = False
        pwd = String.Empty

        'controllo dei permessi prima di leggere la configurazione dei campi

        If Not RENVENIX.NADDB.Functions.PermessiHW() Then Exit Sub

        ' Runs only after PermessiHW has allowed it; parses the list query of sctFrmSlv for
        ' searchable fields.
        Me.GstDisGraRicAva(sctFrmSlv.strSqlEleSlv, pwd)

    End Sub

    ''' <summary>
    ''' Changing the mode only flags that a search must be run again; the condition is built when OK
    ''' is pressed.
    ''' </summary>
    Private Sub cbSelMod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.keyOk.Enabled = True
        Me.keyOk.BackColor = Drawing.Color.Red
    End Sub

    Private Sub chkRicNtl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The flag is set only when keyOk is disabled.
        If Not Me.keyOk.Enabled Then
            Me.keyOk.Enabled = True
            Me.keyOk.BackColor = Drawing.Color.Red
        End If
    End Sub

    ''' <summary>
    ''' quando cambia o modifica una ricerca avanzata cambio la stringa sql per il filtraggio
    ''' </summary>
    Private Sub MakSqlWhe(ByVal sender As Object)

        ' Rebuilds the condition of one advanced panel and stores it in the panel's Tag. The panel
        ' is the sender's parent, so the sender must sit directly in a Panel. Children are found
        ' by name: a prefix plus the panel name without "pan". Text, then date, then value check,
        ' then lookup combo each overwrite Tag, so the last kind present wins. A disabled panel
        ' keeps its Tag.
        Dim ctlBas As Control = CType(sender, Control)
        Dim pan As Panel = CType(ctlBas.Parent, Panel)
        ctlBas = Nothing

        Dim tb As TextBox
        Dim stc As String
        Dim chkTxt As CheckBox
        Dim chkSin As CheckBox
        Dim i As Integer
        Dim cbTab As ComboBox
        Dim cb As ComboBox
        Dim dtp1 As DateTimePicker
        Dim dtp As DateTimePicker
        Dim chkVal As CheckBox
        Dim strDtm As String
        Dim strDtm1 As String
        Dim sctPar As New ParFrm

        If pan.Enabled Then
            chkSin = Nothing
            chkTxt = Nothing
            tb = Nothing
            dtp = Nothing
            dtp1 = Nothing
            chkVal = Nothing
            cb = Nothing
            cbTab = Nothing
            ' ParFrm is a structure, so assigning Nothing resets it to default values with a
            ' Nothing strSqlCmd. Only a checked synonym box replaces it, with the ParFrm stored in
            ' its Tag.
            sctPar = Nothing
            ' Cleared first, so an input with no matching mode leaves an empty condition.
            pan.Tag = ""
            For i = 0 To pan.Controls.Count - 1

                stc = pan.Controls.Item(i).Name
                'leggo la testbox
                Select Case stc
                    Case "tb" & Mid(pan.Name, 4)
                        tb = CType(pan.Controls.Item(i), TextBox)
                    Case "dtpdal" & Mid(pan.Name, 4)
                        dtp = CType(pan.Controls.Item(i), DateTimePicker)
                    Case "dtpal" & Mid(pan.Name, 4)
                        dtp1 = CType(pan.Controls.Item(i), DateTimePicker)
                    Case "chkVal" & Mid(pan.Name, 4)
                        chkVal = CType(pan.Controls.Item(i), CheckBox)
                    Case "cb" & Mid(pan.Name, 4)
                        cb = CType(pan.Controls.Item(i), ComboBox)
                    Case "cbTabCor" & Mid(pan.Name, 4)
                        cbTab = CType(pan.Controls.Item(i), ComboBox)
                    Case "chkCS" & Mid(pan.Name, 4)
                        'leggo la chk per maiuscole minuscole
                        chkTxt = CType(pan.Controls.Item(i), CheckBox)
                    Case "chkRicSin" & Mid(pan.Name, 4)
                        'trovo la chk sinonimo corrispondente al compo in descrizione
                        chkSin = CType(pan.Controls.Item(i), CheckBox)
                        If chkSin.Checked Then
                            'leggo le info
                            sctPar = CType(chkSin.Tag, ParFrm)
                        End If
                End Select
            Next
            ' A synonym entry carries strSqlCmd; then no condition is built and Tag stays empty.
            If Not IsNothing(sctPar.strSqlCmd) Then
                'se sono sul sinonimo, ovvero contiene una strsqlCmd, non compongo la condizione
            Else

                'nella descrizione
                'qua imposto la clausola where
                If Not IsNothing(tb) Then
                    'controllo se maiusc minusc o no
                    Select Case cb.Text
                        Case "Contiene"
                            ' upper() is applied on both sides only when the case check is off and
                            ' the provider is not "OLEDB"; otherwise a plain Like is used. The
                            ' text is wrapped in % at both ends.
                            If Not chkTxt.Checked And Not sctAccDatSlv.DatPro = "OLEDB" Then
                                'convertire in maiuscolo
                                pan.Tag = "upper(" & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & ") Like upper('%" & Me.SQLsafe(tb.Text) & "%')"
                            Else
                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " Like '%" & Me.SQLsafe(tb.Text) & "%'"
                            End If
                        Case "NON Contiene"
                            ' A plain comparison is used only when the case check is on and the
                            ' provider is not "OLEDB"; in every other case both sides are
                            ' uppercased. "Uguale" and "NON Uguale" below follow the same rule.
                            If chkTxt.Checked And Not sctAccDatSlv.DatPro = "OLEDB" Then
                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " NOT Like '%" & Me.SQLsafe(tb.Text) & "%'"
                            Else
                                pan.Tag = "upper(" & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & ") NOT Like upper('%" & Me.SQLsafe(tb.Text) & "%')"
                            End If
                        Case "Uguale"
                            If chkTxt.Checked And Not sctAccDatSlv.DatPro = "OLEDB" Then
                                ' An empty text tests for null, and "NON Uguale" turns this into
                                ' is NOT Null.
                                If tb.Text = "" Then
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is Null "
                                Else
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " = '" & Me.SQLsafe(tb.Text) & "'"
                                End If

                            Else
                                If tb.Text = "" Then
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is Null "
                                Else
                                    pan.Tag = "upper(" & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & ") = upper('" & Me.SQLsafe(tb.Text) & "')"
                                End If

                            End If
                        Case "NON Uguale"
                            If chkTxt.Checked And Not sctAccDatSlv.DatPro = "OLEDB" Then
                                If tb.Text = "" Then
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is NOT Null "
                                Else
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " <> '" & Me.SQLsafe(tb.Text) & "'"
                                End If

                            Else
                                If tb.Text = "" Then
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is NOT Null "
                                Else
                                    pan.Tag = "upper(" & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & ") <> upper('" & Me.SQLsafe(tb.Text) & "')"
                                End If

                            End If
                        Case "Presente"
                            ' "Presente" holds when the column is not null or differs from ''.
                            ' "NON Presente" holds when it is null or equal to ''.
                            pan.Tag = "(Not " & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is Null OR " & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & "<>'')"
                        Case "NON Presente"
                            pan.Tag = "(" & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is Null OR " & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & "='')"
                    End Select
                End If


                'In una data
                'qua devo controllare tutte le selezioni possibili di data.
                If Not IsNothing(dtp) Then
                    ' An empty picker text clears the condition.
                    If dtp.Text <> "" Then
                        Select Case cb.Text
                            ' Dates are written as Month/Day/Year from the parts of the picker's
                            ' Value, with no zero padding, and are compared as quoted text.
                            Case "Giorno"
                                'controllo solo giorno e non tutta la data.
                                strDtm = dtp.Value.Month & "/" & dtp.Value.Day & "/" & dtp.Value.Year

                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " = '" & strDtm & "'"
                            ' "Dal Al" orders the two dates so the lower bound is always the
                            ' earlier one; when the start picker is later, the two values are
                            ' swapped.
                            Case "Dal Al"
                                'dtp è il dal mentre dtp1 è l' al
                                If dtp.Value <= dtp1.Value Then
                                    strDtm = dtp.Value.Month & "/" & dtp.Value.Day & "/" & dtp.Value.Year
                                    strDtm1 = dtp1.Value.Month & "/" & dtp1.Value.Day & "/" & dtp1.Value.Year
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " >= '" & strDtm & "' AND " & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " <= '" & strDtm1 & "'"
                                Else
                                    'false qua devo scambiare i due valori
                                    strDtm = dtp1.Value.Month & "/" & dtp1.Value.Day & "/" & dtp1.Value.Year
                                    strDtm1 = dtp.Value.Month & "/" & dtp.Value.Day & "/" & dtp.Value.Year
                                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " >= '" & strDtm & "' AND " & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " <= '" & strDtm1 & "'"

                                End If

                            Case "Dal"
                                strDtm = dtp.Value.Month & "/" & dtp.Value.Day & "/" & dtp.Value.Year

                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " >= '" & strDtm & "'"
                            Case "Al"
                                strDtm = dtp.Value.Month & "/" & dtp.Value.Day & "/" & dtp.Value.Year
                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " <= '" & strDtm & "'"
                            ' For dates, presence is just the null test.
                            Case "Presente"

                                pan.Tag = "Not " & sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is Null "
                            Case "NON Presente"
                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " is Null "
                        End Select

                    Else
                        pan.Tag = ""
                    End If
                End If

                'chkVal
                If Not IsNothing(chkVal) Then
                    ' A value check gives "= True" or "= False", from Boolean.ToString.
                    pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(chkVal.Tag) & " = " & chkVal.Checked.ToString
                End If

                'cbTab
                If Not IsNothing(cbTab) Then
                    ' The lookup combo compares its SelectedValue, which CLng must be able to
                    ' convert. Only the two equality modes produce a test; any other mode leaves
                    ' the Tag from before.
                    If cbTab.Text <> "" Then
                        Select Case cb.Text
                            Case "Uguale"
                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " = " & CLng(cbTab.SelectedValue)
                            Case "NON Uguale"
                                pan.Tag = sctFrmSlv.strNomTabReaEle & "." & CStr(cb.Tag) & " <> " & CLng(cbTab.SelectedValue)

                        End Select
                    Else
                        pan.Tag = ""
                    End If
                End If
            End If
        End If
        pan = Nothing
        ' keyOk is flagged even when the panel is disabled.
        Me.keyOk.Enabled = True
        Me.keyOk.BackColor = Drawing.Color.Red
    End Sub

    Private Function SQLsafe(ByVal st As String) As String

        ' Doubles single quotes so the text can sit inside a '...' literal; for example, l'uno
        ' becomes l''uno.
        SQLsafe = Replace(st, "'", "''")

    End Function

    'permette di aumentare la stringa di test con OR in modo da permettere conversione 
    'SELECT * FROM testtabella WHERE ( testo LIKE '%prima%' OR testo LIKE '%seconda%')
    Private Function repeat(ByVal nomTab As String, ByVal nomCmp As String, ByVal operatore As String, ByVal val As String) As String
        ' Builds one test per space-separated word, joined with OR inside parentheses.
        ' repeat("T","c","Like","ab cd") gives "( upper(T.c) Like upper('%ab%') OR  upper(T.c)
        ' Like upper('%cd%'))".
        repeat = "("
        Dim st() As String
        ' Two spaces in a row give an empty word, whose pattern is '%%'. The joiner is OR for
        ' every operator, so with "NOT Like" a value passes when it lacks any one of the words.
        st = Split(val, " ")
        Dim i As Integer
        For i = 0 To st.Length - 1
            If i > 0 Then repeat = repeat & " OR "

            repeat = repeat & " upper(" & nomTab & "." & nomCmp & ") " & operatore & " upper('%" & Me.SQLsafe(st(i)) & "%')"

        Next
        repeat = repeat & ")"
    End Function

#End Region

#Region " Funzioni"

    ''' <summary>
    ''' legge la configurazione dei campi della select e prepara l'elenco dei campi per la ricerca generica
    ''' </summary>
    Private Function GstDisGraRicAva(ByVal StrSqlSin As String, ByVal pwd As String) As Boolean

        ' Walks the select list of sctFrmSlv.strSqlEleSlv from its last column to its first and
        ' looks each column name up in the field configuration table strNomTabCnfCmpEle for the
        ' list strNomTabGenEle. For every configuration row, it creates a check box and a panel of
        ' inputs that fit the row's riftipcnt, and wires them to the handlers above. Rows of the
        ' text types, "ncbprova", "dtpd" and "ntl"/"ntlo" also add a datCmp to lisNomCmp; "chk"
        ' rows do not. A query that does not start with SELECT is skipped.
        Dim x As Integer
        ' infCmp is one structure reused for every field. Each lisNomCmp.Add boxes a copy, so
        ' later changes do not alter the entries already added.
        Dim infCmp As New datCmp
        Dim fineEle, fineSELECT, inzFROM, inzSELECT, fineFROM As Integer
        Dim nomeEle As String
        Dim nomeECmp As String
        Dim tbl As String
        Dim start As Integer
        ' posY is the running vertical position for the next check box; because Dock is set to
        ' Top, docking decides the final layout.
        Dim posY As Integer = 10

        If Mid(sctFrmSlv.strSqlEleSlv, 1, 6).ToUpper = "SELECT" Then

            inzSELECT = 8

            inzFROM = InStr(sctFrmSlv.strSqlEleSlv.ToUpper, "FROM", CompareMethod.Text)

            '***1: * equal select fields | * = select fields
            fineSELECT = InStr(sctFrmSlv.strSqlEleSlv, "=", CompareMethod.Text)

            If fineSELECT <> 0 Then
                fineEle = InStr(fineSELECT + 2, sctFrmSlv.strSqlEleSlv, ".", CompareMethod.Text)
                If fineEle = 0 Then
                    fineEle = Len(sctFrmSlv.strSqlEleSlv) + 1
                End If
                tbl = Mid(sctFrmSlv.strSqlEleSlv, fineSELECT + 2, fineEle - (fineSELECT + 2))
            Else
                'select a * | * = one or more select fields
                fineSELECT = InStr(sctFrmSlv.strSqlEleSlv.ToUpper, "FROM", CompareMethod.Text)
                fineEle = InStr(fineSELECT + 5, sctFrmSlv.strSqlEleSlv, " ", CompareMethod.Text)
                If fineEle = 0 Then
                    fineEle = Len(sctFrmSlv.strSqlEleSlv) + 1
                End If
                tbl = Mid(sctFrmSlv.strSqlEleSlv, fineSELECT + 5, fineEle - (fineSELECT + 5))
            End If

            ' fineFROM is the last character of the last column: two before FROM, skipping the
            ' space.
            fineFROM = inzFROM - 2

            ' The last column starts after the last comma before that point.
            start = InStrRev(sctFrmSlv.strSqlEleSlv.ToUpper, ",", fineFROM, CompareMethod.Text) + 1

            Dim cnAdd As Renvenix.Dat.DBWrapper = Nothing
            If Not RENVENIX.NADDB.Functions.Connetti(sctAccDatSlv, cnAdd, False) Then Exit Function

            Dim prvTbl As String = ""

            Dim rdr As IDataReader
            Do

                ' The slice runs from two past the comma, skipping ", ", up to fineFROM. For
                ' "SELECT a.x, a.y FROM t", FROM is at 17 and fineFROM is 15; the comma at 11
                ' gives start 12 and the slice "a.y". The next pass has fineFROM 10 and no comma
                ' before it, so start becomes 7 and the slice from 8 is "a.x". Then fineFROM 5 is
                ' not above 8, and the loop ends.
                nomeEle = Mid(sctFrmSlv.strSqlEleSlv, start + 1, fineFROM - start)

                'controllo se è presente il punto quindi è una tabella
                If InStr(nomeEle, ".", CompareMethod.Text) <> 0 Then
                    prvTbl = Mid(nomeEle, 1, InStr(nomeEle, ".", CompareMethod.Text) - 1)
                Else
                    prvTbl = ""
                End If

                ' The column name is the text after the first dot, or the whole slice when there
                ' is no dot.
                nomeECmp = Mid(nomeEle, InStr(1, nomeEle, ".", CompareMethod.Text) + 1, Len(nomeEle) - InStr(1, nomeEle, ".", CompareMethod.Text))

                'tolgo gli identificativi con [ ]
                If Mid(nomeECmp, 1, 1) = "[" Then
                    nomeECmp = Mid(nomeECmp, 2, Len(nomeECmp) - 2)
                End If

                ' An alias replaces the name, keeping the text after " AS ".
                If InStr(nomeECmp.ToUpper, " AS ", CompareMethod.Text) <> 0 Then

                    nomeECmp = Mid(nomeECmp, InStr(nomeECmp, " AS ", CompareMethod.Text) + 4)

                End If

                'sostituisco ' con '' altrimenti errore
                nomeECmp = nomeECmp.Replace("'", "''")


                ' Every configuration row of this list for the column is returned, and each row
                ' adds its own set of controls.
                rdr = cnAdd.ExecuteReader("SELECT " & sctFrmSlv.strNomTabCnfCmpEle & ".* FROM """ & sctAccDatSlv.NomDb & """." & sctFrmSlv.strNomTabCnfCmpEle & " WHERE ((" & sctFrmSlv.strNomTabCnfCmpEle & ".rifopzcnftabgenele='" & sctFrmSlv.strNomTabGenEle & "') AND (" & sctFrmSlv.strNomTabCnfCmpEle & ".nomcmp='" & nomeECmp & "'))")

                ' A Nothing reader closes the connection and ends the method, leaving the fields
                ' found so far in lisNomCmp.
                If IsNothing(rdr) Then
                    RENVENIX.NADDB.Functions.Disconnetti(cnAdd)
                    Exit Function
                End If

                While rdr.Read

                    ' riftipcnt selects the controls to build; a type not listed below adds
                    ' nothing.
                    Select Case CType(rdr.Item("riftipcnt"), String)
                        Case "ntbe", "ntbew", "ntbea", "ncb", "tbr", "tbw", "tbv"

                            Dim pantxtRch As New Panel
                            Dim chkRic As New CheckBox
                            Dim combmp As New ComboBox
                            Dim tb As New TextBox
                            Dim chkCS As New CheckBox

                            'pos cmb
                            With chkRic
                                ' The names "chk", "pan", "cb", "tb" and "chkCS" plus the field
                                ' name are what the handlers use to find each other.
                                .Name = "chk" & nomeECmp
                                .Text = CStr(rdr.Item("nomext"))
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                posY = .Top + .Height
                                ' The check's Tag holds its panel, which chkTmp_CheckedChanged
                                ' shows or hides.
                                .Tag = pantxtRch
                            End With

                            AddHandler chkRic.CheckedChanged, AddressOf chkTmp_CheckedChanged

                            ' The panel stays disabled and hidden, with an empty Tag meaning no
                            ' condition, until its check is ticked. Its height is 3.05 times the
                            ' check's height, so 24 px gives 73.
                            With pantxtRch
                                .Name = "pan" & nomeECmp
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top

                                'dimensione combobox selmod
                                .Height = CShort(chkRic.Height * 3.05)


                                posY = .Top + .Height

                                .Enabled = False
                                .Visible = False
                                .Tag = ""

                            End With

                            With combmp
                                .Name = "cb" & nomeECmp
                                .Top = 0
                                .Dock = DockStyle.Top
                                .DropDownStyle = ComboBoxStyle.DropDownList

                                'somma per metodo

                                .Items.Add("Contiene")
                                .Items.Add("NON Contiene")
                                .Items.Add("Uguale")
                                .Items.Add("NON Uguale")
                                ' Text fields start in "Contiene"; "Presente" and "NON Presente"
                                ' appear only in the other mode lists.
                                .Text = "Contiene"
                                ' The combo's Tag carries the column name that MakSqlWhe writes
                                ' into the condition.
                                .Tag = nomeECmp
                            End With
                            AddHandler combmp.SelectedIndexChanged, AddressOf cbTmp_SelectedIndexChanged

                            With tb
                                .Name = "tb" & nomeECmp
                                .Text = ""
                                .Top = 0
                                .Dock = DockStyle.Top
                            End With
                            AddHandler tb.TextChanged, AddressOf tbTmp_TextChanged

                            With chkCS
                                .Name = "chkCS" & nomeECmp
                                .Text = "Maiuscolo / Minuscolo"
                                .Checked = False
                                .Top = 0
                                .Dock = DockStyle.Top
                            End With

                            With infCmp
                                .NomCmp = nomeECmp
                                .TipCmp = CStr(rdr.Item("riftipcnt"))
                                lisNomCmp.Add(infCmp)
                            End With

                            AddHandler chkCS.CheckedChanged, AddressOf chkCSTmp_CheckedChanged

                            chkRic = Nothing
                            tb = Nothing
                            pantxtRch = Nothing
                            combmp = Nothing
                        Case "ncbprova"

                            Dim pancmp As New Panel
                            Dim chkCmp As New CheckBox
                            Dim cbmp As New ComboBox

                            'chk
                            With chkCmp
                                .Name = "chk" & nomeECmp
                                .Text = CStr(rdr.Item("nomext"))
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                posY = .Top + .Height
                                .Tag = pancmp
                            End With

                            AddHandler chkCmp.CheckedChanged, AddressOf chkTmp_CheckedChanged

                            'panel
                            With pancmp
                                .Name = "pan" & nomeECmp
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                'dimensione combobox selmod
                                .Height = CShort(chkCmp.Height * 3.05)
                                posY = .Top + .Height

                                .Enabled = False
                                .Visible = False
                                .Tag = ""
                            End With
                            'combo mod
                            With cbmp
                                .Name = "cb" & nomeECmp
                                .Top = 0
                                .DropDownStyle = ComboBoxStyle.DropDownList
                                .Dock = DockStyle.Top
                                'somma per metodo

                                .Items.Add("Contiene")
                                .Items.Add("NON Contiene")
                                .Items.Add("Uguale")
                                .Items.Add("NON Uguale")
                                .Items.Add("Presente")
                                .Items.Add("NON Presente")
                                .Text = "Contiene"
                                .Tag = nomeECmp
                            End With

                            With infCmp
                                .NomCmp = nomeECmp
                                .TipCmp = CStr(rdr.Item("riftipcnt"))
                                lisNomCmp.Add(infCmp)
                            End With

                            AddHandler cbmp.SelectedIndexChanged, AddressOf cbTmp_SelectedIndexChanged

                            chkCmp = Nothing
                            cbmp = Nothing
                            pancmp = Nothing
                        ' Date fields get a mode combo and two pickers set to the current time;
                        ' the end picker stays hidden until "Dal Al" is chosen.
                        Case "dtpd"

                            Dim pancmp As New Panel
                            Dim chkCmp As New CheckBox
                            Dim cbmp As New ComboBox
                            Dim dtp As New DateTimePicker
                            Dim dtp1 As New DateTimePicker


                            'chk
                            With chkCmp
                                .Name = "chk" & nomeECmp
                                .Text = CStr(rdr.Item("nomext"))
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                posY = .Top + .Height
                                .Tag = pancmp
                            End With

                            AddHandler chkCmp.CheckedChanged, AddressOf chkTmp_CheckedChanged

                            'panel
                            With pancmp
                                .Name = "pan" & nomeECmp
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                'dimensione combobox selmod
                                .Height = CShort(chkCmp.Height * 3.05)
                                posY = .Top + .Height

                                .Enabled = False
                                .Visible = False
                                .Tag = ""
                            End With
                            'combo mod
                            With cbmp
                                .Name = "cb" & nomeECmp
                                .Top = 0
                                .DropDownStyle = ComboBoxStyle.DropDownList
                                .Dock = DockStyle.Top

                                .Items.Add("Giorno")
                                .Items.Add("Dal Al")
                                .Items.Add("Dal")
                                .Items.Add("Al")
                                .Items.Add("Presente")
                                .Items.Add("NON Presente")
                                .Text = "Giorno"
                                .Tag = nomeECmp
                            End With

                            ' This combo uses the date handler, which also toggles the pickers.
                            AddHandler cbmp.SelectedIndexChanged, AddressOf cbDtpTmp_SelectedIndexChanged

                            'dtp datetimepicker
                            With dtp
                                .Name = "dtpdal" & nomeECmp
                                .Value = Now
                                .Format = DateTimePickerFormat.Short
                                .Top = 0
                                .Dock = DockStyle.Top
                            End With

                            AddHandler dtp.TextChanged, AddressOf dtpTmp_TextChanged

                            With dtp1
                                .Name = "dtpal" & nomeECmp
                                .Value = Now
                                .Format = DateTimePickerFormat.Short
                                .Top = 0
                                .Dock = DockStyle.Top
                                .Visible = False
                            End With


                            With infCmp
                                .NomCmp = nomeECmp
                                .TipCmp = CStr(rdr.Item("riftipcnt"))
                                lisNomCmp.Add(infCmp)
                            End With

                            AddHandler dtp1.TextChanged, AddressOf dtpTmp_TextChanged

                            chkCmp = Nothing
                            cbmp = Nothing
                            pancmp = Nothing
                            dtp = Nothing
                            dtp1 = Nothing
                        ' "chk" fields get a value check whose Tag is the column name. They are
                        ' not added to lisNomCmp, so the generic search skips them.
                        Case "chk"
                            Dim pancmp As New Panel
                            Dim chkCmp As New CheckBox
                            Dim chk As New CheckBox

                            'chk
                            With chkCmp
                                .Name = "chk" & nomeECmp
                                .Text = CStr(rdr.Item("nomext"))
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                posY = .Top + .Height
                                .Tag = pancmp
                            End With

                            AddHandler chkCmp.CheckedChanged, AddressOf chkTmp_CheckedChanged

                            'panel
                            With pancmp
                                .Name = "pan" & nomeECmp
                                .Top = posY + cstDisYCnt
                                .Dock = DockStyle.Top
                                'dimensione combobox selmod
                                .Height = CShort(chkCmp.Height * 2.05)
                                posY = .Top + .Height

                                .Enabled = False
                                .Visible = False
                                .Tag = ""
                            End With
                            'check del valore
                            With chk
                                .Name = "chkVal" & nomeECmp
                                .Checked = False
                                .Top = 0
                                .Dock = DockStyle.Top
                                .Text = CStr(rdr.Item("nomext"))
                                .Tag = nomeECmp
                            End With
                            AddHandler chk.CheckedChanged, AddressOf chkValTmp_CheckedChanged

                            chkCmp = Nothing
                            pancmp = Nothing
                            chk = Nothing
                        ' These rows create no controls. They record the nomext text with type
                        ' "ntl", which cmpStrWhr matches against rifopzcnftabgen of tabcnfcmpsin.
                        Case "ntl", "ntlo"
                            With infCmp
                                .NomCmp = CStr(rdr.Item("nomext"))
                                .TipCmp = "ntl"
                                lisNomCmp.Add(infCmp)
                            End With
                    End Select
                    x = x + 1
                End While
                ' Each column's reader is closed before the next column's query runs on the same
                ' connection.
                rdr.Close()
                rdr.Dispose()

                ' Moves the end two characters before the column just read, past its comma and
                ' space.
                fineFROM = start - 2
                start = InStrRev(sctFrmSlv.strSqlEleSlv, ",", fineFROM, CompareMethod.Text) + 1
                ' With no comma left, the first column starts at position 8, so start is set to 7
                ' to suit the slice rule.
                If start = 1 Then
                    start = inzSELECT - 1
                End If

            Loop While fineFROM > inzSELECT

            ' A single connection serves every column and is closed once all of them are read.
            RENVENIX.NADDB.Functions.Disconnetti(cnAdd)

        End If

    End Function

    Public Sub CleanRic()
        ' Resets the generic text box and mode combo without running a search.
        Me.tbTxtCnt.Text = ""
        Me.cbSelMod.SelectedIndex = 0
        Dim chk As CheckBox
        Dim i As Integer
        For i = 0 To Me.panRicAva.Controls.Count - 1
            ' Only children whose type name is exactly CheckBox are unchecked; RENVENIXGstRchAva
            ' rows are left as they are.
            If Me.panRicAva.Controls.Item(i).GetType.Name = "CheckBox" Then
                chk = CType(Me.panRicAva.Controls.Item(i), CheckBox)
                chk.Checked = False
            End If
        Next
        chk = Nothing
    End Sub

    ''' <summary>
    ''' Switching to advanced mode also builds its rows the first time.
    ''' </summary>
    Private Sub llabRicAva_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llabRicAva.LinkClicked
        Me.llabRicAva.LinkVisited = True
        Me.llabRicGen.LinkVisited = False
        Me.llabMacRic.LinkVisited = False
        Me.panRicGen.Visible = False
        Me.panMacRic.Visible = False
        Me.panRicAva.Visible = True

        Me.llabMacRic.Dock = DockStyle.Bottom
        Me.llabRicGen.Dock = DockStyle.Top
        Me.llabRicAva.Dock = DockStyle.Top
        Me.panRicAva.Dock = DockStyle.Fill
        Me.panRicAva.BringToFront()
        Me.llabRicAva.BackColor = Color.Navy
        Me.llabRicGen.BackColor = Me.panOpzRic.BackColor
        Me.llabMacRic.BackColor = Me.panOpzRic.BackColor
        llabRicGen.Text = "Ricerca Generica >>>"
        llabRicAva.Text = "Ricerca Avanzata <<<"
        llabMacRic.Text = "Macro di Ricerca >>>"

        ' Returns at once when the panel already has rows, so repeated clicks keep the settings of
        ' the existing rows.
        Call creaControlliRicercaAvanzata()

    End Sub

    ''' <summary>
    ''' Fills panRicAva with one RENVENIXGstRchAva row per configured field of sctFrm.strSqlEle,
    ''' using the same last-to-first column walk as GstDisGraRicAva. Text types, "dtpd" and "chk"
    ''' each get a row carrying the label, the column name and the type; "ncbprova", "dttpd" and
    ''' "ntl" rows add nothing. Each row's AggiornaCondizioneSQL event only flags keyOk, and
    ''' AggiornaRicerca reads the row conditions later.
    ''' </summary>
    Private Sub creaControlliRicercaAvanzata()
        Dim x As Integer
        ' Any existing child means the rows were already built.
        If Me.panRicAva.Controls.Count <> 0 Then Exit Sub
        Dim tbl As String
        Dim rista As IDataReader

        Dim cnAdd As Renvenix.Dat.DBWrapper
        If Mid(sctFrm.strSqlEle, 1, 6).ToUpper = "SELECT" Then

            Dim fineEle As Integer
            Dim fineTbl As Integer

            Dim fineSELECT, inzSELECT, inzFROM As Integer
            inzSELECT = 8

            inzFROM = InStr(sctFrm.strSqlEle.ToUpper, "FROM", CompareMethod.Text)

            '***1: * equal select fields | * = select fields
            fineSELECT = InStr(sctFrm.strSqlEle, "=", CompareMethod.Text)

            If fineSELECT <> 0 Then
                fineEle = InStr(fineSELECT + 2, sctFrm.strSqlEle, ".", CompareMethod.Text)
                If fineEle = 0 Then
                    fineEle = Len(sctFrm.strSqlEle) + 1
                End If
                tbl = Mid(sctFrm.strSqlEle, fineSELECT + 2, fineEle - (fineSELECT + 2))
            Else
                'select a * | * = one or more select fields
                fineSELECT = InStr(sctFrm.strSqlEle.ToUpper, "FROM", CompareMethod.Text)
                fineEle = InStr(fineSELECT + 5, sctFrm.strSqlEle, " ", CompareMethod.Text)
                If fineEle = 0 Then
                    fineEle = Len(sctFrm.strSqlEle) + 1
                End If
                tbl = Mid(sctFrm.strSqlEle, fineSELECT + 5, fineEle - (fineSELECT + 5))
            End If

            fineTbl = inzFROM - 2

            Dim start As Integer
            Dim nomeEle As String

            start = InStrRev(sctFrm.strSqlEle, ",", fineTbl, CompareMethod.Text) + 1

            cnAdd = Nothing
            ' A failed connection leaves the panel empty, so the next click on the link tries
            ' again.
            If Not RENVENIX.NADDB.Functions.Connetti(sctAccDatSlv, cnAdd, False) Then Exit Sub

            Dim prvTbl As String = ""

            Do

                nomeEle = Mid(sctFrm.strSqlEle, start + 1, fineTbl - start)

                'controllo se è presente il punto quindi è una tabella
                If InStr(nomeEle, ".", CompareMethod.Text) <> 0 Then
                    prvTbl = Mid(nomeEle, 1, InStr(nomeEle, ".", CompareMethod.Text) - 1)
                Else
                    prvTbl = ""
                End If

                Dim nomeECmp As String = Mid(nomeEle, InStr(1, nomeEle, ".", CompareMethod.Text) + 1, Len(nomeEle) - InStr(1, nomeEle, ".", CompareMethod.Text))

                'tolgo gli identificativi con [ ]
                If Mid(nomeECmp, 1, 1) = "[" Then
                    nomeECmp = Mid(nomeECmp, 2, Len(nomeECmp) - 2)
                End If

                If InStr(nomeECmp, " AS ", CompareMethod.Text) <> 0 Then

                    nomeECmp = Mid(nomeECmp, InStr(nomeECmp.ToUpper, " AS ", CompareMethod.Text) + 4)

                End If

                nomeECmp = nomeECmp.Replace("'", "''")


                rista = cnAdd.ExecuteReader("SELECT " & sctFrm.strNomTabCnfCmpEle & ".* FROM """ & sctAccDatSlv.NomDb & """." & sctFrm.strNomTabCnfCmpEle & " WHERE ((" & sctFrm.strNomTabCnfCmpEle & " .rifopzcnftabgenele='" & sctFrm.strNomTabGenEle & "') AND (" & sctFrm.strNomTabCnfCmpEle & ".nomcmp='" & nomeECmp & "'))")
                ' A failed reader keeps the rows added so far; because the panel then has
                ' children, later calls do not rebuild it.
                If IsNothing(rista) Then
                    RENVENIX.NADDB.Functions.Disconnetti(cnAdd)
                    Exit Sub
                End If

                While rista.Read

                    Select Case CType(rista.Item("riftipcnt"), String)
                        Case "ntbe", "ntbew", "ntbea", "ncb", "tbr", "tbw", "tbv"


                            Dim renvenixCtrRchTmp As New RENVENIXGstRchAva
                            'crea nucleo 
                            With renvenixCtrRchTmp

                                .TestoChk = CStr(rista.Item("nomext"))
                                .Dock = DockStyle.Top

                                .nomeCampo = nomeECmp
                                .tipoCampo = CStr(rista.Item("riftipcnt"))

                            End With

                            AddHandler renvenixCtrRchTmp.AggiornaCondizioneSQL, AddressOf renvenixCtrRchTmp_AggiornaCondizione

                            Me.panRicAva.Controls.Add(renvenixCtrRchTmp)

                        Case "ncbprova"

                        Case "dtpd"

                            Dim renvenixCtrRchTmp As New RENVENIXGstRchAva
                            'crea nucleo 
                            With renvenixCtrRchTmp

                                .TestoChk = CStr(rista.Item("nomext"))
                                .Dock = DockStyle.Top

                                .nomeCampo = nomeECmp
                                .tipoCampo = CStr(rista.Item("riftipcnt"))


                            End With


                            AddHandler renvenixCtrRchTmp.AggiornaCondizioneSQL, AddressOf renvenixCtrRchTmp_AggiornaCondizione

                            Me.panRicAva.Controls.Add(renvenixCtrRchTmp)

                        Case "dttpd"

                        Case "chk"

                            Dim renvenixCtrRchTmp As New RENVENIXGstRchAva

                            With renvenixCtrRchTmp

                                .TestoChk = CStr(rista.Item("nomext"))
                                .Dock = DockStyle.Top


                                .nomeCampo = CStr(nomeECmp)
                                .tipoCampo = CStr(rista.Item("riftipcnt"))

                            End With

                            AddHandler renvenixCtrRchTmp.AggiornaCondizioneSQL, AddressOf renvenixCtrRchTmp_AggiornaCondizione

                            Me.panRicAva.Controls.Add(renvenixCtrRchTmp)

                        Case "ntl"
                    End Select
                    x = x + 1
                End While
                rista.Close()
                rista.Dispose()

                fineTbl = start - 2
                start = InStrRev(sctFrm.strSqlEle, ",", fineTbl, CompareMethod.Text) + 1
                If start = 1 Then
                    start = inzSELECT - 1
                End If

            Loop While fineTbl > inzSELECT

            cnAdd.Disconnect()
            cnAdd.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Rows report changes here only to flag keyOk; the condition passed in is not stored.
    ''' </summary>
    Private Sub renvenixCtrRchTmp_AggiornaCondizione(ByVal sender As RENVENIXGstRchAva, ByVal condizione As String)
        Me.keyOk.Enabled = True
        Me.keyOk.BackColor = Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Toggles the visibility of the first sibling in the check's parent panel whose name contains
    ''' the check's text; no other sibling changes.
    ''' </summary>
    Private Sub chkCmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chk As CheckBox
        Dim i As Integer
        Dim pan As Panel
        chk = CType(sender, CheckBox)

        pan = CType(chk.Parent, Panel)
        For i = 0 To pan.Controls.Count - 1
            If InStr(pan.Controls.Item(i).Name, chk.Text) <> 0 Then
                'controllo se è visibile o no
                If pan.Controls.Item(i).Visible Then
                    pan.Controls.Item(i).Visible = False

                Else
                    pan.Controls.Item(i).Visible = True

                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' filtro -> annulla per riavere tutti i dati della stringa sql iniziale.
    ''' </summary>
    Private Sub keyFinRic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyFinRic.Click

        'riporta al valore originale strsqlwhere
        Me.keyFinRic.Enabled = False
        ' Cancelling disables the cancel button and re-enables OK; the event then gives the
        ' listener an empty condition and the original query.
        Me.keyOk.Enabled = True
        If Me.strSqlEleOriSlv <> "" Then
            'quando viene invocato non vengono passati nei parametri i valori originali.
            RaiseEvent OnUpdate("", Me.strSqlEleOriSlv)
        Else
            Dim dlgMsgBox As New RENVENIX.RENVENIXDialog.Dialog
            ' Without an original query, only an error box is shown and no event is raised.
            dlgMsgBox.RENVENIXMsgBox("SqlEleOri non impostato !", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, " ", Nothing, False, Nothing)
        End If

    End Sub

#End Region

#Region " Classi Strutture e Enumerativi Privati"
    ''' <summary>
    ''' Struttura per il salvataggio delle informazioni di un campo
    ''' </summary>
    Private Structure datCmp

        ''' <summary>
        ''' Nome del campo
        ''' </summary>
        Dim NomCmp As String

        ''' <summary>
        ''' Tipo di campo (Vedi tabella configurazione Config.Tab_Info)
        ''' </summary>
        Dim TipCmp As String

    End Structure

#End Region

#Region " Struttura e Classi Pubblici"
    ''' <summary>
    ''' Struttura per il salvataggio di alcune informazioni del form
    ''' </summary>
    Public Structure ParFrm

        ''' <summary>
        ''' ParFrm values are kept in the Tag of synonym checks; a non-Nothing strSqlCmd makes
        ''' MakSqlWhe skip the panel's condition.
        ''' </summary>
        Dim Text As String
        Dim strSqlVis As String
        Dim strSqlCmd As String

    End Structure

#End Region

    Private Sub tbTxtCnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTxtCnt.TextChanged
        If Me.tbTxtCnt.Text <> "" Then
            Me.keyOk.Enabled = True
            Me.keyOk.BackColor = Drawing.Color.Red
            ' MakSqlWhe casts this text box's parent to Panel, so tbTxtCnt must sit directly in a
            ' Panel. Clearing the text rebuilds nothing.
            Me.MakSqlWhe(sender)
        End If
    End Sub

    Private Sub keyClo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'chiudo la form
        If Not IsNothing(Me.ParentForm) Then
            ' Closes the form that hosts the control, when there is one.
            Me.ParentForm.Close()
        End If
    End Sub

End Class
End Namespace
