Namespace RENVENIXDialog
''' <summary>
''' Sostituisci returns OK, Mantieni No, Annulla Cancel; preview and compare don't close it.
''' </summary>
Public Class frmGstFil

    Private Sub frmGstFil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
