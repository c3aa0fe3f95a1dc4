' Shows, in a RENVENIXDataGrid named ndg, the records linked to a parent key, with buttons to add
' or remove links, filter the list and move rows up or down. When the container settings change,
' sctFrmGstEdiCha builds a WHERE clause from strNomCmpRifPad and strKeySel and refills the grid;
' when the data-access settings change, sctAccDatEleCha copies them onto the grid. Add and Remove
' each open a frmTabLnkM dialog holding a fresh grid, and reload the list when the dialog returns
' OK. Up and down exchange the ordering values of two adjacent rows, save both through Aggiorna,
' reload, and move the selection kept in rowSelSlv. Grid menu clicks are raised again as the
' control's own events.
Namespace BrasaRel
Public Class RENVENIXTabLnkM
    ''' <summary>
    ''' Index of the selected row. ndg_CurrentCellChanged sets it, and keySu_Click and keyGiu_Click
    ''' shift it by one so the selection follows the moved row.
    ''' </summary>
    Private rowSelSlv As Integer
    Private strSqlWhrFilSlv As String
    Private enableOrdSlv As Boolean
    ''' <summary>
    ''' Name of the ordering column, reached through nomCmpOrd. While it is empty, the up and down
    ''' handlers do nothing.
    ''' </summary>
    Private nomCmpOrdSlv As String
    Private copRecCloSlv As Boolean
    Private rifNcbSlv As RENVENIXComboBox

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' These handlers reconfigure and refill ndg whenever the container settings or the
        ' data-access settings are replaced.
        AddHandler sctFrmGstEdiChanged, AddressOf sctFrmGstEdiCha
        AddHandler sctAccDatEleChanged, AddressOf sctAccDatEleCha
    End Sub

#Region "Eventi"
    ' Evento generato dalla scelta della voce corrispondente nel menu contestuale del
    ' datagrid
    Public Event keyEdiNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato dalla scelta della voce corrispondente nel menu contestuale del
    ' datagrid
    Public Event keyCloNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato dalla scelta della voce corrispondente nel menu contestuale del
    ' datagrid
    Public Event keyEliNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato dalla scelta della voce corrispondente nel menu contestuale del
    ' datagrid
    Public Event keyNewNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato dalla scelta della voce corrispondente nel menu contestuale del
    ' datagrid
    Public Event keyFilNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato quando si clicca sul bottone per lo spostamento in su delle righe
    ' del datagrid
    Public Event keySuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato quando si clicca sul bottone per lo spostamento in giu delle righe
    ' del datagrid
    Public Event keyGiuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato dalla scelta della voce corrispondente nel menu contestuale del
    ' datagrid
    Public Event keyEdiAllNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Evento generato in corrispondenza del doppio click sul datagrid
    Public Event Ndg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region
