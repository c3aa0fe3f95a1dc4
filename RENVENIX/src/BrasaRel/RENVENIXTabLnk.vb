' Wraps a data grid (ndg) in a user control with a caption label and a row of buttons. Each button
' click and each matching grid context-menu event is re-raised as one public event, so a host form
' handles both the same way. Most properties pass straight through to the grid, a button or the
' label, while the key properties pass through to sctFrmSlv. When the base class raises
' sctAccDatEleChanged, the connection values are copied onto the grid. When it raises
' sctFrmGstEdiChanged, a parent-key restriction is built and the grid is refilled using whatever
' connection values it holds at that moment.
Option Strict Off
Option Explicit On

Namespace BrasaRel
Public Class RENVENIXTabLnk
      Inherits RENVENIXUserControl
#Region "Dichiarazioni moduli "
    ''' <summary>
    ''' Row index of the grid's current cell, overwritten on every CurrentCellChanged.
    ''' </summary>
    Private rowSelSlv As Int32
    Private strSqlWhrFilSlv As String
    Private enableOrdSlv As Boolean
    ''' <summary>
    ''' Column name that Aggiorna writes the ordering value into; it is stored only and never
    ''' validated.
    ''' </summary>
    Private nomCmpOrdSlv As String
    Private copRecCloSlv As Boolean
    Private rifNcbSlv As RENVENIXComboBox
#End Region

    ''' <summary>
    ''' Each of these events is raised both by its toolbar button and by the grid's menu entry of
    ''' the same kind, so a handler must not assume which one triggered it.
    ''' </summary>
    Public Event keyEdiSinNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyEdiEleNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyEdiAllNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyCloNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyEliNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyNewNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyFilNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keySuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event keyGiuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Forwarded from the grid's own double-click event, with the grid's sender and arguments.
    ''' </summary>
    Public Event Ndg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Handlers are attached after InitializeComponent, so ndg and sctFrmSlv already exist when
        ' the base class raises either event.
        AddHandler sctFrmGstEdiChanged, AddressOf sctFrmGstEdiCha
        AddHandler sctAccDatEleChanged, AddressOf sctAccDatEleCha
    End Sub

    Public Property CopRecClo() As Boolean
        Get
            Return ndg.CopRecClo
        End Get
        Set(ByVal Val As Boolean)
            Me.ndg.CopRecClo = Val
        End Set
    End Property

    Public Property dsEle() As DataSet
        Get
            Return ndg.dsEle
        End Get
        Set(ByVal Val As DataSet)
            Me.ndg.dsEle = Val 'Nuova tecnica dei dataset
        End Set
    End Property

    Public Property strSqlWhrfil() As String
        Get
            Return Me.ndg.strSqlWhrFil
        End Get
        Set(ByVal Val As String)
            Me.ndg.strSqlWhrFil = Val

            ' A non-empty filter recolours the label and Panel1. An empty one recolours only the
            ' control itself and leaves the label and panel in their current colour.
            If Val <> "" Then
                Me.labDat.BackColor = System.Drawing.SystemColors.Control
                Me.Panel1.BackColor = System.Drawing.SystemColors.Control
            Else
                Me.BackColor = System.Drawing.SystemColors.Control
            End If

        End Set
    End Property
    Public Property EnableOrd() As Boolean
        Get
            ' Only keyGiu is read, because the setter always keeps keySu and keyGiu visible
            ' together.
            Return Me.keyGiu.Visible
        End Get
        Set(ByVal Val As Boolean)
            If Val = False Then
                Me.keySu.Visible = False
                Me.keyGiu.Visible = False
            Else
                Me.keySu.Visible = True
                Me.keyGiu.Visible = True
            End If
        End Set
    End Property
    Public Property nomCmpOrd() As String
        Get
            Return nomCmpOrdSlv
        End Get
        Set(ByVal Val As String)
            nomCmpOrdSlv = Val

        End Set
    End Property
    Public Property keyEdiSinEnable() As Boolean
        Get
            Return Me.keyEdiSin.Enabled
        End Get
        Set(ByVal Val As Boolean)
            Me.keyEdiSin.Enabled = Val
        End Set
    End Property
    Public Property keyEdiAllEnable() As Boolean
        Get
            Return Me.keyEdiAll.Enabled
        End Get
        Set(ByVal Val As Boolean)
            Me.keyEdiAll.Enabled = Val
        End Set
    End Property
    Public Property keyEdiEleEnable() As Boolean
        Get
            Return Me.keyEdiEle.Enabled
        End Get
        Set(ByVal Val As Boolean)
            Me.keyEdiEle.Enabled = Val
        End Set
    End Property
    Public Property keyEdiAllVisible() As Boolean
        Get
            Return Me.keyEdiAll.Visible
        End Get
        Set(ByVal Val As Boolean)
            Me.keyEdiAll.Visible = Val
        End Set
    End Property
    Public Property keyEdiEleVisible() As Boolean
        Get
            Return Me.keyEdiEle.Visible
        End Get
        Set(ByVal Val As Boolean)
            Me.keyEdiEle.Visible = Val
        End Set
    End Property

    Public Property keyEdiSinVisible() As Boolean
        Get
            Return Me.keyEdiSin.Visible
        End Get
        Set(ByVal Val As Boolean)
            Me.keyEdiSin.Visible = Val
        End Set
    End Property
    Public Property keyNewVisible() As Boolean
        Get
            Return Me.keyNewCor.Visible
        End Get
        Set(ByVal Val As Boolean)
            Me.keyNewCor.Visible = Val
        End Set
    End Property

    Public Property keyNewEnable() As Boolean
        Get
            Return Me.keyNewCor.Enabled
        End Get
        Set(ByVal Val As Boolean)
            Me.keyNewCor.Enabled = Val
        End Set
    End Property
    Public Property keyFilVisible() As Boolean
        Get
            Return Me.keyFilCor.Visible
        End Get
        Set(ByVal Val As Boolean)
            Me.keyFilCor.Visible = Val
        End Set
    End Property

    Public Property keyFilEnable() As Boolean
        Get
            Return Me.keyFilCor.Enabled
        End Get
        Set(ByVal Val As Boolean)
            Me.keyFilCor.Enabled = Val
        End Set
    End Property

    Public Property Testolabel() As String
        Get
            Return Me.labDat.Text
        End Get
        Set(ByVal Val As String)
            Me.labDat.Text = Val
        End Set
    End Property

    Public Property DimWLab() As Integer
        Get
            Return Me.labDat.Width
        End Get
        Set(ByVal Val As Integer)
            Me.labDat.Width = Val
            ' The control is resized to fit the label plus one button and a 10-pixel margin; for
            ' example, a label of 200 and a button of 24 give a width of 234.
            Me.Width = Me.labDat.Width + Me.keyEdiSin.Width + 10
        End Set
    End Property
    Public Property DimHLab() As Integer
        Get
            Return Me.labDat.Height
        End Get
        Set(ByVal Val As Integer)
            ' The label is never shorter than a button. For example, with a button height of 23, a
            ' request of 15 gives 23 and a request of 30 gives 30.
            If Val >= Me.keyEdiSin.Height Then
                Me.labDat.Height = Val
            Else
                Me.labDat.Height = Me.keyEdiSin.Height
            End If
            ' The top padding equals the label height, so docked children start just below the
            ' caption.
            Me.DockPadding.Top = Me.labDat.Height
        End Set
    End Property
    Public Property TextAllignLab() As System.Drawing.ContentAlignment
        Get
            Return Me.labDat.TextAlign
        End Get
        Set(ByVal Val As System.Drawing.ContentAlignment)
            Me.labDat.TextAlign = Val
        End Set
    End Property

    Public Property ReaOnl() As Boolean
        Get
            ' Nothing converts to the Boolean default, so this getter reads False whatever was
            ' last assigned.
            Return Nothing
        End Get
        Set(ByVal Val As Boolean)
            ' True disables the three edit buttons and the new button but leaves the filter
            ' button's state untouched. False enables all of them, including the filter button.
            If Val Then
                Me.keyEdiSin.Enabled = False
                Me.keyEdiAll.Enabled = False
                Me.keyEdiEle.Enabled = False
                Me.keyNewEnable = False
            Else
                Me.keyEdiSin.Enabled = True
                Me.keyEdiAll.Enabled = True
                Me.keyEdiEle.Enabled = True
                Me.keyNewEnable = True
                Me.keyFilEnable = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Passes through the grid's ItemCell value unchanged.
    ''' </summary>
    Public ReadOnly Property ItemCellNdg() As Object
        Get
            Return ndg.ItemCell
        End Get
    End Property
    Public ReadOnly Property indiceRigaCorrente() As Integer
        Get
            Return ndg.CurrentRowIndex
        End Get
    End Property

#Region "Proprieta' che modificano le proprieta' equivalenti del form dati associato"
    ''' <summary>
    ''' sctFrmGstEdiCha reads strKeySel and strNomCmpRifPad from this same object to build the
    ''' grid's restriction clause.
    ''' </summary>
    Public Property strKeySel() As String
        Get
            Return Me.sctFrmSlv.strKeySel
        End Get
        Set(ByVal Val As String)
            Me.sctFrmSlv.strKeySel = Val
        End Set
    End Property
    Public Property strKeyRecCloSel() As String
        Get
            Return Me.sctFrmSlv.strKeyRecCloSel
        End Get
        Set(ByVal Val As String)
            Me.sctFrmSlv.strKeyRecCloSel = Val
        End Set
    End Property

    Public Property strNomCmpRifPad() As String
        Get
            Return Me.sctFrmSlv.strNomCmpRifPad
        End Get
        Set(ByVal Val As String)
            Me.sctFrmSlv.strNomCmpRifPad = Val
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Gives direct access to the inner grid, which bypasses every wrapper property on this
    ''' control.
    ''' </summary>
    Public ReadOnly Property DataGrid() As System.Windows.Forms.DataGrid
        Get
            Return Me.ndg
        End Get
    End Property

#Region "Eventi associati a oggetti standard del controllo"

    ''' <summary>
    ''' Each click is re-raised with the original sender, so subscribers receive the button rather
    ''' than this control.
    ''' </summary>
    Private Sub keyEdiSin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyEdiSin.Click
        RaiseEvent keyEdiSinNdg_Click(sender, e)
    End Sub

    Private Sub keyEdiAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyEdiAll.Click
        RaiseEvent keyEdiAllNdg_Click(sender, e)
    End Sub
    Private Sub keyEdiEle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyEdiEle.Click
        RaiseEvent keyEdiEleNdg_Click(sender, e)
    End Sub

    Private Sub keyNewCor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyNewCor.Click
        RaiseEvent keyNewNdg_Click(sender, e)
    End Sub

    Private Sub keyFilCor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyFilCor.Click
        RaiseEvent keyFilNdg_Click(sender, e)
    End Sub
    Private Sub keyClo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyClo.Click
        RaiseEvent keyCloNdg_Click(sender, e)
    End Sub

    Private Sub keyEli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyEli.Click
        RaiseEvent keyEliNdg_Click(sender, e)
    End Sub

    Private Sub keySu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keySu.Click
        RaiseEvent keySuNdg_Click(sender, e)
    End Sub

    Private Sub keyGiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyGiu.Click
        RaiseEvent keyGiuNdg_Click(sender, e)
    End Sub

#End Region

#Region "Funzioni ricavate dal controllo RenvenixDataGrid"

    ''' <summary>
    ''' Grid menu entries map onto the same public events as the buttons. The single-edit menu event
    ''' mnuEdiSinNdg is handled by the method named ndg_mnuEdiNdg_Click.
    ''' </summary>
    Private Sub ndg_mnuGiuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuGiuNdg_Click
        RaiseEvent keyGiuNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuSuNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuSuNdg_Click
        RaiseEvent keySuNdg_Click(sender, e)
    End Sub

    Private Sub ndg_mnuEdiNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuEdiSinNdg_Click
        RaiseEvent keyEdiSinNdg_Click(sender, e)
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

    Private Sub ndg_mnuEdiEleNdg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.mnuEdiEleNdg_Click
        RaiseEvent keyEdiEleNdg_Click(sender, e)
    End Sub

    Private Sub ndg_Ndg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.Ndg_DoubleClick
        RaiseEvent Ndg_DoubleClick(sender, e)
    End Sub

    Private Sub ndg_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles ndg.Navigate
    End Sub

#End Region

    Private Sub RENVENIXDataGrid_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        ' The parent's background is copied onto the control and its label only while a parent
        ' exists. Removing the control from its parent changes nothing.
        If Not IsNothing(Me.Parent) Then
            Me.BackColor = Me.Parent.BackColor
            Me.labDat.BackColor = Me.Parent.BackColor
        End If
    End Sub

    Private Sub ndg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndg.CurrentCellChanged
        ' The row index is stored and then the whole row is selected, so clicking any cell
        ' highlights its entire row.
        Me.rowSelSlv = ndg.CurrentRowIndex
        Me.ndg.Select(ndg.CurrentRowIndex)
    End Sub

    ''' <summary>
    ''' The grid's own provider, connection, table name, SQL, restriction, filter and dataset are
    ''' fed back into ReFillEle, so the grid reloads with its current settings.
    ''' </summary>
    Public Function reFillNdgEle() As Boolean
        Me.ndg.ReFillEle(Me.ndg.DatPro, Me.ndg.cnnStr, Me.ndg.sctFrm.strNomTabReaEle, _
        Me.ndg.sctFrm.strSqlEle, Me.ndg.sctFrm.strSqlWhrRes, Me.ndg.strSqlWhrFil, Me.ndg.dsEle)
    End Function

    Public Function reDrawNdgEle() As Boolean
        ' Calls ReDrawEle with the grid itself and the element SQL and table names taken from the
        ' settings object attached to it.
        Me.ndg.ReDrawEle(Me.ndg, Me.ndg.sctFrm.strSqlEle, _
        Me.ndg.sctFrm.strNomTabReaEle, Me.ndg.sctFrm.strNomTabGenEle, _
        Me.ndg.sctFrm.strNomTabCnfCmpEle)
    End Function

    Public Sub fillNtl()
        ndg.fillNdg()
    End Sub

    ''' <summary>
    ''' Writes val into the nomCmpOrd column of the row whose idkey matches. It returns False if
    ''' Connetti fails, and otherwise returns what Disconnetti returns.
    ''' </summary>
    Private Function Aggiorna(ByVal tab As String, ByVal idkey As String, ByVal val As Integer) As Boolean
        Dim dbWrp As Renvenix.Dat.DBWrapper
        If Not NADDB.Functions.Connetti(Me.ndg, dbWrp, False) Then Return False

        ' Only idkey has its single quotes doubled; the database, table and column names are
        ' concatenated as given. For example, nomDb "db", tab "righe", nomCmpOrd "ord", val 3 and
        ' idkey "A'1" produce UPDATE "db".righe SET ord=3 WHERE idkey='A''1'.
        dbWrp.ExecuteNonQuery("UPDATE """ & ndg.nomDb & """." & tab & " SET " & Me.nomCmpOrd & "=" & val & " WHERE idkey='" & Replace(idkey, "'", "''") & "'")

        Return NADDB.Functions.Disconnetti(dbWrp)
    End Function

    Public Function getItem(ByVal indiceRiga As Integer, ByVal indiceColonna As Integer) As Object
        ' Row and column indexes go straight to the grid's indexer, so any range check is left to
        ' the grid.
        Return Me.ndg.Item(indiceRiga, indiceColonna)
    End Function

    Public Sub SelezionaCella(ByVal indiceRiga As Integer, ByVal indiceColonna As Integer)
        ' Delegates cell selection to the grid's own SelezionaCella.
        ndg.SelezionaCella(indiceRiga, indiceColonna)
    End Sub

    Private Sub sctFrmGstEdiCha()
        ' Builds a clause that limits rows to the selected parent key, with quotes in the key
        ' doubled. For example, table "righe", column "idPad" and key "K'7" give " righe.idPad =
        ' 'K''7'".
        Me.sctFrmSlv.strSqlWhrRes = " " & Me.sctFrmSlv.strNomTabReaEle & "." & Me.sctFrmSlv.strNomCmpRifPad & " = '" & Replace(Me.sctFrmSlv.strKeySel, "'", "''") & "'"
        ' The settings object is assigned to the grid before fillNdg, so the refill uses the new
        ' restriction.
        Me.ndg.sctFrm = Me.sctFrmSlv
        Me.ndg.fillNdg()
    End Sub
    Private Sub sctAccDatEleCha()
        ' Copies the connection string, provider, Dis and database name onto the grid; nomDb is
        ' also the database name that Aggiorna puts in its UPDATE.
        Me.ndg.cnnStr = Me.sctAccDatEleSlv.CnnStr
        Me.ndg.DatPro = Me.sctAccDatEleSlv.DatPro
        Me.ndg.Dis = Me.sctAccDatEleSlv.Dis
        Me.ndg.nomDb = Me.sctAccDatEleSlv.NomDb

    End Sub


End Class
End Namespace
