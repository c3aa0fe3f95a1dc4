Namespace BrasaRel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RENVENIXPictureBox
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents opnFilDia As System.Windows.Forms.OpenFileDialog
    Private WithEvents tbDat As System.Windows.Forms.TextBox
    Private WithEvents pbDat As System.Windows.Forms.PictureBox
    Private WithEvents labErr As System.Windows.Forms.Label
    Friend WithEvents tltIta As System.Windows.Forms.ToolTip
    Private WithEvents labDat As System.Windows.Forms.Label
    Friend WithEvents keyOpn As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyNes As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyAntImg As RENVENIX.RENVENIXButtons.RENVENIXButton

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXPictureBox))
        Me.tbDat = New System.Windows.Forms.TextBox
        Me.opnFilDia = New System.Windows.Forms.OpenFileDialog
        Me.pbDat = New System.Windows.Forms.PictureBox
        Me.labErr = New System.Windows.Forms.Label
        Me.labDat = New System.Windows.Forms.Label
        Me.tltIta = New System.Windows.Forms.ToolTip(Me.components)
        Me.keyOpn = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyNes = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyAntImg = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.SuspendLayout()
        '
        'tbDat
        '
        Me.tbDat.BackColor = System.Drawing.Color.White
        Me.tbDat.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbDat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDat.Location = New System.Drawing.Point(210, 0)
        Me.tbDat.Name = "tbDat"
        Me.tbDat.ReadOnly = True
        Me.tbDat.Size = New System.Drawing.Size(429, 20)
        Me.tbDat.TabIndex = 15
        Me.tbDat.Text = ""
        '
        'opnFilDia
        '
        '
        'pbDat
        '
        Me.pbDat.BackColor = System.Drawing.SystemColors.Control
        Me.pbDat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbDat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbDat.Location = New System.Drawing.Point(210, 0)
        Me.pbDat.Name = "pbDat"
        Me.pbDat.Size = New System.Drawing.Size(429, 72)
        Me.pbDat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbDat.TabIndex = 16
        Me.pbDat.TabStop = False
        '
        'labErr
        '
        Me.labErr.BackColor = System.Drawing.SystemColors.Control
        Me.labErr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labErr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labErr.Location = New System.Drawing.Point(210, 0)
        Me.labErr.Name = "labErr"
        Me.labErr.Size = New System.Drawing.Size(429, 72)
        Me.labErr.TabIndex = 17
        Me.labErr.Text = "Anteprima non disponibile"
        Me.labErr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labDat
        '
        Me.labDat.Location = New System.Drawing.Point(0, 0)
        Me.labDat.Name = "labDat"
        Me.labDat.Size = New System.Drawing.Size(200, 64)
        Me.labDat.TabIndex = 19
        '
        'tltIta
        '
        Me.tltIta.AutoPopDelay = 1000
        Me.tltIta.InitialDelay = 500
        Me.tltIta.ReshowDelay = 100
        '
        'keyOpn
        '
        Me.keyOpn.AltezzaImg = 16
        Me.keyOpn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyOpn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOpn.DefaultScheme = True
        Me.keyOpn.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyOpn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOpn.Hint = ""
        Me.keyOpn.Image = CType(resources.GetObject("keyOpn.Image"), System.Drawing.Image)
        Me.keyOpn.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Img
        Me.keyOpn.LarghezzaImg = 16
        Me.keyOpn.Location = New System.Drawing.Point(640, 0)
        Me.keyOpn.Name = "keyOpn"
        Me.keyOpn.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOpn.Size = New System.Drawing.Size(24, 24)
        Me.keyOpn.TabIndex = 22
        Me.keyOpn.TooltipKey = Nothing
        '
        'keyNes
        '
        Me.keyNes.AltezzaImg = 16
        Me.keyNes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyNes.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyNes.DefaultScheme = True
        Me.keyNes.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyNes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyNes.Hint = ""
        Me.keyNes.Image = CType(resources.GetObject("keyNes.Image"), System.Drawing.Image)
        Me.keyNes.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyNes.LarghezzaImg = 16
        Me.keyNes.Location = New System.Drawing.Point(640, 48)
        Me.keyNes.Name = "keyNes"
        Me.keyNes.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyNes.Size = New System.Drawing.Size(24, 24)
        Me.keyNes.TabIndex = 23
        Me.keyNes.TooltipKey = Nothing
        '
        'keyAntImg
        '
        Me.keyAntImg.AltezzaImg = 16
        Me.keyAntImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyAntImg.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyAntImg.DefaultScheme = True
        Me.keyAntImg.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyAntImg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyAntImg.Hint = ""
        Me.keyAntImg.Image = CType(resources.GetObject("keyAntImg.Image"), System.Drawing.Image)
        Me.keyAntImg.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.AntImg
        Me.keyAntImg.LarghezzaImg = 16
        Me.keyAntImg.Location = New System.Drawing.Point(640, 24)
        Me.keyAntImg.Name = "keyAntImg"
        Me.keyAntImg.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyAntImg.Size = New System.Drawing.Size(24, 24)
        Me.keyAntImg.TabIndex = 24
        Me.keyAntImg.TooltipKey = Nothing
        '
        'RENVENIXPictureBox
        '
        Me.Controls.Add(Me.keyAntImg)
        Me.Controls.Add(Me.keyNes)
        Me.Controls.Add(Me.keyOpn)
        Me.Controls.Add(Me.tbDat)
        Me.Controls.Add(Me.labErr)
        Me.Controls.Add(Me.labDat)
        Me.Controls.Add(Me.pbDat)
        Me.DockPadding.Left = 210
        Me.DockPadding.Right = 25
        Me.Name = "RENVENIXPictureBox"
        Me.Size = New System.Drawing.Size(664, 72)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