#Region "Proprietà pubbliche"
    ' Restituisce o setta lo stato di visualizzazione dell'ultimo record nella griglia
    Public Property CopRecClo() As Boolean
        Get
            ' Passes straight through to the grid; the control keeps no copy of its own.
            Return ndg.CopRecClo
        End Get
        Set(ByVal Value As Boolean)
            ndg.CopRecClo = Value
        End Set
    End Property

    ' Espone il riferimento al dataset che contiene i record selezionabili inseribili
    ' nell'elenco
    Public Property dsEle() As DataSet
        Get
            Return ndg.dsEle
        End Get
        Set(ByVal Value As DataSet)
            ndg.dsEle = Value
        End Set
    End Property

    ' Espone la proprietà strSqlWhrFil della RENVENIXDataGrid dichiarata nel costruttore della userControl
    Public Property strSqlWhrfil() As String
        Get
            Return ndg.strSqlWhrFil
        End Get
        Set(ByVal Value As String)
            ndg.strSqlWhrFil = Value
            ' A non-empty filter repaints only the label and Panel1 with the system control
            ' colour. An empty filter repaints the control's own background instead, so labDat and
            ' Panel1 keep their current colour.
            If Value <> "" Then
                Me.labDat.BackColor = System.Drawing.SystemColors.Control
                Me.Panel1.BackColor = System.Drawing.SystemColors.Control
            Else
                Me.BackColor = System.Drawing.SystemColors.Control
            End If
        End Set
    End Property

    ' Espone la visibilità dei bottoni per lo spostamento delle righe
    Public Property EnableOrd() As Boolean
        Get
            ' Only keyGiu is read, which is enough because the setter always sets keySu and keyGiu
            ' together.
            Return Me.keyGiu.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.keySu.Visible = Value
            Me.keyGiu.Visible = Value
        End Set
    End Property

    ' Restituisce o setta il campo utilizzato per definire l'ordinamento 
    Public Property nomCmpOrd() As String
        Get
            Return nomCmpOrdSlv
        End Get
        Set(ByVal Value As String)
            nomCmpOrdSlv = Value
        End Set
    End Property


    ' Espone la proprietà enable del bottone keyRim
    Public Property keyRimEnable() As Boolean
        Get
            Return Me.keyRim.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.keyRim.Enabled = Value
        End Set
    End Property

    ' Espone la proprietà visible del bottone keyRim
    Public Property keyRimVisible() As Boolean
        Get
            Return Me.keyRim.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.keyRim.Visible = Value
        End Set
    End Property

    ' Espone la proprietà visible del bottone keyAdd
    Public Property keyAddVisible() As Boolean
        Get
            Return Me.keyAdd.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.keyAdd.Visible = Value
        End Set
    End Property

    ' Espone la proprietà enable del bottone keyAdd
    Public Property keyAddEnable() As Boolean
        Get
            Return Me.keyAdd.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.keyAdd.Enabled = Value
        End Set
    End Property

    ' Espone la proprietà visible del bottone keyFilCor
    Public Property keyFilVisible() As Boolean
        Get
            Return Me.keyFilCor.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.keyFilCor.Visible = Value
        End Set
    End Property

    ' Espone la proprietà enable del bottone keyFilCor
    Public Property keyFilEnable() As Boolean
        Get
            Return Me.keyFilCor.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.keyFilCor.Enabled = Value
        End Set
    End Property

    ' Espone la proprietà text della Label inserita nel custom control
    Public Property Testolabel() As String
        Get
            Return Me.labDat.Text
        End Get
        Set(ByVal Value As String)
            Me.labDat.Text = Value
        End Set
    End Property

    ' Espone la proprietà dimensione larghezza della Label inserita nel custom Control
    Public Property DimWLab() As Integer
        Get
            Return Me.labDat.Width
        End Get
        Set(ByVal Value As Integer)
            Me.labDat.Width = Value
            ' The control is resized to fit the label, the remove button and a 10-pixel margin.
            ' For example, a 200-pixel label and a 24-pixel keyRim give a width of 234.
            Me.Width = Me.labDat.Width + Me.keyRim.Width + 10
        End Set
    End Property

    ' Espone la proprietà dimensione Altezza della Label inserita nel custom control
    Public Property DimHLab() As Integer
        Get
            Return Me.labDat.Height
        End Get
        Set(ByVal Value As Integer)
            ' The label is never shorter than the remove button. With keyRim 24 pixels high, a
            ' value of 16 gives 24 and a value of 30 gives 30.
            If Value >= Me.keyRim.Height Then
                Me.labDat.Height = Value
            Else
                Me.labDat.Height = Me.keyRim.Height
            End If
            ' The top dock padding equals the label height, so docked content starts below the
            ' label.
            Me.DockPadding.Top = Me.labDat.Height
        End Set
    End Property

    ' Esponela proprietà TextAllign della label inserita nel custom control
    Public Property TextAllignLab() As System.Drawing.ContentAlignment
        Get
            Return Me.labDat.TextAlign
        End Get
        Set(ByVal Value As System.Drawing.ContentAlignment)
            Me.labDat.TextAlign = Value
        End Set
    End Property

    ''' <summary>
    ''' True disables add and remove and leaves the filter button unchanged. False enables add,
    ''' remove and the filter button.
    ''' </summary>
    Public Property ReaOnl() As Boolean
        Get

        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                Me.keyRimEnable = False
                Me.keyAddEnable = False

            Else
                Me.keyRimEnable = True
                Me.keyAddEnable = True

                Me.keyFilEnable = True
            End If
        End Set
    End Property

    ' Espone l'item selezionato in griglia
    Public ReadOnly Property ItemCellNdg() As Object
        Get
            Return Me.ndg.ItemCell
        End Get
    End Property

    ' Ritorna l'indice all'interno della griglia dell'ultima riga selezionata
    Public ReadOnly Property indiceRigaCorrente() As Integer
        Get
            ' Grid index of the current row. This is the index the up and down handlers use to
            ' pick the two rows they exchange.
            Return Me.ndg.CurrentRowIndex
        End Get
    End Property

    ' Espone la stringa che seleziona l'intero container associato al
    ' controllo.
    Public Property strKeySel() As String
        Get
            ' Kept in sctFrmSlv. keyRim_Click and sctFrmGstEdiCha compare strNomCmpRifPad against
            ' this key when they build the WHERE clause.
            Return sctFrmSlv.strKeySel
        End Get
        Set(ByVal Value As String)
            sctFrmSlv.strKeySel = Value
        End Set
    End Property

    ' Espone la stringa che associa effettivamente i due record.
    Public Property strKeyRecCloSel() As String
        Get
            Return sctFrmSlv.strKeyRecCloSel
        End Get
        Set(ByVal Value As String)
            sctFrmSlv.strKeyRecCloSel = Value
        End Set
    End Property

    ' Espone il nome del campo su cui viene eseguita la ref integrity.
    Public Property strNomCmpRifPad() As String
        Get
            Return sctFrmSlv.strNomCmpRifPad
        End Get
        Set(ByVal Value As String)
            sctFrmSlv.strNomCmpRifPad = Value
        End Set
    End Property

