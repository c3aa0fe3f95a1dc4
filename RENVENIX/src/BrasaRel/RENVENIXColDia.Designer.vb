Namespace BrasaRel
Partial Class RENVENIXColDia
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents colDia As System.Windows.Forms.ColorDialog
    Friend WithEvents labCor As System.Windows.Forms.Label
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents labTxt As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXColDia))
        Me.colDia = New System.Windows.Forms.ColorDialog
        Me.labCor = New System.Windows.Forms.Label
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.labTxt = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labCor
        '
        Me.labCor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labCor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labCor.Location = New System.Drawing.Point(96, 0)
        Me.labCor.Name = "labCor"
        Me.labCor.Size = New System.Drawing.Size(104, 24)
        Me.labCor.TabIndex = 0
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.RenvenixTlsSui
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(200, 0)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(24, 24)
        Me.keyOk.TabIndex = 1
        Me.keyOk.TooltipKey = Nothing
        '
        'labTxt
        '
        Me.labTxt.Dock = System.Windows.Forms.DockStyle.Left
        Me.labTxt.Location = New System.Drawing.Point(0, 0)
        Me.labTxt.Name = "labTxt"
        Me.labTxt.Size = New System.Drawing.Size(96, 24)
        Me.labTxt.TabIndex = 2
        Me.labTxt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RENVENIXColDia
        '
        Me.Controls.Add(Me.labCor)
        Me.Controls.Add(Me.labTxt)
        Me.Controls.Add(Me.keyOk)
        Me.Name = "RENVENIXColDia"
        Me.Size = New System.Drawing.Size(224, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
