' Loads the configuration that drives an edit form, in two parts: the element part and the
' single-record part. For each part it reads the row whose tabgen matches a table name from a
' configuration table, and copies its columns into a sctFrmGstEdi structure. When that
' configuration names another database (dbrifele or dbrifsin differs from the current NomDb),
' loadSctAccDat first looks that database up in opzprgsui of the tools database and builds access
' data for it. The query then runs there. The access data actually used goes back through a ByRef
' argument, and each loader returns True only after reading a row.
Imports Renvenix.Dat

''' <summary>
''' Has no fields, so every method works only on its arguments and on the rows it reads.
''' </summary>
Public Class clsLoaSctDat
    ''' <summary>
    ''' Does its work only when sctFrmGstEdiSlv.dbRifEle names a database other than the current
    ''' one; otherwise it returns False and leaves both ByRef outputs untouched. sctAccDatSlv is
    ''' passed ByVal, so reassigning it below is invisible to the caller, and the switched access
    ''' data comes out through sctAccDatEleSlv instead.
    ''' </summary>
    Public Function loadSctFrmGstEdiEle(ByVal sctAccDatSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatEleSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatRenvenixTlsSlv As RENVENIX.Glb.sctAccDat, ByRef sctFrmGstEdiSlv As RENVENIX.Glb.sctFrmGstEdi, ByRef sctFrmGstEdiTmp As RENVENIX.Glb.sctFrmGstEdi) As Boolean
        Dim rstTmp As IDataReader
        Dim WraDbs As DBWrapper
        Dim stlRet As Boolean = False
        ' Examples: dbRifEle "" gives False, and dbRifEle equal to NomDb gives False; only a
        ' different, non-empty name continues.
        If sctFrmGstEdiSlv.dbRifEle <> "" And sctFrmGstEdiSlv.dbRifEle <> sctAccDatSlv.NomDb Then
            ' If nomDb has no row in opzprgsui, a fresh sctAccDat with default fields comes back
            ' and is used as it is by the next lines.
            sctAccDatSlv = loadSctAccDat(sctAccDatSlv, sctAccDatRenvenixTlsSlv, sctFrmGstEdiSlv.dbRifEle)
            WraDbs = DBWrapper.GetADONETWrapper(sctAccDatSlv.DatPro)
            WraDbs.ConnectionString = sctAccDatSlv.CnnStr
            ' The database name is wrapped in double quotes before the configuration table name,
            ' and single quotes in the looked-up name are doubled so it stays one literal, e.g.
            ' O'Neil becomes 'O''Neil'.
            rstTmp = WraDbs.ExecuteReader("SELECT *  FROM """ & sctAccDatSlv.NomDb & """." & sctAccDatSlv.NomTabOpzCnf & " WHERE tabgen='" & Replace(sctFrmGstEdiSlv.strNomTabGenEle, "'", "''") & "'")
            ' A Nothing reader counts as failure: the connection is released and False is returned
            ' with no output filled.
            If IsNothing(rstTmp) Then
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If
            ' Read moves to the first matching row; only that row is used, and no row at all means
            ' False.
            If Not rstTmp.Read Then
                rstTmp.Close()
                rstTmp.Dispose()
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If

            sctFrmGstEdiTmp.dbRifEle = getStringDbItem(rstTmp.Item("dbrifele"))
            sctFrmGstEdiTmp.strNomTabCnfCmpEle = getStringDbItem(rstTmp.Item("tabcnfcmpele"))
            sctFrmGstEdiTmp.strNomTabCnfNod = getStringDbItem(rstTmp.Item("tabcnfnod"))
            sctFrmGstEdiTmp.strNomTabGenEle = getStringDbItem(rstTmp.Item("tabgenele"))
            sctFrmGstEdiTmp.strNomTabReaEle = getStringDbItem(rstTmp.Item("nomtabreaele"))
            sctFrmGstEdiTmp.strSqlEleSlv = getStringDbItem(rstTmp.Item("strsqlele"))
            ' Replace starts at position 1 and replaces every case-sensitive occurrence of
            ' azienda, even inside longer words. Example: with RifAzi 7, "cod = azienda" becomes
            ' "cod = 7", and "idazienda" would become "id7". Global companies (AziGlo True) keep
            ' the text unchanged.
            If Not sctAccDatSlv.AziGlo Then
                sctFrmGstEdiTmp.strSqlRes = Replace(getStringDbItem(rstTmp.Item("strsqlres")), "azienda", sctAccDatSlv.RifAzi.ToString, 1)
            Else
                sctFrmGstEdiTmp.strSqlRes = getStringDbItem(rstTmp.Item("strsqlres"))
            End If
            sctFrmGstEdiTmp.titFrmEle = getStringDbItem(rstTmp.Item("titfrmele"))
            sctFrmGstEdiTmp.strSqlSum = getStringDbItem(rstTmp.Item("strsqlsum"))

            ' From here the caller queries element tables with the other database's access data.
            sctAccDatEleSlv = sctAccDatSlv
            stlRet = True

            WraDbs.Disconnect()
            WraDbs.Dispose()
        End If
        Return stlRet
    End Function
    ''' <summary>
    ''' Counterpart of the element loader for the single-record part, keyed by dbRifSin and
    ''' strNomTabGenSin; it does no azienda substitution.
    ''' </summary>
    Public Function loadSctFrmGstEdiSin(ByVal sctAccDatSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatSinSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatRenvenixTlsSlv As RENVENIX.Glb.sctAccDat, ByRef sctFrmGstEdiSlv As RENVENIX.Glb.sctFrmGstEdi, ByRef sctFrmGstEdiTmp As RENVENIX.Glb.sctFrmGstEdi) As Boolean
        Dim rstTmp As IDataReader
        Dim WraDbs As DBWrapper
        Dim stlRet As Boolean = False
        If sctFrmGstEdiSlv.dbRifSin <> "" And sctFrmGstEdiSlv.dbRifSin <> sctAccDatSlv.NomDb Then
            sctAccDatSlv = loadSctAccDat(sctAccDatSlv, sctAccDatRenvenixTlsSlv, sctFrmGstEdiSlv.dbRifSin)
            WraDbs = DBWrapper.GetADONETWrapper(sctAccDatSlv.DatPro)
            WraDbs.ConnectionString = sctAccDatSlv.CnnStr
            rstTmp = WraDbs.ExecuteReader("SELECT * FROM """ & sctAccDatSlv.NomDb & """." & sctAccDatSlv.NomTabOpzCnf & " WHERE tabgen='" & Replace(sctFrmGstEdiSlv.strNomTabGenSin, "'", "''") & "'")
            If IsNothing(rstTmp) Then
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If
            If Not rstTmp.Read Then
                rstTmp.Close()
                rstTmp.Dispose()
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If

            sctFrmGstEdiTmp.dbRifSin = getStringDbItem(rstTmp.Item("dbrifsin"))
            sctFrmGstEdiTmp.strNomGstSin = getStringDbItem(rstTmp.Item("strnomgstsin"))
            sctFrmGstEdiTmp.strNomTabCnfCmpSin = getStringDbItem(rstTmp.Item("tabcnfcmpsin"))
            sctFrmGstEdiTmp.strNomTabGenSin = getStringDbItem(rstTmp.Item("tabgensin"))
            sctFrmGstEdiTmp.strNomTabReaSin = getStringDbItem(rstTmp.Item("nomtabreasin"))
            sctFrmGstEdiTmp.strSqlSinSlv = getStringDbItem(rstTmp.Item("strsqlsin"))
            sctFrmGstEdiTmp.titFrmSin = getStringDbItem(rstTmp.Item("titfrmsin"))
            ' Split on commas without trimming: "a, b" gives "a" and " b". An empty or NULL column
            ' gives a one-item array holding "".
            sctFrmGstEdiTmp.strNomTabStr = Split(getStringDbItem(rstTmp.Item("strnomtabstr")), ",")
            ' A NULL vistredat reads as False through getBoolDbItem.
            sctFrmGstEdiTmp.visTreDat = getBoolDbItem(rstTmp.Item("vistredat"))

            sctAccDatSinSlv = sctAccDatSlv
            stlRet = True

            WraDbs.Disconnect()
            WraDbs.Dispose()
        End If

        Return stlRet
    End Function
    ''' <summary>
    ''' Returns access data for nomDb. The same name as the caller's database returns sctAccDatSlv
    ''' itself; otherwise the row is looked up in the tools database. A missing row or a Nothing
    ''' reader returns a structure with default fields, so callers cannot tell failure apart except
    ''' by its empty fields.
    ''' </summary>
    Public Function loadSctAccDat(ByVal sctAccDatSlv As RENVENIX.Glb.sctAccDat, ByVal sctAccDatRenvenixTlsSlv As RENVENIX.Glb.sctAccDat, ByVal nomDb As String) As RENVENIX.Glb.sctAccDat
        Dim rstTmp As IDataReader
        Dim WraDbs As DBWrapper
        Dim sctAccDatTmp As New RENVENIX.Glb.sctAccDat


        If nomDb = sctAccDatSlv.NomDb Then
            sctAccDatTmp = sctAccDatSlv

            Return sctAccDatTmp
        End If


        WraDbs = DBWrapper.GetADONETWrapper(sctAccDatRenvenixTlsSlv.DatPro)
        WraDbs.ConnectionString = sctAccDatRenvenixTlsSlv.CnnStr
        ' opzprgsui is always read from the tools database given by sctAccDatRenvenixTlsSlv,
        ' whatever database is being looked up.
        rstTmp = WraDbs.ExecuteReader("SELECT * FROM """ & sctAccDatRenvenixTlsSlv.NomDb & """.opzprgsui WHERE nomdb='" & Replace(nomDb, "'", "''") & "'")
        If IsNothing(rstTmp) Then
            WraDbs.Disconnect()
            WraDbs.Dispose()

            Return sctAccDatTmp
        End If
        If Not rstTmp.Read Then
            rstTmp.Close()
            rstTmp.Dispose()
            WraDbs.Disconnect()
            WraDbs.Dispose()

            Return sctAccDatTmp
        End If

        ' Company and user fields are carried over from the caller, so the target database is
        ' queried for the same company and user. Only the connection-related fields below come
        ' from the opzprgsui row.
        sctAccDatTmp.NomAzi = sctAccDatSlv.NomAzi
        sctAccDatTmp.AziGlo = sctAccDatSlv.AziGlo
        sctAccDatTmp.Dis = sctAccDatSlv.Dis
        sctAccDatTmp.RifAzi = sctAccDatSlv.RifAzi
        sctAccDatTmp.NomUte = sctAccDatSlv.NomUte
        sctAccDatTmp.PasUte = sctAccDatSlv.PasUte

        sctAccDatTmp.NomPrg = getStringDbItem(rstTmp.Item("nom"))
        sctAccDatTmp.NomDb = getStringDbItem(rstTmp.Item("nomdb"))
        sctAccDatTmp.NomFilSrv = getStringDbItem(rstTmp.Item("nomfilsrv"))
        sctAccDatTmp.NomWebSrv = getStringDbItem(rstTmp.Item("nomwebsrv"))
        sctAccDatTmp.DatPro = getStringDbItem(rstTmp.Item("datpro"))
        sctAccDatTmp.CnnStr = getStringDbItem(rstTmp.Item("cnnstr"))
        sctAccDatTmp.NomTabOpzCnf = getStringDbItem(rstTmp.Item("tabcnf"))

        rstTmp.Close()
        rstTmp.Dispose()
        WraDbs.Disconnect()
        WraDbs.Dispose()


        Return sctAccDatTmp
    End Function

    ''' <summary>
    ''' Turns DBNull or Nothing into "" and otherwise returns obj through implicit conversion to
    ''' String, so a numeric 12 becomes "12".
    ''' </summary>
    Public Function getStringDbItem(ByVal obj As Object) As String
        If Not IsDBNull(obj) And Not IsNothing(obj) Then Return obj
        Return ""
    End Function
    ''' <summary>
    ''' Turns DBNull or Nothing into False. Other values convert implicitly: 0 gives False, any
    ''' other number True, "True"/"False" strings convert, and other text throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function getBoolDbItem(ByVal obj As Object) As Boolean
        If Not IsDBNull(obj) And Not IsNothing(obj) Then Return obj
        Return False
    End Function

    ''' <summary>
    ''' Starts from sctParCmp.strNomTabGen in the current database. If that row's dbrifele names
    ''' another database, it follows to that database and reads the row for tabgenele there;
    ''' otherwise the first row is used directly. staMod picks the element query for new or cloned
    ''' records.
    ''' </summary>
    Public Function loadSctFrmGstEdiEle(ByVal sctAccDatSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatEleSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatRenvenixTlsSlv As RENVENIX.Glb.sctAccDat, ByRef sctFrmGstEdiTmp As RENVENIX.Glb.sctFrmGstEdi, ByRef sctParCmp As RENVENIX.Glb.sctParCmp, Optional ByVal staMod As String = "MOD") As Boolean
        Dim rstTmp As IDataReader
        Dim WraDbs As DBWrapper
        Dim stlRet As Boolean = False

        WraDbs = DBWrapper.GetADONETWrapper(sctAccDatSlv.DatPro)
        ' The first query uses CnnStrSlv, while a followed database is opened with CnnStr.
        WraDbs.ConnectionString = sctAccDatSlv.CnnStrSlv
        rstTmp = WraDbs.ExecuteReader("SELECT * FROM """ & sctAccDatSlv.NomDb & """." & sctAccDatSlv.NomTabOpzCnf & " WHERE tabgen='" & Replace(sctParCmp.strNomTabGen, "'", "''") & "'")
        If IsNothing(rstTmp) Then
            WraDbs.Disconnect()
            WraDbs.Dispose()
            Return False
        End If
        If Not rstTmp.Read Then
            rstTmp.Close()
            rstTmp.Dispose()
            WraDbs.Disconnect()
            WraDbs.Dispose()
            Return False
        End If

        ' Set before any follow, so strNomTabGen keeps the caller's table name even when the other
        ' fields come from another database.
        sctFrmGstEdiTmp.strNomTabGen = sctParCmp.strNomTabGen
        If getStringDbItem(rstTmp.Item("dbrifele")) <> "" And getStringDbItem(rstTmp.Item("dbrifele")) <> sctAccDatSlv.NomDb Then
            sctAccDatSlv = loadSctAccDat(sctAccDatSlv, sctAccDatRenvenixTlsSlv, getStringDbItem(rstTmp.Item("dbrifele")))
            ' The local reader and its connection are released once the other database has answered.
            Dim rstLoc As IDataReader = rstTmp
            Dim WraLoc As DBWrapper = WraDbs
            WraDbs = DBWrapper.GetADONETWrapper(sctAccDatSlv.DatPro)
            WraDbs.ConnectionString = sctAccDatSlv.CnnStr
            ' The tabgenele argument is read from the old reader before rstTmp is reassigned,
            ' which is why the old reader may only be closed afterwards.
            rstTmp = WraDbs.ExecuteReader("SELECT * FROM """ & sctAccDatSlv.NomDb & """." & sctAccDatSlv.NomTabOpzCnf & " WHERE tabgen='" & Replace(getStringDbItem(rstTmp.Item("tabgenele")), "'", "''") & "'")
            rstLoc.Close()
            rstLoc.Dispose()
            WraLoc.Disconnect()
            WraLoc.Dispose()
            ' From here the checks apply to the reader of the followed database.
            If IsNothing(rstTmp) Then
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If
            If Not rstTmp.Read Then
                rstTmp.Close()
                rstTmp.Dispose()
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If
        End If

        ' rstTmp is now either the first row, when nothing was followed, or the row from the other
        ' database.
        sctFrmGstEdiTmp.dbRifEle = getStringDbItem(rstTmp.Item("dbrifele"))
        sctFrmGstEdiTmp.strNomTabCnfCmpEle = getStringDbItem(rstTmp.Item("tabcnfcmpele"))
        sctFrmGstEdiTmp.strNomTabCnfNod = getStringDbItem(rstTmp.Item("tabcnfnod"))
        sctFrmGstEdiTmp.strNomTabGenEle = getStringDbItem(rstTmp.Item("tabgenele"))
        sctFrmGstEdiTmp.strNomTabReaEle = getStringDbItem(rstTmp.Item("nomtabreaele"))

        'se sono in copia riga come se fosse un nuovo record, perchè devo visualizzare un record vuoto
        If staMod = "NEW" Or staMod = "CLO" Then
            Try
                If getStringDbItem(rstTmp.Item("strsqlelenew")) <> "" Then
                    sctFrmGstEdiTmp.strSqlEleSlv = getStringDbItem(rstTmp.Item("strsqlelenew"))
                Else
                    sctFrmGstEdiTmp.strSqlEleSlv = getStringDbItem(rstTmp.Item("strsqlele"))
                End If
            Catch ex As Exception
                'nel caso il campo strsqlelenew non esista, genera un'eccezione che viene intercetta qui
                sctFrmGstEdiTmp.strSqlEleSlv = getStringDbItem(rstTmp.Item("strsqlele"))
            End Try
        Else
            sctFrmGstEdiTmp.strSqlEleSlv = getStringDbItem(rstTmp.Item("strsqlele"))
        End If

        ' After a follow, sctAccDatSlv has AziGlo and RifAzi copied from the caller by
        ' loadSctAccDat, so the substitution gives the same company as without one.
        If Not sctAccDatSlv.AziGlo Then
            sctFrmGstEdiTmp.strSqlRes = Replace(getStringDbItem(rstTmp.Item("strsqlres")), "azienda", sctAccDatSlv.RifAzi.ToString, 1)
        Else
            sctFrmGstEdiTmp.strSqlRes = getStringDbItem(rstTmp.Item("strsqlres"))
        End If
        sctFrmGstEdiTmp.titFrmEle = getStringDbItem(rstTmp.Item("titfrmele"))
        sctFrmGstEdiTmp.strSqlSum = getStringDbItem(rstTmp.Item("strsqlsum"))

        ' Receives either the caller's own access data or the followed database's, matching where
        ' rstTmp was read.
        sctAccDatEleSlv = sctAccDatSlv
        stlRet = True

        rstTmp.Close()
        rstTmp.Dispose()
        WraDbs.Disconnect()
        WraDbs.Dispose()

        Return stlRet
    End Function
    ''' <summary>
    ''' Single-record counterpart of the overload above: it follows dbrifsin and tabgensin the same
    ''' way and has no staMod choice.
    ''' </summary>
    Public Function loadSctFrmGstEdiSin(ByVal sctAccDatSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatSinSlv As RENVENIX.Glb.sctAccDat, ByRef sctAccDatRenvenixTlsSlv As RENVENIX.Glb.sctAccDat, ByRef sctFrmGstEdiTmp As RENVENIX.Glb.sctFrmGstEdi, ByRef sctParCmp As RENVENIX.Glb.sctParCmp) As Boolean
        Dim rstTmp As IDataReader
        Dim WraDbs As DBWrapper
        Dim stlRet As Boolean = False

        WraDbs = DBWrapper.GetADONETWrapper(sctAccDatSlv.DatPro)
        WraDbs.ConnectionString = sctAccDatSlv.CnnStrSlv
        rstTmp = WraDbs.ExecuteReader("SELECT * FROM """ & sctAccDatSlv.NomDb & """." & sctAccDatSlv.NomTabOpzCnf & " WHERE tabgen='" & Replace(sctParCmp.strNomTabGen, "'", "''") & "'")
        If IsNothing(rstTmp) Then
            WraDbs.Disconnect()
            WraDbs.Dispose()
            Return False
        End If
        If Not rstTmp.Read Then
            WraDbs.Disconnect()
            WraDbs.Dispose()
            Return False
        End If

        sctFrmGstEdiTmp.strNomTabGen = sctParCmp.strNomTabGen
        If getStringDbItem(rstTmp.Item("dbrifsin")) <> "" And getStringDbItem(rstTmp.Item("dbrifsin")) <> sctAccDatSlv.NomDb Then
            sctAccDatSlv = loadSctAccDat(sctAccDatSlv, sctAccDatRenvenixTlsSlv, getStringDbItem(rstTmp.Item("dbrifsin")))
            ' The local reader and its connection are released once the other database has answered.
            Dim rstLoc As IDataReader = rstTmp
            Dim WraLoc As DBWrapper = WraDbs
            WraDbs = DBWrapper.GetADONETWrapper(sctAccDatSlv.DatPro)
            WraDbs.ConnectionString = sctAccDatSlv.CnnStr
            ' As in the element overload, tabgensin is read from the old reader, which must stay
            ' open until this query has run.
            rstTmp = WraDbs.ExecuteReader("SELECT * FROM """ & sctAccDatSlv.NomDb & """." & sctAccDatSlv.NomTabOpzCnf & " WHERE tabgen='" & Replace(getStringDbItem(rstTmp.Item("tabgensin")), "'", "''") & "'")
            rstLoc.Close()
            rstLoc.Dispose()
            WraLoc.Disconnect()
            WraLoc.Dispose()
            If IsNothing(rstTmp) Then
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If
            If Not rstTmp.Read Then
                rstTmp.Close()
                rstTmp.Dispose()
                WraDbs.Disconnect()
                WraDbs.Dispose()
                Return False
            End If
        End If

        sctFrmGstEdiTmp.dbRifSin = getStringDbItem(rstTmp.Item("dbrifsin"))
        sctFrmGstEdiTmp.strNomGstSin = getStringDbItem(rstTmp.Item("strnomgstsin"))
        sctFrmGstEdiTmp.strNomTabCnfCmpSin = getStringDbItem(rstTmp.Item("tabcnfcmpsin"))
        sctFrmGstEdiTmp.strNomTabGenSin = getStringDbItem(rstTmp.Item("tabgensin"))
        sctFrmGstEdiTmp.strNomTabReaSin = getStringDbItem(rstTmp.Item("nomtabreasin"))
        sctFrmGstEdiTmp.strSqlSinSlv = getStringDbItem(rstTmp.Item("strsqlsin"))
        sctFrmGstEdiTmp.titFrmSin = getStringDbItem(rstTmp.Item("titfrmsin"))
        ' Same comma split as the other single-record loader, with no trimming.
        sctFrmGstEdiTmp.strNomTabStr = Split(getStringDbItem(rstTmp.Item("strnomtabstr")), ",")
        sctFrmGstEdiTmp.visTreDat = getBoolDbItem(rstTmp.Item("vistredat"))

        ' The caller gets the access data of the database the single-record configuration was read
        ' from.
        sctAccDatSinSlv = sctAccDatSlv
        stlRet = True

        WraDbs.Disconnect()
        WraDbs.Dispose()

        Return stlRet
    End Function
End Class