#End Region

#Region " Eventi "
    ''' <summary>
    ''' Opens a dialog in Remove mode on a new grid loaded with the records currently linked to the
    ''' selected key. The key is quoted, with inner quotes doubled.
    ''' </summary>
    Private Sub keyRim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyRim.Click
        Dim frmRimTbl As New frmTabLnkM()
        ' The restriction set just below is written on sctFrmRim, which then becomes the new
        ' grid's sctFrm.
        Dim sctFrmRim As RENVENIX.Glb.sctFrmGstEdi = sctFrmSlv
        Dim ndg As New RENVENIXDataGrid()
        Dim ds As New DataSet()
        With ndg
            .Dock = DockStyle.Fill
            .cnnStr = sctAccDatEleSlv.CnnStr
            .Dis = False
            .dsEle = ds
            ' The reference field must equal the quoted key, and any single quote inside the key
            ' is doubled. For example, key AB'1 gives field = 'AB''1'. Unlike sctFrmGstEdiCha, the
            ' field is not prefixed with the table name.
            sctFrmRim.strSqlWhrRes = sctFrmSlv.strNomCmpRifPad & " = '" & Replace(sctFrmSlv.strKeySel, "'", "''") & "'"
            .DatPro = sctAccDatEleSlv.DatPro
            .nomDb = sctAccDatEleSlv.NomDb
            .sctFrm = sctFrmRim
        End With
        ndg.Name = "ndg"
        ' The layout comes from the list (Ele) SQL and table names, but the general table name is
        ' read from the control's own grid. The rows are then loaded into ds before the dialog
        ' opens.
        ndg.ReDrawEle(ndg, ndg.sctFrm.strSqlSin, ndg.sctFrm.strNomTabReaEle, Me.ndg.sctFrm.strNomTabGenEle, ndg.sctFrm.strNomTabCnfCmpEle)
        ndg.ReFillEle(ndg.DatPro, ndg.cnnStr, ndg.sctFrm.strNomTabReaEle, ndg.sctFrm.strSqlSin, ndg.sctFrm.strSqlWhrRes, ndg.strSqlWhrFil, ndg.dsEle)
        With frmRimTbl
            .Text = "Selezionare i riferimenti da rimuovere"
            .sctAccDat = Me.sctAccDatEleSlv
            .sctFrm = Me.sctFrm
            .sctDirUte = Me.sctDirUte
            .tipoFrm = frmTabLnkM.tipFrm.Rimuovi
            .pan.Controls.Add(ndg)
        End With
        ' When the dialog is confirmed, the control's own list is reloaded so that removed links
        ' disappear.
        If frmRimTbl.ShowDialog() = DialogResult.OK Then Me.reFillNdgEle()
    End Sub

    ''' <summary>
    ''' Opens an Add-mode dialog on a fresh grid built from the single-record (Sin) SQL and tables.
    ''' The candidates are restricted to records whose reference field is NULL, meaning records not
    ''' yet linked to any parent.
    ''' </summary>
    Private Sub keyAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyAdd.Click
        Dim frmAggTbl As New frmTabLnkM()
        Dim sctFrmAgg As RENVENIX.Glb.sctFrmGstEdi = sctFrmSlv
        Dim ndg As New RENVENIXDataGrid()
        Dim ds As New DataSet()
        With ndg
            .Dock = DockStyle.Fill
            .cnnStr = sctAccDatEleSlv.CnnStr
            .Dis = False
            .dsEle = ds
            .nomDb = sctAccDatEleSlv.NomDb
            sctFrmAgg.strSqlWhrRes = sctFrmSlv.strNomCmpRifPad & " IS NULL"
            .DatPro = sctAccDatEleSlv.DatPro
            .sctFrm = sctFrmAgg
            ' NoFill is set, and only ReDrawEle follows with no ReFillEle call. The grid gets its
            ' columns here, but no rows are loaded at this point.
            .NoFill = True
        End With
        ndg.Name = "ndg"
        ndg.ReDrawEle(ndg, ndg.sctFrm.strSqlSinSlv, ndg.sctFrm.strNomTabReaSin, Me.ndg.sctFrm.strNomTabGenSin, ndg.sctFrm.strNomTabCnfCmpSin)
        With frmAggTbl
            .Text = "Selezionare i riferimenti da aggiungere"
            .sctAccDat = Me.sctAccDatEleSlv
            ' This dialog gets sctFrmSlv, whereas the Remove dialog gets Me.sctFrm.
            .sctFrm = sctFrmSlv
            .sctDirUte = Me.sctDirUte
            .tipoFrm = frmTabLnkM.tipFrm.Aggiungi
            .pan.Controls.Add(ndg)
        End With
        ' When the dialog is confirmed, the list is reloaded so that the newly linked records
        ' appear.
        If frmAggTbl.ShowDialog() = DialogResult.OK Then Me.reFillNdgEle()
    End Sub


    Private Sub keyFilCor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyFilCor.Click
        RaiseEvent keyFilNdg_Click(sender, e)
    End Sub

    Private Sub keyClo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent keyCloNdg_Click(sender, e)
    End Sub

    Private Sub keyEli_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent keyEliNdg_Click(sender, e)
    End Sub
#End Region

#Region " su "

    ''' <summary>
    ''' Moves the current row up by exchanging its ordering value with the row above. For example,
    ''' current row 2 with value 5 and row 1 with value 3 become 3 and 5. If the values are equal,
    ''' say both 4, the upper row gets 5 and the current row keeps 4. Both rows are saved to the Sin
    ''' table by idkey, then the list is reloaded with the Ele SQL. On the top row nothing is
    ''' written, but row 0 is still reselected and the event is still raised.
    ''' </summary>
    Private Sub keySu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keySu.Click
        If nomCmpOrdSlv <> "" And Me.ndg.dsEle.Tables(0).Rows.Count > 0 Then
            Dim idrSel As DataRow
            Dim idrSel1 As DataRow
            Dim val As Integer
            If Me.ndg.CurrentRowIndex > 0 Then
                idrSel = Me.ndg.dsEle.Tables(0).Rows(Me.ndg.CurrentRowIndex)
                idrSel1 = Me.ndg.dsEle.Tables(0).Rows(Me.ndg.CurrentRowIndex - 1)
                idrSel.BeginEdit()
                idrSel1.BeginEdit()
                val = CInt(idrSel1(nomCmpOrdSlv))
                If val <> CInt(idrSel(nomCmpOrdSlv)) Then
                    idrSel1(nomCmpOrdSlv) = idrSel(nomCmpOrdSlv)
                    idrSel(nomCmpOrdSlv) = val
                Else
                    idrSel1(nomCmpOrdSlv) = CInt(idrSel(nomCmpOrdSlv)) + 1
                    idrSel(nomCmpOrdSlv) = val
                End If

                idrSel.EndEdit()
                idrSel1.EndEdit()
                Me.Aggiorna(Me.ndg.sctFrm.strNomTabReaSin, CStr(idrSel1("idkey")), CType(idrSel1(nomCmpOrdSlv), Integer))
                Me.Aggiorna(Me.ndg.sctFrm.strNomTabReaSin, CStr(idrSel("idkey")), CType(idrSel(nomCmpOrdSlv), Integer))
                Me.ndg.ReFillEle(Me.ndg.DatPro, Me.ndg.cnnStr, Me.ndg.sctFrm.strNomTabReaEle, Me.ndg.sctFrm.strSqlEle, Me.ndg.sctFrm.strSqlWhrRes, Me.ndg.strSqlWhrFil, Me.ndg.dsEle)
            End If
            ' Lets pending window messages, including the grid's reload, be processed before the
            ' selection is moved.
            Application.DoEvents()
            ' The selection moves up one row to follow the moved record. It stays at row 0 when it
            ' is already there.
            If rowSelSlv > 0 Then
                Me.ndg.UnSelect(Me.ndg.CurrentRowIndex)
                rowSelSlv = rowSelSlv - 1
                Me.ndg.Select(rowSelSlv)
                Me.ndg.CurrentRowIndex = rowSelSlv
            Else
                rowSelSlv = 0
                Me.ndg.Select(rowSelSlv)
                Me.ndg.CurrentRowIndex = rowSelSlv
            End If
            RaiseEvent keySuNdg_Click(sender, e)
        End If
    End Sub
