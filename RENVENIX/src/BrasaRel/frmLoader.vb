' Form whose constructor only builds its designer layout, while its Load handler does nothing.
Namespace BrasaRel
Public Class frmLoader

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLoader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
