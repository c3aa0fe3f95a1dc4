Imports System.ComponentModel
Imports System.Drawing
Imports EbComboBox
Imports RENVENIX.RENVENIXButtons
Imports RENVENIX.NADDB
Imports System.Windows.Forms
Imports System.Data


Namespace BrasaRel
    Public Class RENVENIXComboBox
        ''' <summary>
        ''' Not read anywhere in this class.
        ''' </summary>
        Dim IndSlv As Integer = -1
        Dim AggFor As Boolean
        Dim dsEleSlv As DataSet
        Dim CmpSceltaVisSlv As String
        Dim labTitSlv As String
        Dim ImgSlv As Boolean
        Dim StrSqlCmpVisSlv As String
        Dim valMemSlv As String
        Dim tipLabSlv As TipLab
        ''' <summary>
        ''' Comma-separated column list. Fill and Refill split it into the inner combo's
        ''' DisplayMembers on every load, even when it is empty.
        ''' </summary>
        Dim colDisMemSlv As String = ""
        Dim colWSlv As String
        Dim objSelCb As Object = ""
        ''' <summary>
        ''' Set only by the Boolean constructor. It is passed to GetDataSet on every load, and
        ''' cbEleCor_DropDown reads it to decide whether to remove the last row of the bound table.
        ''' </summary>
        Dim firstNull As Boolean = False
        ''' <summary>
        ''' Becomes True once cbEleCor_DropDown has removed the last row. A load that returns rows
        ''' resets it to False, so that removal happens once per load.
        ''' </summary>
        Dim delLasRow As Boolean = False
        ''' <summary>
        ''' Full WHERE condition that parseStrSql inserts into the query. It joins the condition
        ''' given to StrSqlWhrFil and the concrete Filtro1 condition with AND.
        ''' </summary>
        Dim strSqlWhrFilSlv As String
        Dim StrSqlResSlv As String
        Dim tbTmpReaOnl As RENVENIXTextBoxExt
        ''' <summary>
        ''' Stays False until the drop-down list first opens, then stays True. From then on, every
        ''' selection change also raises Ncb_SelectedIndexChangedDrop.
        ''' </summary>
        Dim enableSelecIndexDrop As Boolean
        ''' <summary>
        ''' Last non-empty value given to Filtro1_Value. A null or empty assignment does not clear
        ''' it.
        ''' </summary>
        Dim fil1ValSlv As String
        ''' <summary>
        ''' Filter template set by the first non-empty assignment to Filtro1_SQL. The text valfil1
        ''' inside it is replaced by the current Filtro1 value.
        ''' </summary>
        Dim fil1SqlSlv As String
        ''' <summary>
        ''' The condition last passed to StrSqlWhrFil, without the Filtro1 part. It is kept so that
        ''' Filtro1_SQL can rebuild the combined clause when the filter value changes.
        ''' </summary>
        Dim strFilSqlOri As String
        Dim sqlTabLnkColSlv As String
        Dim caricamento_effettuato As Boolean = False

        Public Sub New()
            MyBase.New()
            'This call is required by the Windows Form Designer.
            Me.InitializeComponent()
            'Add any initialization after the InitializeComponent() call
            Dim g As Graphics = CreateGraphics()
            ' Font size is 792 divided by the horizontal DPI, so it shrinks as DPI grows. At 96
            ' DPI it is 8.25; at 120 DPI it is 6.6.
            Dim dpi As Single = 792 / g.DpiX
            g.Dispose()
            MyBase.Font = New Font(MyBase.Font.ToString, dpi, FontStyle.Regular)
            ' The setter stores the empty string and skips the split, so the inner combo's display
            ' columns stay as the designer left them.
            ColumnsDisplayMembers = ""

        End Sub

        Public Sub New(ByVal val As Boolean)
            MyBase.New()
            'This call is required by the Windows Form Designer.
            Me.InitializeComponent()
            'Add any initialization after the InitializeComponent() call
            firstNull = val
            Dim g As Graphics = CreateGraphics()
            Dim dpi As Single = 792 / g.DpiX
            g.Dispose()
            MyBase.Font = New Font(MyBase.Font.ToString, dpi, FontStyle.Regular)
            ColumnsDisplayMembers = ""

        End Sub

        Public Event keyModSin_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event keyModEle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event keyModTut_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event keyNewNcb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event keyFilNcb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ''' <summary>
        ''' Raised on every selection change of the inner combo, including changes caused by data
        ''' binding during a load.
        ''' </summary>
        Public Event Ncb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ''' <summary>
        ''' Raised together with Ncb_SelectedIndexChanged, but only once the list has been dropped
        ''' down at least once.
        ''' </summary>
        Public Event Ncb_SelectedIndexChangedDrop(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event Ncb_EndFill(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event Ncb_Focus(ByVal e As System.EventArgs)

        Public Enum TipLab
            lab_Ori = 0
            lab_Ver = 1
        End Enum
#Region "Properies Pubbliche"
        Public Property dsEle() As DataSet
            Get
                Return dsEleSlv
            End Get
            Set(ByVal Val As DataSet)
                dsEleSlv = Val
            End Set
        End Property
        Public Property CmpSceltaVis() As String
            Get
                Return CmpSceltaVisSlv
            End Get
            Set(ByVal Val As String)
                CmpSceltaVisSlv = Val
            End Set
        End Property
        ''' <summary>
        ''' The getter returns the stored value, not the resulting SQL.
        ''' </summary>
        Public Property Filtro1_Value() As Object
            Get
                Return fil1ValSlv
            End Get
            Set(ByVal Val As Object)
                ' A null value does not touch fil1ValSlv. It only replaces the active condition
                ' with an always-false one, provided a template exists, so the reload returns no
                ' rows.
                If IsDBNull(Val) Or IsNothing(Val) Then
                    If fil1SqlSlv <> "" Then
                        Filtro1_SQL = " false=true "
                    End If
                ElseIf CStr(Val) <> "" Then
                    fil1ValSlv = CStr(Val)
                    ' Substitutes the value into the template. With template "cod = 'valfil1'" and
                    ' value 7, the condition becomes "cod = '7'". The Filtro1_SQL setter then
                    ' reloads the list.
                    Filtro1_SQL = fil1SqlSlv.Replace("valfil1", fil1ValSlv)
                Else
                    If fil1SqlSlv <> "" Then
                        Filtro1_SQL = " false=true "
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' The getter returns the template, not the combined clause. Fill skips loading whenever
        ''' this is non-empty, so a filtered combo is filled only through the Filtro1 path or
        ''' fillNcb.
        ''' </summary>
        Public Property Filtro1_SQL() As String
            Get
                Return fil1SqlSlv
            End Get
            Set(ByVal Val As String)
                ' Only the first non-empty assignment becomes the template. Later assignments,
                ' including those made by Filtro1_Value, are concrete conditions and leave the
                ' template unchanged.
                If fil1SqlSlv = "" Then
                    fil1SqlSlv = Val
                End If
                ' No reload happens until a filter value has been given once. Before that, setting
                ' the template only stores it.
                If fil1ValSlv <> "" Then
                    If strFilSqlOri <> "" Then
                        strSqlWhrFilSlv = strFilSqlOri & " AND " & Val
                    Else
                        strSqlWhrFilSlv = Val
                    End If
                    ' Reloads with the new condition and then tries to reselect the item that was
                    ' selected before.
                    Call fillNcb(cbEleCor.SelectedValue)
                End If

            End Set
        End Property
        Public Property keyEnable() As Boolean
            Get
                ' Shares its state with ReaOnl, which reports read-only whenever this button is
                ' disabled.
                Return keyModTut.Enabled
            End Get
            Set(ByVal Value As Boolean)
                keyModTut.Enabled = Value
            End Set
        End Property

        Public Property keyEdiVisible() As Boolean
            Get
                Return keyModTut.Visible
            End Get
            Set(ByVal Value As Boolean)
                keyModTut.Visible = Value
            End Set
        End Property
        Public Property keyNewVisible() As Boolean
            Get
                Return keyNewCor.Visible
            End Get
            Set(ByVal Value As Boolean)
                keyNewCor.Visible = Value
            End Set
        End Property
        Public Property keyNewEnable() As Boolean
            Get
                Return keyNewCor.Enabled
            End Get
            Set(ByVal Value As Boolean)
                keyNewCor.Enabled = Value
            End Set
        End Property
        Public Property keyFilVisible() As Boolean
            Get
                Return keyFilCor.Visible
            End Get
            Set(ByVal Value As Boolean)
                keyFilCor.Visible = Value
            End Set
        End Property
        Public Property keyFilEnable() As Boolean
            Get
                Return keyFilCor.Enabled
            End Get
            Set(ByVal Value As Boolean)
                keyFilCor.Enabled = Value
            End Set
        End Property

        ''' <summary>
        ''' Only the family text of the given font is used. The size comes from the same DPI formula
        ''' as the constructor, and the style is always Regular.
        ''' </summary>
        Public Property FontCb() As Font
            Get
                Return cbEleCor.Font
            End Get
            Set(ByVal Value As Font)
                Dim g As Graphics
                If Not IsNothing(Value) Then
                    'Creo il font con la dpi del pc su cui gira il programma
                    g = CreateGraphics()
                    Dim dpi As Single = 792 / g.DpiX
                    g.Dispose()
                    cbEleCor.Font = New Font(Value.ToString, dpi, FontStyle.Regular)
                End If
            End Set
        End Property
        Public Property StrSqlCmpVis() As String
            Get
                Return StrSqlCmpVisSlv
            End Get
            Set(ByVal Val As String)
                StrSqlCmpVisSlv = Val
            End Set
        End Property
        ''' <summary>
        ''' Empty assignments are ignored, so the last non-empty value is kept. parseStrSql takes
        ''' its extra restriction from sctFrmSlv instead of this field.
        ''' </summary>
        Public Property StrSqlRes() As String
            Get
                Return StrSqlResSlv
            End Get
            Set(ByVal Val As String)
                If Val <> "" Then
                    StrSqlResSlv = Val
                End If
            End Set
        End Property
        ''' <summary>
        ''' The getter returns the combined clause, and Fill and Refill test it to decide whether to
        ''' colour the control.
        ''' </summary>
        Public Property StrSqlWhrFil() As String
            Get
                Return strSqlWhrFilSlv
            End Get
            Set(ByVal Val As String)
                If fil1SqlSlv <> "" Then
                    If Val <> "" Then
                        ' With condition "a=1", template "b=valfil1" and value 5, the stored
                        ' clause becomes "a=1 AND b=5".
                        strSqlWhrFilSlv = Val & " AND " & fil1SqlSlv.Replace("valfil1", fil1ValSlv)
                    Else
                        strSqlWhrFilSlv = fil1SqlSlv.Replace("valfil1", fil1ValSlv)
                    End If
                Else
                    strSqlWhrFilSlv = Val
                End If
                strFilSqlOri = Val
            End Set
        End Property
        Public Property ValueMemberCb() As String
            Get
                Return valMemSlv
            End Get
            Set(ByVal Val As String)
                ' An empty name falls back to idkey, which Fill and Refill then bind as the value
                ' member.
                If Val <> "" Then
                    valMemSlv = Val
                Else : valMemSlv = "idkey"
                End If
            End Set
        End Property

        Public ReadOnly Property SelectedItemCollection() As Specialized.NameValueCollection
            Get
                Return cbEleCor.SelectedItemCollection
            End Get
        End Property

        Public Property ColumnsDisplayMembers() As String
            Get
                ' Returns Nothing while the inner combo has no display columns, even if a string
                ' was stored.
                If cbEleCor.DisplayMembers.Length < 1 Then
                    Return Nothing
                Else : Return colDisMemSlv
                End If

            End Get
            Set(ByVal Val As String)
                colDisMemSlv = Val
                If colDisMemSlv <> "" Then
                    cbEleCor.DisplayMembers = Split(colDisMemSlv, ",")
                End If
            End Set
        End Property
        Public Property SelectedBackColor() As Color
            Get
                Return cbEleCor.SelectedBackColor
            End Get
            Set(ByVal Val As Color)
                cbEleCor.SelectedBackColor = Val
            End Set
        End Property
        ''' <summary>
        ''' Takes a comma-separated list of integer pixel widths, one per displayed column. "50,120"
        ''' becomes {50, 120}. A non-numeric entry makes CInt throw. An empty string leaves the
        ''' current widths unchanged.
        ''' </summary>
        Public Property ColumnWidth() As String
            Get
                Return colWSlv
            End Get
            Set(ByVal Val As String)
                colWSlv = Val
                If colWSlv <> "" Then
                    Dim j(Split(colWSlv, ",").Length - 1) As Integer
                    Dim cont As Integer
                    For cont = 0 To j.Length - 1
                        j(cont) = CInt(Split(colWSlv, ",")(cont))
                    Next
                    cbEleCor.ColumnsWidth = j
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same behaviour as SelectedValue; both pass straight through to the inner combo.
        ''' </summary>
        Public Property SelVal() As Object
            Get
                Return cbEleCor.SelectedValue
            End Get
            Set(ByVal Val As Object)
                cbEleCor.SelectedValue = Val
            End Set
        End Property
        Public Property SelectedValue() As Object
            Get
                Return cbEleCor.SelectedValue
            End Get
            Set(ByVal Val As Object)
                cbEleCor.SelectedValue = Val
            End Set
        End Property
        Public Property SelIndex() As Integer
            Get
                Return cbEleCor.SelectedIndex
            End Get
            Set(ByVal Val As Integer)
                cbEleCor.SelectedIndex = Val
            End Set
        End Property
        Public Property Label() As String
            Get
                Return labTitSlv
            End Get
            Set(ByVal Val As String)
                labTitSlv = Val
            End Set
        End Property
        ''' <summary>
        ''' Acts only when the value actually changes. When switched on, it adds a picture box and
        ''' an error label that fill the control, and stores them in the Tags of the combo and the
        ''' caption.
        ''' </summary>
        Public Property VisImg() As Boolean
            Get
                Return ImgSlv
            End Get
            Set(ByVal Val As Boolean)
                If ImgSlv <> Val Then
                    ImgSlv = Val
                    If Val Then
                        Dim piDis As New PictureBox
                        Dim labErr As New Label

                        piDis.Left = Me.Width - labDat.Width
                        piDis.Top = Me.Height - cbEleCor.Height
                        piDis.Dock = DockStyle.Fill
                        piDis.BorderStyle = BorderStyle.Fixed3D
                        Me.Controls.Add(piDis)
                        cbEleCor.Tag = piDis
                        cbEleCor.SendToBack()
                        labDat.SendToBack()
                        With labErr
                            .Left = piDis.Left
                            .Top = piDis.Top
                            .Width = piDis.Width
                            .Height = piDis.Height
                            .Dock = DockStyle.Fill
                            ' The error caption and its tooltip are fixed Italian text.
                            .Text = "ERRORE !"
                            .BorderStyle = BorderStyle.Fixed3D
                            .SendToBack()
                            .TextAlign = ContentAlignment.MiddleCenter
                        End With
                        labDat.Tag = labErr
                        tltIta.SetToolTip(labErr, "Impossibile caricare il file!")
                        Me.Controls.Add(labErr)
                    Else
                        ' Switching off clears only the Tag references. The picture box and label
                        ' added earlier stay in Controls.
                        cbEleCor.Tag = Nothing
                        labDat.Tag = Nothing
                    End If
                End If
            End Set
        End Property
        Public Property Testo() As String
            Get
                Return Me.cbEleCor.Text
            End Get
            Set(ByVal Value As String)
                Me.cbEleCor.Text = Value
            End Set
        End Property
        Public Property Testolabel() As String
            Get
                Return Me.labDat.Text
            End Get
            Set(ByVal Value As String)
                Me.labDat.Text = Value
            End Set
        End Property
        ''' <summary>
        ''' Width changes apply only when the caption is beside the combo. The stored width gets 10
        ''' extra pixels, so setting 80 gives 90.
        ''' </summary>
        Public Property DimWLab() As Integer
            Get
                Return labDat.Width
            End Get
            Set(ByVal Val As Integer)
                If tipLabSlv = TipLab.lab_Ori Then
                    labDat.Width = Val + 10
                End If
            End Set
        End Property
        ''' <summary>
        ''' Height changes apply only when the caption is above the combo. The top padding is set to
        ''' the same height so that docked children start below the caption.
        ''' </summary>
        Public Property DimHLab() As Integer
            Get
                Return labDat.Height
            End Get
            Set(ByVal Val As Integer)
                If tipLabSlv = TipLab.lab_Ver Then
                    labDat.Height = Val
                    DockPadding.Top = labDat.Height
                End If
            End Set
        End Property
        Public Property DropDownW() As Integer
            Get
                Return cbEleCor.DropDownWidth
            End Get
            Set(ByVal Val As Integer)
                cbEleCor.DropDownWidth = Val
            End Set
        End Property
        Public Property TextAllignLab() As ContentAlignment
            Get
                Return labDat.TextAlign
            End Get
            Set(ByVal Val As ContentAlignment)
                labDat.TextAlign = Val
            End Set
        End Property
        ''' <summary>
        ''' Horizontal layout removes the top padding and makes the control as tall as the edit
        ''' button. Vertical layout pads by the caption height and adds it to the control height:
        ''' button 21 and caption 13 give 34.
        ''' </summary>
        Public Property PosizioneLabel() As TipLab
            Get
                Return tipLabSlv
            End Get
            Set(ByVal Val As TipLab)
                tipLabSlv = Val
                With labDat
                    Select Case tipLabSlv
                        Case TipLab.lab_Ori
                            DockPadding.Top = 0
                            labDat.Top = 0
                            labDat.Left = 0
                            Height = keyModTut.Height
                        Case TipLab.lab_Ver
                            DockPadding.Top = labDat.Height
                            DockPadding.Left = 0
                            labDat.Top = 0
                            labDat.Left = 0
                            Height = keyModTut.Height + labDat.Height
                    End Select
                End With
            End Set
        End Property
        ''' <summary>
        ''' The getter is derived from the edit button alone, so disabling it through keyEnable also
        ''' makes this report True.
        ''' </summary>
        Public Property ReaOnl() As Boolean
            Get
                Return Not keyModTut.Enabled
            End Get
            Set(ByVal Val As Boolean)
                ' Going read-only disables only the buttons, and the combo itself stays enabled.
                ' Leaving read-only also re-enables the combo.
                If Val Then
                    keyModTut.Enabled = False
                    keyNewCor.Enabled = False
                    keyFilCor.Enabled = False
                    keyModSin.Enabled = False
                    keyModEle.Enabled = False
                Else
                    cbEleCor.Enabled = True
                    keyModTut.Enabled = True
                    keyNewCor.Enabled = True
                    keyFilCor.Enabled = True
                    keyModSin.Enabled = True
                    keyModEle.Enabled = True
                End If
            End Set
        End Property
        Public Sub focusCombo()
            cbEleCor.Focus()
        End Sub

#End Region

        ''' <summary>
        ''' Removing the handler before adding it keeps a repeated Load from subscribing
        ''' sctFrmGstEdiCha twice.
        ''' </summary>
        Private Sub RENVENIXComboBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.cbEleCor.SelectionLength = 50
            RemoveHandler sctFrmGstEdiChanged, AddressOf sctFrmGstEdiCha
            AddHandler sctFrmGstEdiChanged, AddressOf sctFrmGstEdiCha
        End Sub
        ''' <summary>
        ''' Loads the list only when both the list SQL and the table name are set. It then hides the
        ''' buttons whose SQL is missing.
        ''' </summary>
        Private Sub sctFrmGstEdiCha()
            If Not sctFrmSlv.strSqlEle = "" And Not sctFrmSlv.strNomTabReaEle = "" Then
                Fill()
                ' Without list SQL, the list-edit, bulk-edit and filter buttons are hidden;
                ' without single-record SQL, the single-edit and new buttons are hidden.
                If sctFrmSlv.strSqlEleSlv = "" Then
                    Me.keyModEle.Visible = False
                    Me.keyModTut.Visible = False
                    Me.keyFilCor.Visible = False
                End If
                If sctFrmSlv.strSqlSinSlv = "" Then
                    Me.keyModSin.Visible = False
                    Me.keyNewCor.Visible = False
                End If
            End If
        End Sub


        ''' <summary>
        ''' Always reloads through Refill, whatever the filter template. A Nothing argument leaves
        ''' the selection to whatever the new binding produces.
        ''' </summary>
        Public Sub fillNcb(ByVal objSel As Object)
            Refill()
            If Not IsNothing(objSel) Then
                cbEleCor.SelectedValue = objSel
            End If
        End Sub

        ''' <summary>
        ''' The new menu item is routed to the single-edit handler, so clicking it raises
        ''' keyModSin_Click with the menu item as sender.
        ''' </summary>
        Public Sub AddMen_TabCor(ByVal MnuPad As MenuItem, ByVal Text As String)
            Dim ker As RENVENIXMnuIte
            ker = New RENVENIXMnuIte
            ker.Text = Text
            MnuPad.MenuItems.Add(ker)
            AddHandler ker.Click, AddressOf ModiSingolo_Click
        End Sub

        Private Sub cbEleCor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEleCor.SelectedIndexChanged
            ' Reassigned on every change so the selected-text font follows any font set through
            ' FontCb.
            cbEleCor.SelectedFont = cbEleCor.Font
            Dim drv As DataRowView
            drv = CType(cbEleCor.SelectedItem, DataRowView)
            RaiseEvent Ncb_SelectedIndexChanged(Me, e)
            If enableSelecIndexDrop Then
                RaiseEvent Ncb_SelectedIndexChangedDrop(Me, e)
            End If
        End Sub

        Private Sub RENVENIXComboBox_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        End Sub

        ''' <summary>
        ''' Also receives clicks from menu items created by AddMen_TabCor.
        ''' </summary>
        Private Sub ModiSingolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyModSin.Click
            RaiseEvent keyModSin_Click(sender, e)
        End Sub

        Private Sub keyModiTut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyModTut.Click
            'Richiede modifica massiva
            RaiseEvent keyModTut_Click(sender, e)
        End Sub

        Private Sub keyModificaEle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyModEle.Click
            'Richiede modifica elenco
            RaiseEvent keyModEle_Click(sender, e)
        End Sub

        ''' <summary>
        ''' Carries no Handles clause, so it runs only when attached with AddHandler. When it runs
        ''' in read-only mode, it swallows every key press.
        ''' </summary>
        Private Sub cbEleCor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            If Me.ReaOnl Then
                e.Handled = True
            End If

        End Sub

