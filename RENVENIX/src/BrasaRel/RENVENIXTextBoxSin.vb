' Wraps a label (labDat), a text box (tbDat) and a button (keySin) in one user control. Most
' properties only store connection strings, configuration-table names, SQL texts and DataSets in
' private fields for callers to set and read back. Testo, Testolabel and DimensioniLabel read and
' write the child controls directly, so they hold no separate copy. EnableTb keeps keySin's
' enabled state tied to the text box. A click on keySin, or on a menu item added with
' AddMen_TabSin, sets the button's image.
Namespace BrasaRel
Public Class RENVENIXTextBoxSin

    Inherits RENVENIXUserControl

#Region "Dichiarazioni Variabili"
    Const cstNomTab As Int16 = 1
    Const cstNomCmp As Int16 = 2
    Const cstTipCnt As Int16 = 3
    Const cstNomExt As Int16 = 4
    Const cstTooTip As Int16 = 5
    Const cstTabRif As Int16 = 6
    Const cstSqlTabRifCmd As Int16 = 7
    Const cstSqlTabRifVis As Int16 = 8
    Const cstCmpVis As Int16 = 9
    Const cstDimW As Int16 = 10
    Const cstDimH As Int16 = 11
    Const cstPosX As Int16 = 12
    Const cstPosY As Int16 = 13
    Const cstDimWLab As Int16 = 14
    Const cstPad As Int16 = 15
    Const cstFnt As Int16 = 16
    Const cstTitFrm As Int16 = 17
    Const cstTabSin As Int16 = 18
    Const cstTabLnk As Int16 = 19
    Const cstSqlTabLnkCmd As Int16 = 20
    Const cstSqlTabLnkVis As Int16 = 21
    Const cstNumLin As Int16 = 22
    Const cstFilSfoFil As Int16 = 23

    Private GiaLoaSlv As Boolean
    Private odbdsCmdSlv, odbdsVisSlv As DataSet
    Private ConnectionStringSlv, TabCnfCmpVisSlv, TabCnfCmpCmdSlv As String
    Private labTitSlv, NomTabRifSlv As String
    Private SqlTabRifVisSlv, SqlTabRifCmdSlv As String

#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Write-only: the DataSet is kept in odbdsCmdSlv and cannot be read back through this
    ''' property.
    ''' </summary>
    Public WriteOnly Property odbdsCmd() As DataSet
        Set(ByVal Value As DataSet)
            odbdsCmdSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only like odbdsCmd; the value lands in odbdsVisSlv.
    ''' </summary>
    Public WriteOnly Property odbdsVis() As DataSet
        Set(ByVal Value As DataSet)
            odbdsVisSlv = Value
        End Set
    End Property
    Public Property ConnectionString() As String
        Get
            ConnectionString = ConnectionStringSlv
        End Get
        Set(ByVal Value As String)
            ConnectionStringSlv = Value
        End Set
    End Property
    Public Property TabCnfCmpCmd() As String
        Get
            TabCnfCmpCmd = TabCnfCmpCmdSlv
        End Get
        Set(ByVal Value As String)
            TabCnfCmpCmdSlv = Value
        End Set
    End Property
    Public Property TabCnfCmpVis() As String
        Get
            TabCnfCmpVis = TabCnfCmpVisSlv
        End Get
        Set(ByVal Value As String)
            TabCnfCmpVisSlv = Value
        End Set
    End Property
    Public Property Label() As String
        Get
            Label = labTitSlv
        End Get
        Set(ByVal Value As String)
            labTitSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only; the value is kept in NomTabRifSlv.
    ''' </summary>
    Public WriteOnly Property NomTabRif() As String
        Set(ByVal Value As String)
            NomTabRifSlv = Value
        End Set
    End Property
    Public Property SqlTabRifCmd() As String
        Get
            SqlTabRifCmd = SqlTabRifCmdSlv
        End Get
        Set(ByVal Value As String)
            SqlTabRifCmdSlv = Value
        End Set
    End Property
    Public Property SqlTabRifVis() As String
        Get
            SqlTabRifVis = SqlTabRifVisSlv
        End Get
        Set(ByVal Value As String)
            SqlTabRifVisSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Goes straight to tbDat.Text. Setting it does not change keySin's enabled state; only
    ''' EnableTb does.
    ''' </summary>
    Public Property Testo() As String
        Get
            Testo = tbDat.Text
        End Get
        Set(ByVal Value As String)
            tbDat.Text = Value
        End Set
    End Property

    Public Property Testolabel() As String
        Get
            Testolabel = labDat.Text
        End Get
        Set(ByVal Value As String)
            labDat.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Changes only the label's width; the text box is not moved or resized here.
    ''' </summary>
    Public Property DimensioniLabel() As Integer
        Get
            DimensioniLabel = labDat.Width
        End Get
        Set(ByVal Value As Integer)
            labDat.Width = Value
        End Set
    End Property

    Public Property EnableTb() As Boolean
        Get
            EnableTb = tbDat.Enabled
        End Get
        Set(ByVal Value As Boolean)
            tbDat.Enabled = Value
            ' Disabling always turns keySin off. Enabling turns it on only if tbDat already has
            ' text. With empty text, keySin keeps its previous state. Example: Enabled=True with
            ' Text="" leaves a disabled keySin disabled.
            If Not Value Then
                keySin.Enabled = False
            ElseIf tbDat.Text <> "" Then
                '--- se ho un valore e sono abilitato a cambiarlo
                '--- e se posso svuotarlo lo metto abilitato
                keySin.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' The sender is ignored, so a click on the button and a click on a menu item wired in
    ''' AddMen_TabSin have the same effect.
    ''' </summary>
    Private Sub keySin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keySin.Click
        keySin.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.net
    End Sub

    ''' <summary>
    ''' Adds a new child item with the given caption under MnuPad. Each call adds another item, so
    ''' calling it twice with the same caption gives two entries that both fire keySin_Click.
    ''' </summary>
    Public Sub AddMen_TabSin(ByVal MnuPad As MenuItem, ByVal Text As String)
        ' aggiunge una voce ..In Caso fosse un RENVENIXTextBoxSin
        Dim MnuFig As New MenuItem()

        With MnuFig
            .Text = Text
        End With

        MnuPad.MenuItems.Add(MnuFig)
        ' The handler is attached to the new item only, so earlier items under MnuPad keep their
        ' own handlers.
        AddHandler MnuFig.Click, AddressOf keySin_Click
    End Sub
End Class
End Namespace
