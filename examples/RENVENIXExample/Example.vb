''' <summary>
''' Esempio della libreria: RENVENIXExample &lt;Nome&gt; ospita il controllo indicato su un form
''' semplice o chiama la finestra di dialogo indicata.
''' </summary>
Module Example
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Select Case If(args.Length > 0, args(0), "")
            ' Dialoghi e verifiche (D, U)
            Case "MsgBox"
                Dim dlg As New RENVENIX.RENVENIXDialog.Dialog
                dlg.RENVENIXMsgBox("Messaggio di prova della libreria.", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OnlyOk, True, _
                                   "RENVENIXExample", New RENVENIX.RENVENIXRisorse.ScegliRisorse().scegliIcona(RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf), False, Nothing)
            ' Campi (F)

            ' Dati e controlli sui dati (T, C)
            Case "ComboBox"
                Dim ncb As New RENVENIX.BrasaRel.RENVENIXComboBox With {.Dock = DockStyle.Top, .dsEle = New DataSet, .ValueMemberCb = "idkey", .ColumnsDisplayMembers = "articolo"}
                OspitaDati(ncb, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
            Case "DataGrid"
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio(), accEle As RENVENIX.Glb.sctAccDat = Nothing
                Dim frm As New RENVENIX.Glb.sctFrmGstEdi
                Call New RENVENIX.clsLoaSctDat().loadSctFrmGstEdiEle(acc, accEle, acc, frm, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
                Dim ndg As New RENVENIX.BrasaRel.RENVENIXDataGrid With {.Dock = DockStyle.Fill, .DatPro = accEle.DatPro, .cnnStr = accEle.CnnStr, _
                                                                       .nomDb = accEle.NomDb, .dsEle = New DataSet, .sctFrm = frm}
                ndg.fillNdg()
                Ospita(ndg)
            Case "PanRch"
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio(), accEle As RENVENIX.Glb.sctAccDat = Nothing
                Dim frm As New RENVENIX.Glb.sctFrmGstEdi
                Call New RENVENIX.clsLoaSctDat().loadSctFrmGstEdiEle(acc, accEle, acc, frm, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
                Dim rch As New RENVENIX.BrasaRel.RENVENIXPanRch With {.Dock = DockStyle.Left, .Width = 240, .sctAccDat = accEle, .sctFrm = frm, .strSqlEleOri = frm.strSqlEle}
                Ospita(rch)
            Case "TabLnk"
                Dim tab As New RENVENIX.BrasaRel.RENVENIXTabLnk With {.Dock = DockStyle.Fill, .dsEle = New DataSet, .strKeySel = "1", .strNomCmpRifPad = "idpad"}
                OspitaDati(tab, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
            Case "TabLnkM"
                Dim tab As New RENVENIX.BrasaRel.RENVENIXTabLnkM With {.Dock = DockStyle.Fill, .dsEle = New DataSet, .strKeySel = "1", .strNomCmpRifPad = "idpad", .nomCmpOrd = "ord"}
                OspitaDati(tab, New RENVENIX.Glb.sctParCmp With {.strNomTabGen = "righe", .dbRif = "public"})
            Case "TreeData"
                Dim acc As RENVENIX.Glb.sctAccDat = AccessoDatiEsempio()
                acc.NomFilSrv = "tmp"          ' archivio in \\tmp\renvenix\<radice> (/tmp/renvenix sotto Mono con MONO_IOMAP=all)
                acc.PthLav = "\renvenix"
                Dim tre As New RENVENIX.Tree.RENVENIXTreeData With {.Dock = DockStyle.Fill, .sctAccDat = acc, .sctAccDatRenvenixTls = acc, .NomTabPri = "ordini", _
                                                                   .NomTabCnfNod = "tabcnfnod", .StaMod = "MOD", .Radice = "1"}
                Ospita(tre)

            ' Componenti esterni (H)

            Case Else
                Console.WriteLine("Uso: RENVENIXExample <Nome>   (i nomi sono nel README)")
        End Select
    End Sub

    ''' <summary>
    ''' Mostra il controllo su un form semplice.
    ''' </summary>
    Private Sub Ospita(ByVal ctl As Control, Optional ByVal larghezza As Integer = 500, Optional ByVal altezza As Integer = 400)
        Dim frm As New Form With {.Text = ctl.GetType.Name, .Width = larghezza, .Height = altezza}
        frm.Controls.Add(ctl)
        Application.Run(frm)
    End Sub

    ''' <summary>
    ''' Accesso ai dati dell'esempio: server, utente e password da RENVENIX_PG_HOST, _USER, _PASSWORD,
    ''' database da RENVENIX_PG_DB (predefiniti 127.0.0.1, postgres, postgres, iss5renvenix); schema public,
    ''' configurazione in opzcnf.
    ''' </summary>
    Private Function AccessoDatiEsempio() As RENVENIX.Glb.sctAccDat
        Dim acc As New RENVENIX.Glb.sctAccDat
        acc.DatPro = "PostgreSQL"
        acc.NomUte = If(Environment.GetEnvironmentVariable("RENVENIX_PG_USER"), "postgres")
        acc.PasUte = If(Environment.GetEnvironmentVariable("RENVENIX_PG_PASSWORD"), "postgres")
        acc.CnnStr = "Host=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_HOST"), "127.0.0.1") & _
                     ";Database=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_DB"), "iss5renvenix") & ";"
        acc.NomDb = "public"
        acc.NomTabOpzCnf = "opzcnf"
        acc.NomPc = Environment.MachineName
        Return acc
    End Function

    ''' <summary>
    ''' Ospita un controllo dei dati dopo avergli dato l'accesso ai dati e la tabella da mostrare.
    ''' </summary>
    Private Sub OspitaDati(ByVal ctl As RENVENIX.BrasaRel.RENVENIXUserControl, ByVal par As RENVENIX.Glb.sctParCmp)
        ctl.sctAccDat = AccessoDatiEsempio()
        ctl.sctAccDatRenvenixTls = ctl.sctAccDat
        ctl.sctParCmp = par
        Ospita(ctl)
    End Sub
End Module