#Region "Riempimento Combo"
        ''' <summary>
        ''' Runs only when no Filtro1 template exists; filtered combos are loaded by Refill instead.
        ''' It returns silently if the connection cannot be opened, and the Finally block always
        ''' disconnects.
        ''' </summary>
        Private Sub Fill()
            'Controllo se il riempimento della combo è fatto tramite filtro e se questo è settato in caso negativo, carico tutte le righe
            If IsNothing(Filtro1_SQL) Or Filtro1_SQL = "" Then
                Dim DBWrpEle As Renvenix.Dat.DBWrapper = Nothing
                If Not Functions.Connetti(sctAccDatEleSlv, DBWrpEle, False) Then
                    Exit Sub
                End If
                Try
                    ' Disposes the table from the previous load before the data set is replaced.
                    If Not IsNothing(dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle)) Then dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle).Dispose()
                    ' A query set through StrSqlCmpVis takes precedence over the list SQL from
                    ' sctFrmSlv. Only errors from the list-SQL branch are shown and swallowed; the
                    ' other branch lets them propagate after disconnecting.
                    If StrSqlCmpVisSlv = "" Then
                        Try
                            dsEleSlv = DBWrpEle.GetDataSet(parseStrSql(sctFrmSlv.strSqlEle, strSqlWhrFilSlv), sctFrmSlv.strNomTabReaEle, firstNull, True)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else : dsEleSlv = DBWrpEle.GetDataSet(parseStrSql(StrSqlCmpVisSlv, strSqlWhrFilSlv), sctFrmSlv.strNomTabReaEle, firstNull, True)
                    End If
                    With cbEleCor
                        .MaxDropDownItems = 30
                        .ValueMember = valMemSlv
                        .DisplayMembers = Split(colDisMemSlv, ",")
                        'Se il dataset non è vuoto allora lo associo alla combo
                        If dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle).Rows.Count > 0 Then
                            .DataSource = dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle)
                            delLasRow = False
                        Else
                            .DataSource = Nothing
                        End If
                    End With
                    'Controllo se aggiungere o meno uno all'index sel
                    Dim addindSelLvl As Integer
                    ' The offset can be 1 only when this load returned no rows and an earlier
                    ' drop-down had removed a row. A load with rows resets delLasRow to False
                    ' first.
                    If delLasRow Then addindSelLvl = 1 Else addindSelLvl = 0
                    'Controllo se l'impostazione sia di sola lettura (quindi filtrata) e se esiste un record, in questo caso colorerò la combo di rosso (NO RECORD) o giallo (CI SONO RECORD)
                    If StrSqlWhrFil <> "" Then
                        If cbEleCor.Items.Count > addindSelLvl Then
                            Me.BackColor = Color.Yellow
                        Else
                            Me.BackColor = Color.Red
                        End If
                    End If
                Finally
                    Call Functions.Disconnetti(DBWrpEle)
                End Try
            End If
        End Sub

        'Funzione che serve a ripopolare la combo con le condizioni di filtro impostate
        Private Sub Refill()
            Dim DBWrpEle As Renvenix.Dat.DBWrapper = Nothing
            If Not Functions.Connetti(sctAccDatEleSlv, DBWrpEle, False) Then
                Exit Sub
            End If
            Try
                If Not IsNothing(dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle)) Then dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle).Dispose()
                If StrSqlCmpVisSlv = "" Then
                    dsEleSlv = DBWrpEle.GetDataSet(parseStrSql(sctFrmSlv.strSqlEle, strSqlWhrFilSlv), sctFrmSlv.strNomTabReaEle, firstNull, True)
                Else : dsEleSlv = DBWrpEle.GetDataSet(parseStrSql(StrSqlCmpVisSlv, strSqlWhrFilSlv), sctFrmSlv.strNomTabReaEle, firstNull, True)
                End If
                With cbEleCor
                    .MaxDropDownItems = 30
                    .ValueMember = valMemSlv
                    .DisplayMembers = Split(colDisMemSlv, ",")
                    If dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle).Rows.Count > 0 Then
                        .DataSource = dsEleSlv.Tables(sctFrmSlv.strNomTabReaEle)
                        delLasRow = False
                    Else
                        .DataSource = Nothing
                    End If
                End With
                Dim addindSelLvl As Integer
                If delLasRow Then addindSelLvl = 1 Else addindSelLvl = 0
                If StrSqlWhrFil <> "" Then
                    If cbEleCor.Items.Count > addindSelLvl Then
                        Me.BackColor = Color.Yellow
                    Else
                        Me.BackColor = Color.Red
                    End If
                End If
            Finally
                Call Functions.Disconnetti(DBWrpEle)
            End Try
        End Sub
#End Region

        ''' <summary>
        ''' When firstNull is set, the first drop-down after a load removes the last row of the
        ''' bound table. If that row was selected, the selection is cleared to -1 so it does not
        ''' point at a removed row.
        ''' </summary>
        Private Sub cbEleCor_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEleCor.DropDown
            If firstNull And Not delLasRow Then
                Dim tabSel As DataTable
                tabSel = CType(cbEleCor.DataSource, DataTable)
                If cbEleCor.SelectedIndex = cbEleCor.Items.Count - 1 Then
                    tabSel.Rows.RemoveAt(tabSel.Rows.Count - 1)
                    cbEleCor.SelectedIndex = -1
                Else : tabSel.Rows.RemoveAt(tabSel.Rows.Count - 1)
                End If
                ' Blocks further removals until a load with rows resets the flag.
                delLasRow = True
            End If
            ' From here on, selection changes also raise Ncb_SelectedIndexChangedDrop; nothing in
            ' this class sets it back.
            enableSelecIndexDrop = True
        End Sub

        ''' <summary>
        ''' Always adds a WHERE clause that ends with sctFrmSlv.strSqlRes, so the base query must
        ''' not have its own WHERE. The clause goes before the last ORDER BY, or at the end if there
        ''' is none.
        ''' </summary>
        Private Function parseStrSql(ByVal strsqlele As String, ByVal strsqlfil As String) As String
            Dim strRet As String = strsqlele
            Dim ind As Integer
            If Not strsqlfil = "" Then
                ind = InStrRev(strsqlele.ToUpper, "ORDER BY", -1, CompareMethod.Text)
                If ind = 0 Then
                    strRet = strsqlele & " WHERE " & strsqlfil & _
                        " AND " & sctFrmSlv.strSqlRes
                Else
                    ' For "SELECT * FROM t ORDER BY n", filter "a=1" and restriction "r", ORDER BY
                    ' starts at position 17. The result is "SELECT * FROM t  WHERE a=1 AND r ORDER
                    ' BY n".
                    strRet = Mid(strRet, 1, ind - 1) & " WHERE " & strsqlfil & _
                    " AND " & sctFrmSlv.strSqlRes & " " & Mid(strRet, ind)
                End If
            Else
                ind = InStrRev(strsqlele.ToUpper, "ORDER BY", -1, CompareMethod.Text)
                If ind = 0 Then
                    strRet = strsqlele & " WHERE " & sctFrmSlv.strSqlRes
                Else
                    strRet = Mid(strRet, 1, ind - 1) & " WHERE " & sctFrmSlv.strSqlRes & " " & Mid(strRet, ind)
                End If
                ' Without a filter the colour goes back to the default, which keeps a previous
                ' yellow or red from lingering.
                Me.BackColor = SystemColors.Control
            End If
            Return strRet
        End Function

        Private Sub keyNewCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyNewCor.Click
            RaiseEvent keyNewNcb_Click(sender, e)
        End Sub

        Private Sub keyFilCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyFilCor.Click
            RaiseEvent keyFilNcb_Click(sender, e)
        End Sub


        ''' <summary>
        ''' Shows every non-null column of the selected row, one per line, as the combo's tooltip.
        ''' The row is taken from table 0 by the combo's index, so this relies on the list order
        ''' matching that table's row order.
        ''' </summary>
        Private Sub cbEleCor_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEleCor.MouseEnter
            Dim ind As Integer
            If cbEleCor.SelectedIndex > -1 Then
                Dim r As DataRow = dsEleSlv.Tables(0).Rows(cbEleCor.SelectedIndex)
                If Not IsNothing(r) Then
                    Dim toStr As String = String.Empty
                    For ind = 0 To r.ItemArray.Length - 1
                        If Not IsDBNull(r.ItemArray(ind)) Then
                            ' CStr converts each value with the current culture; values that
                            ' cannot be converted to text throw here.
                            toStr &= CStr(r.ItemArray(ind)) & vbCr
                        End If
                    Next
                    tltIta.SetToolTip(cbEleCor, toStr)
                End If
            End If
        End Sub
    End Class
End Namespace
