Namespace BrasaRel
Partial Public Class RENVENIXDataGrid
    Inherits System.Windows.Forms.DataGrid

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata solo nella Finestra di progettazione.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata solo nella Finestra di progettazione.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    'Variabili private RENVENIXDataGrid
    Private WithEvents tmrFil As New System.Windows.Forms.Timer

    'Oggetti appartenenti alla classe RENVENIXDataGrid.
    Private labCar As New System.Windows.Forms.Label

End Class
End Namespace
