Namespace RENVENIXDialog
Public Class frmEdiRtf

#Region "Proprieta"
    ''' <summary>
    ''' Reads and writes rtfTmp (a value set before the window exists reaches it on Load), so read it after
    ''' ShowDialog returns and before the form is disposed.
    ''' </summary>
    Public Property TestoRtf() As String
        Get
            Return rtfTmp.TestoFormattato
        End Get
        Set(ByVal Value As String)
            If IsHandleCreated Then rtfTmp.TestoFormattato = Value Else rtfSlv = Value
        End Set
    End Property

    ' Under Mono a RichTextBox drops the RTF set before its window exists, and formatting set then breaks
    ' the showing of the form: the value is kept until Load.
    Private rtfSlv As String
#End Region

#Region "Eventi"
    Private Sub frmEdiRtf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsNothing(rtfSlv) Then rtfTmp.TestoFormattato = rtfSlv
    End Sub
    ''' <summary>
    ''' On a modal form, setting DialogResult closes it and returns OK.
    ''' </summary>
    Private Sub keyOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOk.Click
        'setta il risultato del dialogo su ok
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub keyCan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyCan.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

End Class
End Namespace
