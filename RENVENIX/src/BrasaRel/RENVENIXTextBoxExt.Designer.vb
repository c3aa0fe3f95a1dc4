Namespace BrasaRel
Partial Class RENVENIXTextBoxExt
    Inherits RENVENIXUserControl

    ''' <summary>Subroutine Sub che permette di liberare la meroria all'atto dell eliminzione del programma</summary>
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
    Private WithEvents opnFilDia As System.Windows.Forms.OpenFileDialog
    Private WithEvents tbDat As System.Windows.Forms.TextBox
    Private WithEvents labDat As System.Windows.Forms.Label
    Private WithEvents savFilDia As System.Windows.Forms.SaveFileDialog
    Private WithEvents tltIta As System.Windows.Forms.ToolTip

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tbDat = New System.Windows.Forms.TextBox
        Me.opnFilDia = New System.Windows.Forms.OpenFileDialog
        Me.tltIta = New System.Windows.Forms.ToolTip(Me.components)
        Me.labDat = New System.Windows.Forms.Label
        Me.savFilDia = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'tbDat
        '
        Me.tbDat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbDat.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tbDat.Location = New System.Drawing.Point(210, 0)
        Me.tbDat.Name = "tbDat"
        Me.tbDat.Size = New System.Drawing.Size(470, 20)
        Me.tbDat.TabIndex = 15
        '
        'labDat
        '
        Me.labDat.BackColor = System.Drawing.SystemColors.Control
        Me.labDat.ForeColor = System.Drawing.Color.Black
        Me.labDat.Location = New System.Drawing.Point(8, 0)
        Me.labDat.Name = "labDat"
        Me.labDat.Size = New System.Drawing.Size(200, 24)
        Me.labDat.TabIndex = 17
        Me.labDat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'savFilDia
        '
        Me.savFilDia.CreatePrompt = True
        '
        'RENVENIXTextBoxExt
        '
        Me.AllowDrop = True
        Me.Controls.Add(Me.tbDat)
        Me.Controls.Add(Me.labDat)
        Me.Name = "RENVENIXTextBoxExt"
        Me.Padding = New System.Windows.Forms.Padding(210, 0, 0, 0)
        Me.Size = New System.Drawing.Size(680, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