#End Region

#Region " giu "

    ''' <summary>
    ''' Mirror of keySu_Click for the row below. Different values are exchanged. With equal values,
    ''' say both 4, the lower row keeps 4 and the current row becomes 5. Nothing is written when the
    ''' current row is the last one.
    ''' </summary>
    Private Sub keyGiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyGiu.Click
        If nomCmpOrdSlv <> "" And Me.ndg.dsEle.Tables(0).Rows.Count > 0 Then
            Dim idrSel As DataRow
            Dim idrSel1 As DataRow
            Dim val As Integer
            If Me.ndg.CurrentRowIndex < Me.ndg.dsEle.Tables(0).Rows.Count - 1 Then
                idrSel = Me.ndg.dsEle.Tables(0).Rows(Me.ndg.CurrentRowIndex)
                idrSel1 = Me.ndg.dsEle.Tables(0).Rows(Me.ndg.CurrentRowIndex + 1)
                idrSel.BeginEdit()
                idrSel1.BeginEdit()
                val = CInt(idrSel1(nomCmpOrdSlv))
                If val <> CInt(idrSel(nomCmpOrdSlv)) Then
                    idrSel1(nomCmpOrdSlv) = idrSel(nomCmpOrdSlv)
                    idrSel(nomCmpOrdSlv) = val
                Else
                    idrSel1(nomCmpOrdSlv) = idrSel(nomCmpOrdSlv)
                    idrSel(nomCmpOrdSlv) = val + 1
                End If
                idrSel.EndEdit()
                idrSel1.EndEdit()
                Me.Aggiorna(Me.ndg.sctFrm.strNomTabReaSin, CStr(idrSel1("idkey")), CType(idrSel1(nomCmpOrdSlv), Integer))
                Me.Aggiorna(Me.ndg.sctFrm.strNomTabReaSin, CStr(idrSel("idkey")), CType(idrSel(nomCmpOrdSlv), Integer))
                Me.ndg.ReFillEle(Me.ndg.DatPro, Me.ndg.cnnStr, Me.ndg.sctFrm.strNomTabReaEle, Me.ndg.sctFrm.strSqlEle, Me.ndg.sctFrm.strSqlWhrRes, Me.ndg.strSqlWhrFil, Me.ndg.dsEle)
            End If
            Application.DoEvents()
            ' The selection moves down one row to follow the moved record. Once at the end, the
            ' last row is selected.
            If rowSelSlv < Me.ndg.dsEle.Tables(0).Rows.Count - 1 Then
                Me.ndg.UnSelect(Me.ndg.CurrentRowIndex)
                rowSelSlv = rowSelSlv + 1
                Me.ndg.Select(rowSelSlv)
                Me.ndg.CurrentRowIndex = rowSelSlv
            Else
                Me.ndg.Select(Me.ndg.dsEle.Tables(0).Rows.Count - 1)
                Me.ndg.CurrentRowIndex = rowSelSlv
            End If
            RaiseEvent keyGiuNdg_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The grid's context-menu "down" entry runs exactly the same code as the button.
    ''' </summary>
    Private Sub ndg_mnuGiuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuGiuNdg_Click
        Me.keyGiu_Click(sender, e)
    End Sub

