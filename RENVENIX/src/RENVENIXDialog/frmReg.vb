' A Windows Forms dialog that exposes its title label and two text boxes as read/write string
' properties, plus a boolean evaluation-period flag. The flag's setter also changes the button
' layout, and the Load handler gives focus to KeyPro.
Option Explicit On
Option Strict On


Namespace RENVENIXDialog
Public Class frmReg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere eventuale codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Public Property TestoLabTit() As String
        Get
            Return labTit.Text
        End Get
        Set(ByVal Value As String)
            labTit.Text = Value
        End Set
    End Property

    Public Property TestoTbVal() As String
        Get
            Return tbVal.Text
        End Get
        Set(ByVal Value As String)
            tbVal.Text = Value
        End Set
    End Property

    Public Property TestoTbInf() As String
        Get
            Return tbInf.Text
        End Get
        Set(ByVal Value As String)
            tbInf.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for PeriodoValutazione; it stays False until the property is set.
    ''' </summary>
    Dim PerValSlv As Boolean

    Public Property PeriodoValutazione() As Boolean
        Get
            Return PerValSlv
        End Get
        Set(ByVal Value As Boolean)
            PerValSlv = Value
            ' Only a False value changes the layout: KeyOrd takes KeyPro's horizontal position and
            ' KeyPro is disposed, so setting True later does not bring KeyPro back.
            If Not Value = True Then
                KeyOrd.Left = KeyPro.Left
                KeyPro.Dispose()
            End If
        End Set
    End Property

    Private Sub frmReg_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    Private Sub KeyEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyEsc.Click
        Me.Close()
    End Sub

    Private Sub frmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives KeyPro the initial focus when the form loads.
        KeyPro.Select()
    End Sub
End Class
End Namespace
