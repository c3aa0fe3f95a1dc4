Namespace BrasaRel
Partial Public Class RENVENIXUserControl
    Inherits System.Windows.Forms.UserControl

#Region " Codice generato da Progettazione Windows Form "

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Forms
    'Può essere modificata in Progettazione Windows Forms.  
    'Non modificarla con l'editor del codice.
    Private WithEvents PgSqlConnection1 As CoreLab.PostgreSql.PgSqlConnection
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PgSqlConnection1 = New CoreLab.PostgreSql.PgSqlConnection()
        Me.SuspendLayout()
        '
        'PgSqlConnection1
        '
        Me.PgSqlConnection1.Name = "PgSqlConnection1"
        '
        'RENVENIXUserControl
        '
        Me.Name = "RENVENIXUserControl"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