#End Region

#Region " Ndg_ MnuEdi, MnuNew, MnuFil, MnuEli, MnuClo"
    ''' <summary>
    ''' The grid's context-menu "up" entry runs exactly the same code as the button.
    ''' </summary>
    Private Sub ndg_mnuSuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuSuNdg_Click
        Me.keySu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The grid menu events below are raised again unchanged as this control's public events, so
    ''' the host form handles them without needing to know about ndg.
    ''' </summary>
    Private Sub ndg_mnuEdiNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuEdiSinNdg_Click
        RaiseEvent keyEdiNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuNewNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuNewNdg_Click
        RaiseEvent keyNewNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuFilNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuFilNdg_Click
        RaiseEvent keyFilNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuEliNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuEliNdg_Click
        RaiseEvent keyEliNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuCloNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuCloNdg_Click
        RaiseEvent keyCloNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuEdiAllNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuEdiAllNdg_Click
        RaiseEvent keyEdiAllNdg_Click(sender, e)
    End Sub

    Private Sub ndg_Ndg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.Ndg_DoubleClick
        RaiseEvent Ndg_DoubleClick(sender, e)
    End Sub

    Private Sub keyTabCor_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent keyEdiNdg_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Takes on the new parent's background for both the control and the label. Nothing is done
    ''' when the control is detached and Parent is Nothing.
    ''' </summary>
    Private Sub RENVENIXDataGrid_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        If Not IsNothing(Me.Parent) Then
            Me.BackColor = Me.Parent.BackColor
            Me.labDat.BackColor = Me.Parent.BackColor
        End If
    End Sub

#End Region

#Region " ndg "
    ' Reset della variabile sul changed della cella
    Private Sub ndg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.CurrentCellChanged
        ' Keeps rowSelSlv in step with the grid and highlights the whole current row.
        Me.rowSelSlv = Me.ndg.CurrentRowIndex
        Me.ndg.Select(Me.ndg.CurrentRowIndex)
    End Sub
#End Region

#Region " sctFrmGstEidCha (Alla modifica del contenitore) "

    Private Sub sctFrmGstEdiCha()
        Try
            ' If the single-record SQL has no "selected" column, one is added right after idkey.
            ' For "SELECT idkey, nome FROM t", idkey starts at position 8. Mid(s, 1, 13) gives
            ' "SELECT idkey," and Mid(s, 13) gives ", nome FROM t", so the result is "SELECT
            ' idkey, false AS selected, nome FROM t". The test for "selected" is case-sensitive,
            ' but the search for idkey runs on a lowercased copy.
            If InStr(sctFrmSlv.strSqlSinSlv, "selected") = 0 Then
                sctFrmSlv.strSqlSinSlv = Mid(sctFrmSlv.strSqlSinSlv, 1, InStr(sctFrmSlv.strSqlSinSlv.ToLower, "idkey") + 5) & _
                                       " false AS selected" & Mid(sctFrmSlv.strSqlSinSlv, InStr(sctFrmSlv.strSqlSinSlv.ToLower, "idkey") + 5)
            End If
            ' Restricts the list to rows whose reference field, qualified with the list table
            ' name, equals the key. Quotes inside the key are doubled.
            sctFrmSlv.strSqlWhrRes = " " & sctFrmSlv.strNomTabReaEle & "." & sctFrmSlv.strNomCmpRifPad & " = '" & Replace(sctFrmSlv.strKeySel, "'", "''") & "'"
            Me.ndg.sctFrm = sctFrmSlv
            Me.ndg.fillNdg()
        Catch ex As Exception
            ' Any error is shown in a message box with its stack trace and is not passed on, so
            ' the grid may keep its previous contents.
            MsgBox(ex.Message + vbCrLf + ex.StackTrace)
        End Try

    End Sub
#End Region

#Region " AccDatCha (Alla modifica della struttura dei dati db) "

    ''' <summary>
    ''' Copies the connection string, provider, Dis flag and database name to the grid, so that
    ''' later fills and Aggiorna use the new settings.
    ''' </summary>
    Private Sub sctAccDatEleCha()
        Me.ndg.cnnStr = sctAccDatEleSlv.CnnStr
        Me.ndg.DatPro = sctAccDatEleSlv.DatPro
        Me.ndg.Dis = sctAccDatEleSlv.Dis
        Me.ndg.nomDb = sctAccDatEleSlv.NomDb
    End Sub
#End Region

#Region " reFillNdgEle "

    ''' <summary>
    ''' Reloads the rows into dsEle using the list SQL, the stored restriction and the grid's own
    ''' filter. The add and remove dialogs and the reorder handlers all rely on this same reload.
    ''' </summary>
    Public Function reFillNdgEle() As Boolean
        Me.ndg.ReFillEle(Me.ndg.DatPro, Me.ndg.cnnStr, _
                         Me.ndg.sctFrm.strNomTabReaEle, _
                         Me.ndg.sctFrm.strSqlEle, _
                         Me.ndg.sctFrm.strSqlWhrRes, Me.ndg.strSqlWhrFil, _
                         Me.ndg.dsEle)
    End Function

    ''' <summary>
    ''' Rebuilds the grid columns from the list SQL and the read, general and field-configuration
    ''' table names.
    ''' </summary>
    Public Function reDrawNdgEle() As Boolean
        Me.ndg.ReDrawEle(Me.ndg, Me.ndg.sctFrm.strSqlEle, _
                         Me.ndg.sctFrm.strNomTabReaEle, _
                         Me.ndg.sctFrm.strNomTabGenEle, _
                         Me.ndg.sctFrm.strNomTabCnfCmpEle)
    End Function
#End Region

    ''' <summary>
    ''' Runs the grid's full fill, the same call sctFrmGstEdiCha makes after a container change.
    ''' </summary>
    Public Sub fillNtl()
        Me.ndg.fillNdg()
    End Sub

