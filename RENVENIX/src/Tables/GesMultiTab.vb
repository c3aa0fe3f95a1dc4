' Manages a set of GesTab tables whose database and table names are listed as rows of a catalogue
' GesTab, which is loaded by a query the caller supplies. The constructor reads the catalogue,
' builds one GesTab per row in row order, and registers an empty dependency map for each table.
' AddTab and RemoveTab keep the catalogue rows, the table list and that map in step. Accessors
' that take names resolve tables through FindTab, which normalizes the names and applies the
' trailer before comparing. Save writes the catalogue first, then writes each table after the
' tables its columns depend on.
Namespace Tables
Public Class GesMultiTab

    ''' <summary>
    ''' Loaded GesTab objects, kept in the same order as the catalogue rows they were built from;
    ''' index-based accessors and RemoveTab rely on that alignment.
    ''' </summary>
    Private tables As ArrayList

    ''' <summary>
    ''' Catalogue table: each row names one database and one table, in the columns named by nomCmpDB
    ''' and nomCmpTab.
    ''' </summary>
    Private nomTables As GesTab
    Private nomCmpDB As String
    Private nomCmpTab As String

    ''' <summary>
    ''' Keyed by "db.tab"; each value maps a source column name to the "db.tab.col" it depends on,
    ''' and GetDipendenze walks these maps to order saving.
    ''' </summary>
    Private dipendenze As Hashtable

    ''' <summary>
    ''' Suffix that CheckTabName appends to table names that do not already end with it.
    ''' </summary>
    Private nomtrailer As String

    ''' <summary>
    ''' Qualified names of every column of every table, as "db.tab.col", concatenated in table
    ''' order; with tables of 2 and 3 columns, the second table's names fill positions 2 to 4 of a
    ''' 5-element array.
    ''' </summary>
    Public ReadOnly Property NomiColonne() As String()
        Get
            Dim k As Integer
            Dim res(numCols - 1) As String
            k = 0
            For Each tab As GesTab In tables
                Dim colTab = tab.NomiColonne
                For i = 0 To colTab.Length - 1
                    colTab(i) = tab.nomDB + "." + tab.nomTab + "." + colTab(i)
                Next
                ' The offset k advances by numCols, so each table's NomiColonne must have exactly
                ' numCols entries for the positions to line up.
                colTab.CopyTo(res, k)
                k += tab.numCols
            Next
            Return res
        End Get
    End Property


    ''' <summary>
    ''' Column types in the same order and positions as NomiColonne.
    ''' </summary>
    Public ReadOnly Property TipiColonne() As String()
        Get
            Dim k As Integer
            Dim tab As GesTab
            Dim res(numCols - 1) As String
            k = 0
            For Each tab In tables
                tab.TipiColonne.CopyTo(res, k)
                k += tab.numCols
            Next
            Return res
        End Get
    End Property

    ''' <summary>
    ''' With usedname True, returns the name held by the loaded GesTab at idx; with False, returns
    ''' the value stored in catalogue row idx. An out-of-range index gives Nothing.
    ''' </summary>
    Default Public ReadOnly Property NomDB(ByVal idx As Integer, Optional ByVal usedname As Boolean = True) As String
        Get
            If usedname Then
                If (-1 < idx And idx < tables.Count) Then
                    Return DirectCast(tables(idx), GesTab).nomDB
                End If
            Else
                If (-1 < idx And idx < nomTables.numRows) Then
                    Return nomTables.GetCell(idx, nomCmpDB)
                End If
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Same lookup as NomDB, but for the table name; the catalogue value may lack the trailer that
    ''' CheckTabName adds to loaded names.
    ''' </summary>
    Public ReadOnly Property NomTab(ByVal idx As Integer, Optional ByVal usedname As Boolean = True) As String
        Get
            If usedname Then
                If (-1 < idx And idx < tables.Count) Then
                    Return DirectCast(tables(idx), GesTab).nomTab
                End If
            Else
                If (-1 < idx And idx < nomTables.numRows) Then
                    Return CStr(nomTables.GetCell(idx, nomCmpTab))
                End If
            End If
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' Sum of the rows of all tables, not a count of joined rows.
    ''' </summary>
    Public ReadOnly Property numRows() As Integer
        Get
            Dim x As Integer

            x = 0
            For Each tab As GesTab In tables
                x += tab.numRows
            Next

            Return x
        End Get
    End Property

    Public ReadOnly Property numCols() As Integer
        Get
            Dim x As Integer

            x = 0
            For Each tab As GesTab In tables
                x += tab.numCols
            Next

            Return x
        End Get
    End Property

    Public ReadOnly Property numTabs() As Integer
        Get
            Return tables.Count
        End Get
    End Property


    ''' <summary>
    ''' Reads the catalogue with qrysql and throws unless both name columns exist and are non-null
    ''' in every row. Only when that read succeeds are tables and dipendenze created; createnewtab
    ''' and recreatetab are passed to every GesTab built here.
    ''' </summary>
    Public Sub New(ByVal accDatRenvenixTls As RENVENIX.Glb.sctAccDat, _
        ByVal nomedb As String, _
        ByVal nometab As String, _
        ByVal nomecmpdb As String, _
        ByVal nomecmptab As String, _
        ByRef qrysql As String, _
        Optional ByVal createnewtab As Boolean = False, _
        Optional ByVal recreatetab As Boolean = False, _
        Optional ByVal nomtabtrailer As String = "" _
        )
        Dim i As Integer

        nomTables = New GesTab(accDatRenvenixTls, nomedb, nometab, False, False, "public")
        nomCmpDB = nomecmpdb
        nomCmpTab = nomecmptab

        nomtrailer = nomtabtrailer

        If (nomTables.Leggi(qrysql)) Then
            If Not nomTables.IsCol(nomCmpDB) OrElse Not nomTables.IsCol(nomCmpTab) Then
                Throw New Exception("Errore: campo nomdb o nomtab non rilevato! (GesMultiTab->new)")
            End If

            tables = New ArrayList

            For i = 0 To nomTables.numRows - 1
                If IsDBNull(nomTables.GetCell(i, nomCmpDB)) OrElse IsDBNull(nomTables.GetCell(i, nomCmpTab)) Then
                    Throw New Exception("Errore: nomdb o nomtab non specificati!")
                End If

                ' The trailer is appended to the catalogue name unless it already ends with it,
                ' as in AddTab.
                tables.Add(New GesTab(nomTables, nomTables.GetCell(i, nomCmpDB), CheckTabName(CStr(nomTables.GetCell(i, nomCmpTab))), createnewtab, recreatetab, "public"))
            Next

            dipendenze = New Hashtable

            For i = 0 To numTabs - 1
                dipendenze.Add(NomDB(i) + "." + NomTab(i), New Hashtable())
            Next

        End If


    End Sub

    ''' <summary>
    ''' True only if every table exists; an empty list gives True.
    ''' </summary>
    Public Function Exists() As Boolean
        For Each tab As GesTab In tables
            If Not tab.Exists Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reloads each table with a full select and stops at the first failed read, leaving the
    ''' earlier tables already reloaded.
    ''' </summary>
    Public Function LeggiAll() As Boolean

        For Each tab As GesTab In tables
            If Not tab.Leggi("SELECT * FROM """ + tab.nomDB + """." + tab.nomTab) Then
                Return False
            End If
        Next

        Return True
    End Function

    Public Sub Drop(Optional ByVal realTabToo As Boolean = False)
        For Each tab As GesTab In tables
            tab.Drop(realTabToo)
        Next
    End Sub

    Public Sub ReCreate(Optional ByVal realTabToo As Boolean = False)
        For Each tab As GesTab In tables
            tab.ReCreate(realTabToo)
        Next
    End Sub


    ''' <summary>
    ''' Empty names are returned unchanged. With trailer "_t", "ana" becomes "ana_t" while "ana_t"
    ''' stays as it is. A name shorter than the trailer cannot end with it, so it is extended
    ''' without calling Substring.
    ''' </summary>
    Public Function CheckTabName(ByRef nom As String) As String
        If nom = "" Then Return nom

        If nom.Length < nomtrailer.Length Then
            Return nom + nomtrailer
        Else
            If nomtrailer = nom.Substring(nom.Length - nomtrailer.Length, nomtrailer.Length) Then
                Return nom
            Else
                Return nom + nomtrailer
            End If
        End If

    End Function

    ''' <summary>
    ''' Forwards the call to the matching table; names that FindTab cannot resolve are silently
    ''' ignored, as also happens in SetCell, GetCell and isCol.
    ''' </summary>
    Public Sub AggiungiColonna(ByVal nomedb As String, ByVal nometab As String, ByRef nom As String, ByRef tip As Type)
        Dim tab As GesTab = GetTab(nomedb, nometab)

        If Not IsNothing(tab) Then
            tab.AggiungiColonna(nom, tip)
        End If
    End Sub

    Public Sub SetCell(ByVal nomedb As String, ByVal nometab As String, ByVal idRow As Integer, ByRef nomCol As String, ByVal value As Object)
        Dim tab As GesTab = GetTab(nomedb, nometab)

        If Not IsNothing(tab) Then
            tab.SetCell(idRow, nomCol, value)
        End If
    End Sub

    Public Function GetCell(ByVal nomedb As String, ByVal nometab As String, ByVal idRow As Integer, ByRef nomCol As String) As Object
        Dim tab As GesTab = GetTab(nomedb, nometab)

        If Not IsNothing(tab) Then
            Return tab.GetCell(idRow, nomCol)
        End If

        Return Nothing
    End Function

    Public Function isCol(ByVal nomedb As String, ByVal nometab As String, ByVal nomcmp As String) As Boolean
        Dim tab As GesTab = GetTab(nomedb, nometab)

        If Not IsNothing(tab) Then
            If tab.IsCol(nomcmp) Then
                Return True
            Else
                Return False
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Does nothing if the table is already loaded. Otherwise it writes a catalogue row with the
    ''' database name, the table name as given, and any extra fields. It then creates the GesTab
    ''' with the trailer applied and registers an empty dependency map for it.
    ''' </summary>
    Public Sub AddTab(ByVal nomedb As String, ByVal nometab As String, Optional ByRef altricampi As Hashtable = Nothing)
        Dim l As Integer = FindTab(nomedb, nometab)

        If -1 = l Then
            ' A missing altricampi is replaced by an empty table, and because the parameter is
            ' ByRef the caller sees that replacement.
            If IsNothing(altricampi) Then altricampi = New Hashtable

            ' An upper bound of Count + 1 gives Count + 2 slots: two for the name columns and the
            ' rest for the extra fields.
            Dim tbcols(altricampi.Count + 1) As String
            Dim tbvals(altricampi.Count + 1) As Object

            tbcols(0) = nomCmpDB
            tbvals(0) = nomedb
            tbcols(1) = nomCmpTab
            tbvals(1) = nometab

            Dim k As Integer
            Dim key As Object

            k = 2
            For Each key In altricampi.Keys
                tbcols(k) = key
                tbvals(k) = altricampi.Item(key)
                k += 1
            Next

            nomTables.AggiungiRow(tbcols, tbvals)

            Dim tb As New GesTab(nomTables, nomedb, CheckTabName(nometab), True, False, "public")
            tb.DeterminaCampi()
            tables.Add(tb)
            dipendenze.Add(tb.nomDB + "." + tb.nomTab, New Hashtable)
        End If
    End Sub

    Public Sub RemoveTab(ByVal nomedb As String, ByVal nometab As String)
        Dim i As Integer

        i = FindTab(nomedb, nometab)
        If -1 < i Then
            ' Builds the delete filter from the catalogue values at the same index as the loaded
            ' table.
            nomTables.EliminaRow(nomCmpDB + "='" + NomDB(i, False) + "' AND " + nomCmpTab + "='" + NomTab(i, False) + "'")
            ' Normalized as in FindTab, so the comparison below matches the stored names.
            nomedb = GesTab.CheckDBName(nomedb)
            nometab = GesTab.CheckTabName(CheckTabName(nometab))


            Dim j As GesTab
            For Each j In tables
                If j.nomDB = nomedb AndAlso j.nomTab = nometab Then
                    tables.Remove(j)
                    ' Leaving the loop right after Remove is required, because continuing a For
                    ' Each over a modified ArrayList throws.
                    Exit For
                End If
            Next

            dipendenze.Remove(nomedb + "." + nometab)
        End If
    End Sub

    ''' <summary>
    ''' The array is new, but the GesTab objects in it are the same ones held in tables.
    ''' </summary>
    Public Function GetTabs() As GesTab()
        Dim tb(numTabs - 1) As GesTab
        Dim i As Integer

        For i = 0 To numTabs - 1
            tb(i) = tables(i)
        Next
        Return tb
    End Function

    ''' <summary>
    ''' Returns Nothing when the index is out of range, which is how a -1 from FindTab becomes
    ''' Nothing in the overload that takes names.
    ''' </summary>
    Public Function GetTab(ByVal idx As Integer) As GesTab
        If -1 < idx And idx < tables.Count Then
            Return DirectCast(tables(idx), GesTab)
        End If
        Return Nothing
    End Function

    Public Function GetTab(ByVal nomedb As String, ByVal nometab As String) As GesTab
        Dim i As Integer

        i = FindTab(nomedb, nometab)

        Return GetTab(i)
    End Function

    Public Function GetTabNomDBTabs() As GesTab
        Return nomTables
    End Function


    ''' <summary>
    ''' Gives the index of the table whose stored names equal the normalized inputs, or -1. Callers
    ''' may pass the table name with or without the trailer, because CheckTabName adds it only when
    ''' it is absent.
    ''' </summary>
    Public Function FindTab(ByVal nomedb As String, ByVal nometab As String) As Integer
        Dim i As Integer
        Dim tb As GesTab

        nomedb = GesTab.CheckDBName(nomedb)
        nometab = GesTab.CheckTabName(CheckTabName(nometab))

        For i = 0 To tables.Count - 1
            tb = tables(i)
            If tb.nomDB = nomedb AndAlso tb.nomTab = nometab Then
                Return i
            End If
        Next

        Return -1
    End Function

    Public Sub DeterminaCampiAll()
        Dim tab As GesTab

        For Each tab In tables
            tab.DeterminaCampi()
        Next
    End Sub

    ''' <summary>
    ''' Takes parallel arrays with one entry per cell and adds one row to each named table. For
    ''' entries (a.t,c1,1), (a.t,c2,2) and (a.u,c3,3), a.t gets one row with c1=1 and c2=2, and a.u
    ''' gets one row with c3=3. Returns False only when the array lengths differ.
    ''' </summary>
    Public Function AggiungiMultiRow(ByRef nomDBIns() As String, ByRef nomTabIns() As String, ByRef nomColIns() As String, ByRef valColIns() As Object) As Boolean
        Dim i As Integer

        Dim lun As Integer = nomDBIns.Length
        If lun <> nomTabIns.Length Or lun <> nomColIns.Length Or lun <> valColIns.Length Then Return False

        Dim colName As New Hashtable(lun)
        Dim colValue As New Hashtable(lun)

        ' The lists are created in a separate pass, so a repeated table key does not reset a list
        ' that already holds earlier columns.
        For i = 0 To lun - 1
            colName(nomDBIns(i) + "." + nomTabIns(i)) = New ArrayList
            colValue(nomDBIns(i) + "." + nomTabIns(i)) = New ArrayList
        Next

        For i = 0 To lun - 1
            DirectCast(colName(nomDBIns(i) + "." + nomTabIns(i)), ArrayList).Add(nomColIns(i))
            DirectCast(colValue(nomDBIns(i) + "." + nomTabIns(i)), ArrayList).Add(valColIns(i))
        Next

        Dim tab As GesTab
        Dim colName_data() As String
        Dim str_array As ArrayList

        For Each tab In tables
            ' Keys are compared with the stored names exactly as given, without FindTab
            ' normalization; keys that match no table are skipped.
            If colName.Contains(tab.nomDB + "." + tab.nomTab) Then
                str_array = colName(tab.nomDB + "." + tab.nomTab)
                colName_data = New String(str_array.Count - 1) {}
                str_array.CopyTo(colName_data)
                tab.AggiungiRow(colName_data, DirectCast(colValue(tab.nomDB + "." + tab.nomTab), ArrayList).ToArray)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Records that nomColSor in the source table depends on nomColDes in the destination table.
    ''' Returns False when the source is the destination or already lies in the destination's
    ''' dependency chain, so no cycle can form. An existing entry for the same source column is
    ''' kept, and the call still returns True.
    ''' </summary>
    Public Function AggiungiDipendenza(ByRef nomDBSor As String, ByRef nomTabSor As String, ByRef nomColSor As String, _
    ByRef nomDBDes As String, ByRef nomTabDes As String, ByRef nomColDes As String) As Boolean
        Dim dep As ArrayList = GetDipendenze(nomDBDes, nomTabDes)
        Dim key As String

        For Each key In dep
            If key = nomDBSor + "." + nomTabSor Then
                Return False
            End If
        Next

        Dim depN As Hashtable = dipendenze(nomDBSor + "." + nomTabSor)
        If Not depN.ContainsKey(nomColSor) Then
            depN.Add(nomColSor, nomDBDes + "." + nomTabDes + "." + nomColDes)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Depth-first list of the tables reachable from this one through dependency entries, with each
    ''' target placed before the table that depends on it and the table itself last. A key with no
    ''' map gives Nothing.
    ''' </summary>
    Private Function GetDipendenze(ByRef nomedb As String, ByRef nometab As String) As ArrayList
        Dim res As New ArrayList
        Dim dep As Hashtable = dipendenze(nomedb + "." + nometab), data, pars(), nmi As String

        If IsNothing(dep) Then Return Nothing

        For Each data In dep.Keys
            nmi = dep(data)
            ' pars(0) and pars(1) are the database and table parts of the stored "db.tab.col"
            ' value.
            pars = nmi.Split("."c)
            res.AddRange(GetDipendenze(pars(0), pars(1)))
        Next

        res.Add(nomedb + "." + nometab)

        Return res
    End Function

    ''' <summary>
    ''' Empties every dependency map but keeps the keys, so each table stays registered.
    ''' </summary>
    Public Function EliminaDipendenze() As Boolean
        Dim key As String

        For Each key In dipendenze.Keys
            Dim d As Hashtable = dipendenze(key)
            d.Clear()
        Next

        Return True
    End Function

    Public Sub SaveTabNomDBTabs()
        nomTables.Save()
    End Sub

    ''' <summary>
    ''' Saves the catalogue, then saves each table after the tables it depends on. If a column of
    ''' a.x depends on a.y, GetDipendenze(a.x) gives [a.y, a.x], so a.y is saved first. The flags in
    ''' multitableswasteboard stop a table reached through several chains from being saved twice.
    ''' </summary>
    Public Sub Save()
        Dim multitableswasteboard As New Hashtable
        Dim t As GesTab
        Dim isave As String
        Dim lst As ArrayList
        Dim lspar() As String

        SaveTabNomDBTabs()

        For Each t In tables
            multitableswasteboard.Add(t.nomDB + "." + t.nomTab, False)
        Next

        Dim j As Integer

        For j = 0 To tables.Count - 1
            t = tables(j)

            lst = GetDipendenze(t.nomDB, t.nomTab)

            For Each isave In lst.ToArray
                lspar = isave.Split("."c)

                If Not CBool(multitableswasteboard(lspar(0) + "." + lspar(1))) Then
                    GetTab(lspar(0), lspar(1)).Save()
                    multitableswasteboard(lspar(0) + "." + lspar(1)) = True
                End If
            Next

        Next

    End Sub

End Class
End Namespace
