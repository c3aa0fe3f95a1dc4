' Lets the user pick rows of a child table and link them to the selected reference record by
' writing that record's key into a reference column, or unlink them by clearing it. The caller
' sets sctAccDat, sctFrm and tipoFrm, and the setters pass the access data and form settings on to
' the search control renvenixGstRch. When the search control raises OnUpdate, the grid inside pan
' is refiltered to show either unlinked rows or rows already linked to strKeySel. On OK the idkey
' values of the selected rows are joined into one OR condition, a single UPDATE runs through
' NADDB.Functions, and the form closes.
Option Strict On
Option Explicit On
Imports RENVENIX.BrasaRel
Imports RENVENIX.RENVENIXDialog.Dialog.StyPul
Imports Renvenix.Dat

'################################################################################
'# Classe: frmTabLnkM                                                           #
'# Form per la rimozione ( e successiva aggingunta) dei record appartenenti alla#
'# tabella master da associare all'ultimo record selezionato tra quella di      #
'# riferimento.                                                                 #
'################################################################################
Public Class frmTabLnkM

    ''' <summary>
    ''' Builds the designer controls; the properties have to be assigned after this, because their
    ''' setters use renvenixGstRch.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#Region "Fields & Properties"

    ''' <summary>
    ''' Form settings: strKeySel is the key of the reference record, strNomCmpRifPad is the
    ''' reference column, and strNomTabReaSin is the table updated on OK.
    ''' </summary>
    Private sctFrmSlv As Glb.sctFrmGstEdi
    Public Property sctFrm() As Glb.sctFrmGstEdi
        Get
            Return sctFrmSlv
        End Get
        Set(ByVal Value As Glb.sctFrmGstEdi)
            sctFrmSlv = Value
            ' Copies the base element query into the search control as its original query, so
            ' sctFrm should be set before the search control starts a refresh.
            renvenixGstRch.strSqlEleOri = sctFrmSlv.strSqlEle
            renvenixGstRch.sctFrm = sctFrmSlv
        End Set
    End Property

    Private sctDirUteSlv As Glb.sctDirUte
    Public Property sctDirUte() As Glb.sctDirUte
        Get
            Return sctDirUteSlv
        End Get
        Set(ByVal Value As Glb.sctDirUte)
            sctDirUteSlv = Value
        End Set
    End Property

    Private sctAccDatSlv As Glb.sctAccDat
    Public Property sctAccDat() As Glb.sctAccDat
        Get
            Return sctAccDatSlv
        End Get
        Set(ByVal Value As Glb.sctAccDat)
            sctAccDatSlv = Value
            ' Gives the same access data to the search control; keyOk_Click later connects with
            ' the copy stored here.
            renvenixGstRch.sctAccDat = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the direction: Aggiungi links the selected rows and Rimuovi unlinks them. Aggiungi
    ''' is the first member (0), so it is the default of tipoFrm.
    ''' </summary>
    Public Enum tipFrm As Integer
        Aggiungi
        Rimuovi
    End Enum

    Private tipfrmSlv As tipFrm
    Public Property tipoFrm() As tipFrm
        Get
            Return tipfrmSlv
        End Get
        Set(ByVal Value As tipFrm)
            tipfrmSlv = Value
        End Set
    End Property

#End Region

#Region "Gestione Controlli"

    '################################################################################
    '# Event Sub : keyOk_Click                                                      #
    '# Conferma richiesta utente                                                    #
    '################################################################################
    Private Sub keyOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyok.Click

        '---------------------------------------------------------------------------------------------------
        'Dichiarazione Variabili
        '---------------------------------------------------------------------------------------------------

        Dim i As Integer
        Dim strChiRif As String
        Dim ndg As New RENVENIXDataGrid
        Dim dtrEle As DataRow
        Dim dtbEle As DataTable = Nothing
        '---------------------------------------------------------------------------------------------------

        '******************************************************************************************************************
        ' Se il controllo "RENVENIXDataGrid" è inserito dentro altri contenitori (ad esempio tab o panel) e non direttamente su un
        ' "form" il codice che segue non trova la griglia per gestire correttamente il salvataggio dell'inserimento
        ' rapido del documento master. Con i cicli che seguono si localizza la griglia sul form ed in tal modo il codice che
        ' segue gestisce sempre in modo corretto il salvataggio dell'inserimento rapido del documento master per questa applicazione.
        '******************************************************************************************************************
        Dim j As Integer
        ' Keeps the last RENVENIXDataGrid found among the direct children of pan; if there is
        ' none, ndg stays the new empty grid created above.
        For j = 0 To Me.pan.Controls.Count - 1
            If Me.pan.Controls(j).GetType Is GetType(RENVENIXDataGrid) Then
                ndg = CType(Me.pan.Controls(j), RENVENIXDataGrid)
            End If
        Next

        ' Commits pending row changes on the grid's dataset table and reads that table; if the
        ' dataset path throws, the grid's DataSource is used as the table instead.
        Try
            ndg.dsEle.Tables(0).AcceptChanges()
            dtbEle = ndg.dsEle.Tables(0)
        Catch ex As Exception
            dtbEle = CType(ndg.DataSource, DataTable)
        End Try

        ' Senza questa disegna la vecchia dataview prima di completare la modifica
        ndg.Update()

        ' Ottengo lista dei valori da modificare
        i = 0
        strChiRif = String.Empty
        Try

            ' Both modes keep only rows whose "selected" column is True, and single quotes in
            ' idkey are doubled so each value stays inside its SQL literal.
            For i = 0 To dtbEle.Rows.Count - 1
                dtrEle = dtbEle.Rows(i)
                Select Case tipfrmSlv
                    Case tipFrm.Aggiungi
                        If Not CBool(dtrEle("selected")) Then Continue For
                        ' Example: selected rows with idkey A and O'B give "idkey = 'A' OR idkey =
                        ' 'O''B' OR ".
                        strChiRif = String.Concat(strChiRif, "idkey = '", CStr(dtrEle("idkey")).Replace("'", "''"), "' OR ")

                    Case tipFrm.Rimuovi
                        If CBool(dtrEle("selected")) Then strChiRif = String.Concat(strChiRif, "idkey= '", CStr(dtrEle("idkey")).Replace("'", "''"), "' OR ")

                End Select

            Next

            ' With no selected row strChiRif stays empty, so no query runs and the form still
            ' closes.
            If strChiRif <> "" Then
                ' Cuts the last three characters so the condition does not end with a dangling OR.
                If strChiRif.EndsWith("OR ") Then strChiRif = strChiRif.Remove(strChiRif.Length - 3, 3)
                Dim dbw As DBWrapper = Nothing
                ' If the connection fails nothing is changed; keyok's DialogResult still closes the form.
                If NADDB.Functions.Connetti(sctAccDatSlv, dbw, False) = False Then
                    Return
                Else
                    Try
                        ' The table name carries the database name in double quotes as a prefix,
                        ' and one statement updates every row matched by strChiRif.
                        Select Case tipfrmSlv
                            Case tipFrm.Aggiungi
                                ' Linking writes strKeySel into the reference column quoted, with inner
                                ' quotes doubled.
                                dbw.ExecuteNonQuery(String.Concat("UPDATE ", Chr(34), sctAccDatSlv.NomDb, Chr(34), ".", sctFrmSlv.strNomTabReaSin, " SET ",
                                                    sctFrmSlv.strNomCmpRifPad, "='", sctFrmSlv.strKeySel.Replace("'", "''"), "'",
                                                    " WHERE ", strChiRif))
                            ' Unlinking sets the reference column to NULL, which is the condition
                            ' the Aggiungi filter in renvenixGstRch_OnUpdate looks for, so these
                            ' rows show up again in the add view.
                            Case tipFrm.Rimuovi
                                dbw.ExecuteNonQuery(String.Concat("UPDATE ", Chr(34), sctAccDatSlv.NomDb, Chr(34), ".", sctFrmSlv.strNomTabReaSin, " SET ",
                                                    sctFrmSlv.strNomCmpRifPad, "=NULL",
                                                    " WHERE ", strChiRif))
                        End Select
                    Finally
                        ' Disconnects whether or not the UPDATE succeeded; an exception from the
                        ' UPDATE still reaches the outer Catch afterwards.
                        NADDB.Functions.Disconnetti(dbw)
                    End Try
                End If
            End If

            ' Reached only after the update, or when nothing was selected; an exception skips it,
            ' so the form stays open and shows the message.
            Me.Close()
        Catch ex As Exception
            ' Shows the exception message in the application's dialog with OK/Cancel buttons.
            Dim dlgRenvenix As New RENVENIXDialog.Dialog
            dlgRenvenix.RENVENIXMsgBox(ex.Message, False, Msg_OkAnnulla, True, " ", Nothing, False, Nothing)
        End Try
    End Sub

    '################################################################################
    '# Event Sub : renvenixGstRch_OnUpdate                                               #
    '# Aggiorna datagrid dopo che l'utente ha selezionato una condizione di ricerca #
    '################################################################################
    Private Sub renvenixGstRch_OnUpdate(ByVal StrWhere As String, ByVal strSqlEleTmp As String) Handles renvenixGstRch.OnUpdate

        '---------------------------------------------------------------------------------------------------
        'Dichiarazione Variabili
        '---------------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim ndgEleTmp As BrasaRel.RENVENIXDataGrid = Nothing
        '---------------------------------------------------------------------------------------------------

        For i = 0 To Me.pan.Controls.Count - 1
            If Me.pan.Controls(i).GetType Is GetType(RENVENIXDataGrid) Then
                ndgEleTmp = CType(Me.pan.Controls(i), RENVENIXDataGrid)
            End If
        Next i

        ' Without a grid nothing is refiltered and only the cursor is reset.
        If Not IsNothing(ndgEleTmp) Then
            ' Takes the grid's form settings, changes them, and assigns them back below so the
            ' grid uses the new filters.
            Dim sctFrmLnk As Glb.sctFrmGstEdi = ndgEleTmp.sctFrm
            Select Case tipoFrm
                Case tipFrm.Aggiungi
                    ' Add mode lists only rows that are not linked to any reference record.
                    sctFrmLnk.strSqlWhrRes = String.Concat(sctFrmSlv.strNomCmpRifPad, " IS NULL")
                Case tipFrm.Rimuovi
                    ' Remove mode lists only rows linked to the current key; for example, key O'B
                    ' with column idpad gives "idpad = 'O''B'".
                    sctFrmLnk.strSqlWhrRes = String.Concat(sctFrmSlv.strNomCmpRifPad, " = '", sctFrmSlv.strKeySel.Replace("'", "''"), "'")
            End Select
            ' The user's search condition is stored both in the settings and in the grid's filter,
            ' separate from the fixed mode restriction above.
            sctFrmLnk.strSqlWhr = StrWhere
            ndgEleTmp.strSqlWhrFil = StrWhere
            ndgEleTmp.sctFrm = sctFrmLnk
            ' Reloads the grid's dataset from the element table using the base SQL, the mode
            ' restriction and the user filter together.
            ndgEleTmp.ReFillEle(ndgEleTmp.DatPro, ndgEleTmp.cnnStr, ndgEleTmp.sctFrm.strNomTabReaEle, ndgEleTmp.sctFrm.strSqlSin, ndgEleTmp.sctFrm.strSqlWhrRes, ndgEleTmp.sctFrm.strSqlWhr, ndgEleTmp.dsEle)
        End If

        ' Resets the cursor whether or not a grid was found.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub renvenixGstRch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renvenixGstRch.Load

    End Sub

    Private Sub keyAnn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyAnn.Click
        ' Closes without touching the database.
        Me.Close()
    End Sub

    Private Sub frmTabLnkM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts focus in the search control's text box as soon as the form loads.
        Me.renvenixGstRch.FocusTb()
    End Sub

    Private Sub chkSelAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelAll.CheckedChanged
        Dim i As Integer
        Dim dtbEle As DataTable
        Dim dtrEle As DataRow
        Dim ndg As BrasaRel.RENVENIXDataGrid = Nothing

        ' Unlike the other handlers, this one finds the grid by its control name "ndg" rather than
        ' by its type.
        For i = 0 To Me.pan.Controls.Count - 1
            If Me.pan.Controls(i).Name = "ndg" Then ndg = CType(Me.pan.Controls(i), RENVENIXDataGrid)
        Next

        Try
            ndg.dsEle.Tables(0).AcceptChanges()
            dtbEle = ndg.dsEle.Tables(0)
        Catch ex As Exception
            dtbEle = CType(ndg.DataSource, DataTable)
        End Try
        i = 0
        If Not IsNothing(dtbEle) Then
            ' Writes True or False into the "selected" column of every row, the same column
            ' keyOk_Click reads; errors are shown in a dialog instead of being raised.
            If chkSelAll.Checked Then
                Try
                    For i = 0 To dtbEle.Rows.Count - 1
                        dtrEle = dtbEle.Rows(i)
                        dtrEle("selected") = CObj(True)

                    Next
                Catch ex As Exception
                    Dim dlgRenvenix As New RENVENIXDialog.Dialog
                    dlgRenvenix.RENVENIXMsgBox(ex.Message, False, Msg_OkAnnulla, True, " ", Nothing, False, Nothing)
                End Try
            Else
                Try
                    For i = 0 To dtbEle.Rows.Count - 1
                        dtrEle = dtbEle.Rows(i)
                        dtrEle("selected") = False
                    Next
                Catch ex As Exception
                    Dim dlgRenvenix As New RENVENIXDialog.Dialog
                    dlgRenvenix.RENVENIXMsgBox(ex.Message, False, Msg_OkAnnulla, True, " ", Nothing, False, Nothing)
                End Try
            End If

        End If
    End Sub

#End Region

End Class