#Region " Aggiornamento dell'ordinamento nel db "
    ''' <summary>
    ''' Writes one row's ordering value. It connects through the grid and returns False if
    ''' connecting fails; otherwise it returns the result of disconnecting. For tab t, ordering
    ''' field ord, val 3 and idkey k1, the statement is UPDATE "db".t SET ord=3 WHERE idkey='k1'.
    ''' The database name comes from sctAccDatSinSlv and is wrapped in double quotes, and quotes
    ''' inside idkey are doubled.
    ''' </summary>
    Private Function Aggiorna(ByVal tab As String, ByVal idkey As String, ByVal val As Integer) As Boolean
        Dim objConn As Renvenix.Dat.DBWrapper = Nothing

        If Not RENVENIX.NADDB.Functions.Connetti(Me.ndg, objConn, False) Then Return False

        objConn.ExecuteNonQuery("UPDATE " & Chr(34) & sctAccDatSinSlv.NomDb & Chr(34) & "." & tab & " SET " & Me.nomCmpOrd & "=" & CType(val, Integer) & " WHERE idkey='" & Replace(idkey, "'", "''") & "'")

        Return RENVENIX.NADDB.Functions.Disconnetti(objConn)
    End Function
#End Region

#Region " Proprieta e Metodi aggiunti "
    ''' <summary>
    ''' Reads a cell straight from the grid, with no bounds check at this level.
    ''' </summary>
    Public Function getItem(ByVal indiceRiga As Integer, ByVal indiceColonna As Integer) As Object
        Return Me.ndg.Item(indiceRiga, indiceColonna)
    End Function

    ''' <summary>
    ''' Delegates cell selection to the grid, which puts the given row and column into focus.
    ''' </summary>
    Public Sub SelezionaCella(ByVal indiceRiga As Integer, ByVal indiceColonna As Integer)
        Me.ndg.SelezionaCella(indiceRiga, indiceColonna)
    End Sub

#End Region

End Class
End Namespace
