Namespace BrasaRel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RENVENIXTextBoxSin
    Inherits RENVENIXUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Private WithEvents tbDat As System.Windows.Forms.TextBox
    Private WithEvents labDat As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXTextBoxSin))
        Me.tbDat = New System.Windows.Forms.TextBox
        Me.labDat = New System.Windows.Forms.Label
        Me.keySin = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.SuspendLayout()
        '
        'tbDat
        '
        Me.tbDat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbDat.Location = New System.Drawing.Point(200, 0)
        Me.tbDat.Name = "tbDat"
        Me.tbDat.Size = New System.Drawing.Size(439, 20)
        Me.tbDat.TabIndex = 15
        Me.tbDat.Text = ""
        '
        'labDat
        '
        Me.labDat.BackColor = System.Drawing.SystemColors.Control
        Me.labDat.Dock = System.Windows.Forms.DockStyle.Left
        Me.labDat.Location = New System.Drawing.Point(0, 0)
        Me.labDat.Name = "labDat"
        Me.labDat.Size = New System.Drawing.Size(200, 24)
        Me.labDat.TabIndex = 16
        '
        'keySin
        '
        Me.keySin.AltezzaImg = 16
        Me.keySin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keySin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keySin.DefaultScheme = True
        Me.keySin.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keySin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keySin.Hint = ""
        Me.keySin.Image = CType(resources.GetObject("keySin.Image"), System.Drawing.Image)
        Me.keySin.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.net
        Me.keySin.LarghezzaImg = 16
        Me.keySin.Location = New System.Drawing.Point(640, 0)
        Me.keySin.Name = "keySin"
        Me.keySin.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keySin.Size = New System.Drawing.Size(24, 24)
        Me.keySin.TabIndex = 24
        Me.keySin.TooltipKey = Nothing
        '
        'RENVENIXTextBoxSin
        '
        Me.Controls.Add(Me.keySin)
        Me.Controls.Add(Me.tbDat)
        Me.Controls.Add(Me.labDat)
        Me.DockPadding.Right = 25
        Me.Name = "RENVENIXTextBoxSin"
        Me.Size = New System.Drawing.Size(664, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents keySin As RENVENIX.RENVENIXButtons.RENVENIXButton

End Class
End Namespace
