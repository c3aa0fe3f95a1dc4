' Builds a Windows Forms tree node whose icon, table and database details come from a node
' configuration table, and fills its subtree from database rows. The constructor reads the
' configuration row for the node's type from the general database and stores the settings, access
' data, key and text, but only if that row is found. VisualizzaFigli then goes from this node's
' type to its child types through tabgstnod. It finds each child type's configuration row and its
' database in opzprgsui, reads the child rows that point back to this node's Key, and creates,
' adds and expands a node for each.
Imports RENVENIX.Glb
Imports RENVENIX.NADDB.Functions
Imports Renvenix.Dat


Namespace Tree

    ''' <summary>
    ''' A node whose constructor found no configuration row keeps no Key, TipoNodo or Text.
    ''' VisualizzaFigli relies on those values being set.
    ''' </summary>
    Public Class RENVENIXTreeNode
        Inherits System.Windows.Forms.TreeNode

        Private Const cstDisYCnt As Short = 10  ' pixel disegna Y count 

        Dim GiaLoa As Boolean  ' gia loadato? sottone la cancellazione della dummy 

        Dim sctDirUteSlv As Glb.sctDirUte

        Dim sctAccDatSlv As Glb.sctAccDat
        Dim sctAccDatGenSlv As Glb.sctAccDat
        Dim sctAccDatRenvenixTlsSlv As Glb.sctAccDat

        Dim TabCnfNodSlv As String

        Dim TipNodSlv As String
        Dim KeySlv As String
        Dim strSqlCmdSlv As String
        Dim dbRifSlv As String

        Dim pthLavAttSlv As String
        Dim strNomTabPriSlv As String
        Dim strNomTabReaSlv As String
        Dim inLavSlv As Boolean
        Dim EstSlv As String
        Dim staModSlv As String

        Dim staLavSlv As stalav

        Public Property sctDirUte() As Glb.sctDirUte
            Get
                Return sctDirUteSlv
            End Get
            Set(ByVal Value As Glb.sctDirUte)
                sctDirUteSlv = Value
            End Set
        End Property

        Public Enum stalav
            InFineLavoro
            InLavoro
        End Enum

        Public Property strNomTabRea() As String
            Get
                Return strNomTabReaSlv
            End Get
            Set(ByVal value As String)
                strNomTabReaSlv = value
            End Set
        End Property

        Public Property Key() As String
            Get
                Return KeySlv
            End Get
            Set(ByVal value As String)
                KeySlv = value
            End Set
        End Property

        Public Property pthLavoroAttuale() As String
            Get
                Return pthLavAttSlv
            End Get
            Set(ByVal value As String)
                pthLavAttSlv = value
            End Set
        End Property

        Public Property StaMod() As String
            Get
                Return staModSlv
            End Get
            Set(ByVal value As String)
                staModSlv = value
            End Set
        End Property

        Public Property TipoNodo() As String
            Get
                Return TipNodSlv
            End Get
            Set(ByVal value As String)
                TipNodSlv = value
            End Set
        End Property

        ''' <summary>
        ''' A value that IsNothing reports as Nothing is ignored and the current access data is
        ''' kept; sctAccDatGen and sctAccDatRenvenixTls follow the same rule.
        ''' </summary>
        Public Property sctAccDat() As Glb.sctAccDat
            Get
                Return sctAccDatSlv
            End Get
            Set(ByVal value As Glb.sctAccDat)
                If Not IsNothing(value) Then
                    sctAccDatSlv = value
                End If
            End Set
        End Property

        Public Property sctAccDatGen() As Glb.sctAccDat
            Get
                Return sctAccDatGenSlv
            End Get
            Set(ByVal value As Glb.sctAccDat)
                If Not IsNothing(value) Then
                    sctAccDatGenSlv = value
                End If
            End Set
        End Property


        Public Property sctAccDatRenvenixTls() As Glb.sctAccDat
            Get
                Return sctAccDatRenvenixTlsSlv
            End Get
            Set(ByVal value As Glb.sctAccDat)
                If Not IsNothing(value) Then
                    sctAccDatRenvenixTlsSlv = value
                End If
            End Set
        End Property

        Public Property dbRif() As String
            Get
                Return dbRifSlv
            End Get
            Set(ByVal value As String)
                dbRifSlv = value
            End Set
        End Property

        Public Property strNomTabPri() As String
            Get
                Return strNomTabPriSlv
            End Get
            Set(ByVal value As String)
                strNomTabPriSlv = value
            End Set
        End Property

        Public Property NomTabCnfNod() As String
            Get
                Return TabCnfNodSlv
            End Get
            Set(ByVal value As String)
                TabCnfNodSlv = value
            End Set
        End Property

        Public Property Estensione() As String
            Get
                Return EstSlv
            End Get
            Set(ByVal value As String)
                EstSlv = value
            End Set
        End Property

        ''' <summary>
        ''' sctAccDatGenNodi reaches the database holding NomTabCnfNod and tabgstnod,
        ''' sctAccDatRenvenixTls the one holding opzprgsui, and sctAccDatNODO the database holding
        ''' this node's own row. If sctAccDatNODO has an empty connection string, NomTabCnfNod is
        ''' empty, the connection fails or no configuration row matches TipNod, then only
        ''' sctAccDatGen is set.
        ''' </summary>
        Public Sub New( _
                ByVal Key As String, _
                ByVal NomeNodo As String, _
                ByVal TipNod As String, _
                ByVal sctAccDatGenNodi As Glb.sctAccDat, _
                ByVal sctAccDatRenvenixTls As Glb.sctAccDat, _
                ByVal sctAccDatNODO As Glb.sctAccDat, _
                ByVal NomTabCnfNod As String, _
                ByVal StatoModifica As String, _
                Optional ByVal ordinamento As String = "")

            ' ----------------------------------------------------------------
            ' acquisisce i dati generali per gestire i nodi 
            ' ----------------------------------------------------------------

            ' informazioni su database generale

            sctAccDatGen = sctAccDatGenNodi

            ' verifica che il nodo padre si connetta ...

            If sctAccDatNODO.CnnStr <> "" And NomTabCnfNod <> "" Then

                ' Impostazione del valore dell'indice di immagine...
                '-----------------------------------------------------
                ' Apro la apri per acquisire le immagini dei nodi 

                Dim REccntlet As IDataReader
                Dim cnnNodImm As DBWrapper = Nothing
                ' sctAccDatGen is assigned first because this connection is opened with it. When
                ' Connetti returns False, the node is left without settings.
                If Not Connetti(sctAccDatGen, cnnNodImm, False) Then Exit Sub

                ' Only the first row whose nomtab equals TipNod is read. Single quotes in TipNod
                ' are doubled so the value stays inside the SQL literal, and the general database
                ' name is used as a double-quoted schema.
                REccntlet = cnnNodImm.ExecuteReader("SELECT * FROM """ & sctAccDatGen.NomDb & """." & NomTabCnfNod & " WHERE (" & NomTabCnfNod & ".nomtab ='" & Replace(TipNod, "'", "''") & "')")
                ' A Nothing reader counts as a failed query: the connection is released and the
                ' node stays unconfigured.
                If IsNothing(REccntlet) Then
                    Disconnetti(cnnNodImm)
                    Exit Sub
                End If

                With REccntlet
                    If .Read Then
                        If Not IsDBNull(REccntlet("ico")) Then
                            Me.ImageIndex = REccntlet("ico")
                            ' The selected image is the one right after the normal image in the
                            ' list, so ico 4 shows image 5 while the node is selected.
                            Me.SelectedImageIndex = Me.ImageIndex + 1
                        End If

                        If Not IsDBNull(REccntlet("dbrif")) Then Me.dbRif = REccntlet("dbRif")
                        If Not IsDBNull(REccntlet("nomtab")) Then Me.strNomTabPri = REccntlet("nomtab")
                        ' Lo stato di lavoro (sta, nomute, ...) e' nella riga del nodo, nella sua tabella.
                        Me.strNomTabRea = Me.strNomTabPri
                        If Not IsDBNull(REccntlet("est")) Then Me.Estensione = REccntlet("est")

                        ' The configuration table name, type and access data are stored so that
                        ' VisualizzaFigli can query this node's children and hand the same tables
                        ' down to them.
                        Me.NomTabCnfNod = NomTabCnfNod

                        ' capire dove trove il dbase generale ....
                        Me.sctAccDat = sctAccDatNODO

                        ' .. e quello di ade
                        Me.sctAccDatRenvenixTls = sctAccDatRenvenixTls

                        Me.TipoNodo = TipNod

                        Me.StaMod = StatoModifica

                        ' Key is the value that child rows are matched against in VisualizzaFigli.
                        Me.Key = Key

                        If ordinamento = "" Then
                            Me.Text = Key
                        Else
                            Me.Text = Key & "(" & ordinamento & ")"
                        End If

                        ' Text ends as NomeNodo when that is non-empty and otherwise as Key.
                        ' VisualizzaFigli passes the child's idkey for both, so child nodes show
                        ' their idkey.
                        If NomeNodo <> "" Then
                            Me.Text = NomeNodo
                        Else
                            Me.Text = Key
                        End If

                    End If
                    ' The reader is closed before the connection is released, whether or not a row
                    ' was found.
                    .Close()
                    .Dispose()
                End With

                Disconnetti(cnnNodImm)
            End If

        End Sub

        ''' <summary>
        ''' This method is recursive and depth-first: each child is added and expanded before the
        ''' next child row is read. A parent keeps its four DBWrapper connections open while its
        ''' children open their own, so a tree N levels deep can hold up to 4N at once. Nothing
        ''' happens when the general access data has no connection string or its connection fails.
        ''' </summary>
        Public Sub VisualizzaFigli()
            If sctAccDatGenSlv.CnnStr = "" Then
                Exit Sub
            End If

            ' verifica che il nodo padre si connetta ...

            Dim REccntlet As IDataReader

            Dim cnnNodImm As DBWrapper = Nothing
            If Not Connetti(sctAccDatGenSlv, cnnNodImm, False) Then Exit Sub

            ' Each tabgstnod row whose rifpad equals this node's TipoNodo names one child type.
            ' riffig is the idkey of that type's configuration row, and nomcmprifpad is the column
            ' in the child table that holds the parent's key.
            REccntlet = cnnNodImm.ExecuteReader("SELECT tabgstnod.* FROM """ & sctAccDatGenSlv.NomDb & """.tabgstnod WHERE tabgstnod.rifpad ='" & Replace(Me.TipoNodo, "'", "''") & "'")
            If IsNothing(REccntlet) Then
                Disconnetti(cnnNodImm)
                Exit Sub
            End If


            With REccntlet
                While REccntlet.Read

                    Dim REccntletCnfObj As IDataReader
                    Dim cnnNodes As DBWrapper = Nothing
                    ' The outer reader is still open, so each nested query opens its own
                    ' connection. Every early exit below closes the open readers and releases
                    ' their connections from the innermost outwards, and any new exit must do the
                    ' same.
                    If Not Connetti(sctAccDatGenSlv, cnnNodes, False) Then
                        REccntlet.Close()
                        REccntlet.Dispose()
                        Disconnetti(cnnNodImm)
                        Exit Sub
                    End If

                    ' Looks up the child type's configuration row in the same table the
                    ' constructor uses, matched here by idkey rather than nomtab.
                    REccntletCnfObj = cnnNodes.ExecuteReader("SELECT * FROM """ & sctAccDatGenSlv.NomDb & """." & TabCnfNodSlv & " WHERE " & TabCnfNodSlv & ".idkey = '" & Replace(CType((REccntlet("riffig")), String), "'", "''") & "'")

                    If IsNothing(REccntletCnfObj) Then
                        Disconnetti(cnnNodes)
                        REccntlet.Close()
                        REccntlet.Dispose()
                        Disconnetti(cnnNodImm)
                        Exit Sub
                    End If

                    With REccntletCnfObj
                        While REccntletCnfObj.Read

                            Dim REccntletDCT As IDataReader

                            Dim cnnNodDat As DBWrapper = Nothing
                            If Not Connetti(sctAccDatRenvenixTlsSlv, cnnNodDat, False) Then
                                REccntletCnfObj.Close()
                                REccntletCnfObj.Dispose()
                                Disconnetti(cnnNodes)
                                REccntlet.Close()
                                REccntlet.Dispose()
                                Disconnetti(cnnNodImm)
                                Exit Sub
                            End If

                            Dim cnnstrDB As String = String.Empty
                            Dim nomeDB As String = String.Empty
                            Dim tipoDB As String = String.Empty

                            ' dbrif from the configuration row selects the opzprgsui entry that
                            ' gives the child table's connection string, provider and database
                            ' name. A missing entry skips this configuration row, and a null field
                            ' leaves the matching variable empty.
                            REccntletDCT = cnnNodDat.ExecuteReader("SELECT cnnstr, datpro, nomdb FROM """ & sctAccDatRenvenixTlsSlv.NomDb & """.opzprgsui WHERE nomdb ='" & Replace(CType((REccntletCnfObj("dbrif")), String), "'", "''") & "'")

                            If IsNothing(REccntletDCT) Then
                                Disconnetti(cnnNodDat)
                                REccntletCnfObj.Close()
                                REccntletCnfObj.Dispose()
                                Disconnetti(cnnNodes)
                                REccntlet.Close()
                                REccntlet.Dispose()
                                Disconnetti(cnnNodImm)
                                Exit Sub
                            End If

                            With REccntletDCT
                                If REccntletDCT.Read Then
                                    If Not IsDBNull(REccntletDCT("cnnstr")) Then cnnstrDB = CType((REccntletDCT("cnnstr")), String)
                                    If Not IsDBNull(REccntletDCT("datpro")) Then tipoDB = CType((REccntletDCT("datpro")), String)
                                    If Not IsDBNull(REccntletDCT("nomdb")) Then nomeDB = CType((REccntletDCT("nomdb")), String)

                                    ' The provider text picks the wrapper kind, and its connection
                                    ' string is set just below, before any query runs.
                                    Dim cnnADONET As DBWrapper = DBWrapper.GetADONETWrapper(tipoDB)
                                    Dim adtCmp As String = String.Empty

                                    ' When this node's own access data is OLEDB, its connection
                                    ' string is reused. Otherwise the stored string is extended
                                    ' with the user and password from the RenvenixTls access data.
                                    If sctAccDatSlv.DatPro = "OLEDB" Then
                                        cnnADONET.ConnectionString = sctAccDatSlv.CnnStr & adtCmp
                                    Else
                                        cnnADONET.ConnectionString = cnnstrDB & " user=" & sctAccDatRenvenixTlsSlv.NomUte & "; password=" & sctAccDatRenvenixTlsSlv.PasUte
                                    End If

                                    Dim REccntletFig As IDataReader

                                    ' Reads every row of the child table whose link column, named
                                    ' by nomcmprifpad, equals this node's Key. For example, with
                                    ' nomcmprifpad "idpad" and Key "A1" the filter is idpad =
                                    ' 'A1'.
                                    REccntletFig = cnnADONET.ExecuteReader("SELECT * FROM """ & nomeDB & """." & (REccntletCnfObj("nomtab")) & " WHERE  " & (REccntletCnfObj("nomtab")) & "." & CType((REccntlet("nomcmprifpad")), String) & " = '" & Replace(Key, "'", "''") & "'")

                                    If IsNothing(REccntletFig) Then
                                        cnnADONET.Disconnect()
                                        cnnADONET.Dispose()
                                        REccntletDCT.Close()
                                        REccntletDCT.Dispose()
                                        Disconnetti(cnnNodDat)
                                        REccntletCnfObj.Close()
                                        REccntletCnfObj.Dispose()
                                        Disconnetti(cnnNodes)
                                        REccntlet.Close()
                                        REccntlet.Dispose()
                                        Disconnetti(cnnNodImm)
                                        Exit Sub
                                    End If

                                    With REccntletFig
                                        While REccntletFig.Read
                                            Dim NodFig As RENVENIXTreeNode
                                            Dim NodKeyFig As String

                                            Dim ordinamento As String = String.Empty

                                            ' The child row's idkey becomes the child node's key
                                            ' and text, and it is the value that the child's own
                                            ' children are matched against.
                                            NodKeyFig = CType((REccntletFig("idkey")), String)

                                            ' ciclo per controllare che ci sia il campo nunpzm, in pratica se il numero è gestito dinamicmente
                                            Dim i As Integer
                                            ' The column list is scanned first because not every
                                            ' child table has numpzm, and reading a missing column
                                            ' by name throws. A null numpzm leaves ordinamento
                                            ' empty.
                                            For i = 0 To REccntletFig.FieldCount - 1
                                                If REccntletFig.GetName(i) = "numpzm" Then
                                                    If Not IsDBNull(REccntletFig.Item("numpzm")) Then
                                                        ordinamento = CType((REccntletFig("numpzm")), String)
                                                    End If
                                                End If

                                            Next

                                            Dim sctAccDatPadLet As Glb.sctAccDat

                                            sctAccDatPadLet = New Glb.sctAccDat()
                                            ' Starts from this node's own access data; only DatPro
                                            ' and CnnStr are replaced afterwards.
                                            sctAccDatPadLet = sctAccDat

                                            ' qui imposta i dati di connessione al padre
                                            ' The child's access data carries the connection
                                            ' string and provider of the database where its row
                                            ' was found. The OLEDB check inside the child's own
                                            ' VisualizzaFigli uses these values. DatPro goes first:
                                            ' the CnnStr setter reads it.
                                            sctAccDatPadLet.DatPro = tipoDB
                                            ' When opzprgsui had no cnnstr, CnnStr is empty here,
                                            ' so the child's constructor skips its configuration
                                            ' lookup and leaves the child without key or text.
                                            sctAccDatPadLet.CnnStr = cnnstrDB

                                            ' aggiunta del nodo

                                            NodFig = New RENVENIXTreeNode( _
                                                    NodKeyFig, _
                                                    NodKeyFig, _
                                                    CType((REccntletCnfObj("nomtab")), String), _
                                                    sctAccDatGenSlv, _
                                                    sctAccDatRenvenixTlsSlv, _
                                                    sctAccDatPadLet, _
                                                    TabCnfNodSlv, _
                                                    StaMod, _
                                                    ordinamento)

                                            ' The child is attached before its own children load,
                                            ' so it stays in the tree even if its expansion exits
                                            ' early.
                                            Nodes.Add(NodFig)

                                            ' Recursion stops at a node whose type has no
                                            ' tabgstnod rows, or whose link column matches no
                                            ' rows.
                                            NodFig.VisualizzaFigli()

                                        End While

                                        ' The child reader and its provider connection are
                                        ' released once all their rows are processed, before the
                                        ' next configuration row is read.
                                        If Not IsNothing(REccntletFig) Then
                                            REccntletFig.Dispose()
                                            cnnADONET.Disconnect()
                                            cnnADONET.Dispose()
                                        End If

                                    End With
                                End If

                                ' Runs whether or not opzprgsui had a matching row, so the next
                                ' configuration row starts with this connection released.
                                REccntletDCT.Close()
                                REccntletDCT.Dispose()
                                Disconnetti(cnnNodDat)
                            End With

                        End While

                        ' Released once every configuration row for this tabgstnod entry has been
                        ' handled.
                        REccntletCnfObj.Close()
                        REccntletCnfObj.Dispose()
                        Disconnetti(cnnNodes)
                    End With

                End While

                ' The outermost reader and connection are released last, after every child type
                ' has been expanded.
                REccntlet.Close()
                REccntlet.Dispose()

                Disconnetti(cnnNodImm)
            End With
        End Sub

        Public Sub ConfiguraFigli()

            Dim sctAccDatPadLet As Glb.sctAccDat

            sctAccDatPadLet = New Glb.sctAccDat()
            sctAccDatPadLet = sctAccDat

        End Sub
    End Class
End Namespace 'RENVENIX.Tree
