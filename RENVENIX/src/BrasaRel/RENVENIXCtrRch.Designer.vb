Namespace BrasaRel
Partial Public Class RENVENIXCtrRch
    Inherits RENVENIXUserControl

    'Il controllo utente esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

    ' NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    ' Può essere modificata utilizzando Progettazione Windows Form.  
    ' Non modificarla nell'editor del codice.
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'RENVENIXCtrRch
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.DockPadding.All = 2
        Me.Name = "RENVENIXCtrRch"
        Me.Size = New System.Drawing.Size(144, 24)

    End Sub

End Class
End Namespace
