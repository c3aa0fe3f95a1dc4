' A user control that pairs a caption label with a colour swatch label. Clicking the button opens
' a colour dialog, and confirming it sets the swatch colour through ColoreLab. The swatch's
' BackColorChanged handler then re-raises that change to users of the control as ColoreChanged.
Namespace BrasaRel
Public Class RENVENIXColDia
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Event ColoreChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property TestoLab() As String
        Get
            Return Me.labTxt.Text
        End Get
        Set(ByVal Value As String)
            Me.labTxt.Text = Value
        End Set
    End Property


    Public Property DimWLab() As Integer
        Get
            Return Me.labTxt.Width
        End Get
        Set(ByVal Value As Integer)
            Me.labTxt.Width = Value
        End Set
    End Property


    ''' <summary>
    ''' Exposes the colour as a packed ARGB integer, so callers can store and restore it as a plain
    ''' number. For example, opaque red round-trips as &amp;HFFFF0000.
    ''' </summary>
    Public Property ColoreLab() As Integer
        Get
            Return Me.labCor.BackColor.ToArgb
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(Value) Then
                Me.labCor.BackColor = Color.FromArgb(Value)
            Else
                Me.labCor.BackColor = Color.FromName("Control")

            End If
        End Set
    End Property

    Private Sub keyOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOk.Click

        ' Cancelling the dialog leaves the swatch untouched, so ColoreChanged does not fire.
        If Me.colDia.ShowDialog = DialogResult.OK Then
            Me.ColoreLab = Me.colDia.Color.ToArgb
        End If

    End Sub

    Private Sub labCor_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles labCor.BackColorChanged
        ' Forwards the swatch label as sender, not this control.
        RaiseEvent ColoreChanged(sender, e)
    End Sub
End Class
End Namespace
