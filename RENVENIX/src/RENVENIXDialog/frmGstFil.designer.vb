Namespace RENVENIXDialog
Partial Class frmGstFil
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents labUltModLav As System.Windows.Forms.Label
    Friend WithEvents labUltModArc As System.Windows.Forms.Label
    Friend WithEvents labUltAccLav As System.Windows.Forms.Label
    Friend WithEvents labDimLav As System.Windows.Forms.Label
    Friend WithEvents labUltAccArc As System.Windows.Forms.Label
    Friend WithEvents labDimArc As System.Windows.Forms.Label
    Public WithEvents tbDimSor As System.Windows.Forms.TextBox
    Public WithEvents tbUltAccSor As System.Windows.Forms.TextBox
    Public WithEvents tbFilSor As System.Windows.Forms.TextBox
    Public WithEvents tbUltModSor As System.Windows.Forms.TextBox
    Friend WithEvents gbFilDes As System.Windows.Forms.GroupBox
    Friend WithEvents gbFilSor As System.Windows.Forms.GroupBox
    Public WithEvents tbDimDes As System.Windows.Forms.TextBox
    Public WithEvents tbUltAccDes As System.Windows.Forms.TextBox
    Public WithEvents tbUltModDes As System.Windows.Forms.TextBox
    Public WithEvents tbFilDes As System.Windows.Forms.TextBox
    Public WithEvents labEst As System.Windows.Forms.Label
    Public WithEvents labTit As System.Windows.Forms.Label
    Friend WithEvents keyAnn As RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyCfr As RENVENIXButtons.RENVENIXButton
    Friend WithEvents KeyManVec As RENVENIXButtons.RENVENIXButton
    Friend WithEvents KeySos As RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyAntSor As RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyAntDes As RENVENIXButtons.RENVENIXButton
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificare nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGstFil))
        Me.gbFilDes = New System.Windows.Forms.GroupBox
        Me.keyAntDes = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.tbDimDes = New System.Windows.Forms.TextBox
        Me.labDimLav = New System.Windows.Forms.Label
        Me.tbUltAccDes = New System.Windows.Forms.TextBox
        Me.labUltAccLav = New System.Windows.Forms.Label
        Me.tbUltModDes = New System.Windows.Forms.TextBox
        Me.tbFilDes = New System.Windows.Forms.TextBox
        Me.labUltModLav = New System.Windows.Forms.Label
        Me.gbFilSor = New System.Windows.Forms.GroupBox
        Me.keyAntSor = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.tbDimSor = New System.Windows.Forms.TextBox
        Me.labDimArc = New System.Windows.Forms.Label
        Me.tbUltAccSor = New System.Windows.Forms.TextBox
        Me.labUltAccArc = New System.Windows.Forms.Label
        Me.tbUltModSor = New System.Windows.Forms.TextBox
        Me.tbFilSor = New System.Windows.Forms.TextBox
        Me.labUltModArc = New System.Windows.Forms.Label
        Me.labEst = New System.Windows.Forms.Label
        Me.labTit = New System.Windows.Forms.Label
        Me.keyAnn = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyCfr = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.KeyManVec = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.KeySos = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.gbFilDes.SuspendLayout()
        Me.gbFilSor.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbFilDes
        '
        Me.gbFilDes.Controls.Add(Me.keyAntDes)
        Me.gbFilDes.Controls.Add(Me.tbDimDes)
        Me.gbFilDes.Controls.Add(Me.labDimLav)
        Me.gbFilDes.Controls.Add(Me.tbUltAccDes)
        Me.gbFilDes.Controls.Add(Me.labUltAccLav)
        Me.gbFilDes.Controls.Add(Me.tbUltModDes)
        Me.gbFilDes.Controls.Add(Me.tbFilDes)
        Me.gbFilDes.Controls.Add(Me.labUltModLav)
        Me.gbFilDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFilDes.Location = New System.Drawing.Point(304, 56)
        Me.gbFilDes.Name = "gbFilDes"
        Me.gbFilDes.Size = New System.Drawing.Size(280, 216)
        Me.gbFilDes.TabIndex = 1
        Me.gbFilDes.TabStop = False
        Me.gbFilDes.Text = "Sostituendo il File :"
        '
        'keyAntDes
        '
        Me.keyAntDes.AltezzaImg = 16
        Me.keyAntDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyAntDes.DefaultScheme = True
        Me.keyAntDes.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyAntDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keyAntDes.Hint = ""
        Me.keyAntDes.Image = CType(resources.GetObject("keyAntDes.Image"), System.Drawing.Image)
        Me.keyAntDes.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Ant
        Me.keyAntDes.LarghezzaImg = 16
        Me.keyAntDes.Location = New System.Drawing.Point(144, 176)
        Me.keyAntDes.Name = "keyAntDes"
        Me.keyAntDes.Scheme = CType(0, PinkieControls.ButtonXP.Schemes)
        Me.keyAntDes.Size = New System.Drawing.Size(112, 32)
        Me.keyAntDes.TabIndex = 87
        Me.keyAntDes.Text = "Anteprima"
        Me.keyAntDes.TooltipKey = Nothing
        '
        'tbDimDes
        '
        Me.tbDimDes.Enabled = False
        Me.tbDimDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDimDes.Location = New System.Drawing.Point(120, 136)
        Me.tbDimDes.Name = "tbDimDes"
        Me.tbDimDes.Size = New System.Drawing.Size(136, 20)
        Me.tbDimDes.TabIndex = 7
        Me.tbDimDes.Text = ""
        Me.tbDimDes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labDimLav
        '
        Me.labDimLav.AutoSize = True
        Me.labDimLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDimLav.Location = New System.Drawing.Point(8, 143)
        Me.labDimLav.Name = "labDimLav"
        Me.labDimLav.Size = New System.Drawing.Size(67, 16)
        Me.labDimLav.TabIndex = 6
        Me.labDimLav.Text = "Dimensioni :"
        '
        'tbUltAccDes
        '
        Me.tbUltAccDes.Enabled = False
        Me.tbUltAccDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUltAccDes.Location = New System.Drawing.Point(120, 96)
        Me.tbUltAccDes.Name = "tbUltAccDes"
        Me.tbUltAccDes.Size = New System.Drawing.Size(136, 20)
        Me.tbUltAccDes.TabIndex = 5
        Me.tbUltAccDes.Text = ""
        Me.tbUltAccDes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labUltAccLav
        '
        Me.labUltAccLav.AutoSize = True
        Me.labUltAccLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUltAccLav.Location = New System.Drawing.Point(8, 103)
        Me.labUltAccLav.Name = "labUltAccLav"
        Me.labUltAccLav.Size = New System.Drawing.Size(82, 16)
        Me.labUltAccLav.TabIndex = 4
        Me.labUltAccLav.Text = "Ultimo Accesso"
        '
        'tbUltModDes
        '
        Me.tbUltModDes.Enabled = False
        Me.tbUltModDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUltModDes.Location = New System.Drawing.Point(120, 56)
        Me.tbUltModDes.Name = "tbUltModDes"
        Me.tbUltModDes.Size = New System.Drawing.Size(136, 20)
        Me.tbUltModDes.TabIndex = 3
        Me.tbUltModDes.Text = ""
        Me.tbUltModDes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbFilDes
        '
        Me.tbFilDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFilDes.Location = New System.Drawing.Point(8, 24)
        Me.tbFilDes.Name = "tbFilDes"
        Me.tbFilDes.Size = New System.Drawing.Size(256, 20)
        Me.tbFilDes.TabIndex = 2
        Me.tbFilDes.Text = ""
        Me.tbFilDes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labUltModLav
        '
        Me.labUltModLav.AutoSize = True
        Me.labUltModLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUltModLav.Location = New System.Drawing.Point(8, 63)
        Me.labUltModLav.Name = "labUltModLav"
        Me.labUltModLav.Size = New System.Drawing.Size(85, 16)
        Me.labUltModLav.TabIndex = 1
        Me.labUltModLav.Text = "Ultima  Modifica"
        '
        'gbFilSor
        '
        Me.gbFilSor.Controls.Add(Me.keyAntSor)
        Me.gbFilSor.Controls.Add(Me.tbDimSor)
        Me.gbFilSor.Controls.Add(Me.labDimArc)
        Me.gbFilSor.Controls.Add(Me.tbUltAccSor)
        Me.gbFilSor.Controls.Add(Me.labUltAccArc)
        Me.gbFilSor.Controls.Add(Me.tbUltModSor)
        Me.gbFilSor.Controls.Add(Me.tbFilSor)
        Me.gbFilSor.Controls.Add(Me.labUltModArc)
        Me.gbFilSor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFilSor.Location = New System.Drawing.Point(8, 56)
        Me.gbFilSor.Name = "gbFilSor"
        Me.gbFilSor.Size = New System.Drawing.Size(280, 216)
        Me.gbFilSor.TabIndex = 83
        Me.gbFilSor.TabStop = False
        Me.gbFilSor.Text = "Archiviare il File :"
        '
        'keyAntSor
        '
        Me.keyAntSor.AltezzaImg = 16
        Me.keyAntSor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyAntSor.DefaultScheme = True
        Me.keyAntSor.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyAntSor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keyAntSor.Hint = ""
        Me.keyAntSor.Image = CType(resources.GetObject("keyAntSor.Image"), System.Drawing.Image)
        Me.keyAntSor.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Ant
        Me.keyAntSor.LarghezzaImg = 16
        Me.keyAntSor.Location = New System.Drawing.Point(144, 176)
        Me.keyAntSor.Name = "keyAntSor"
        Me.keyAntSor.Scheme = CType(0, PinkieControls.ButtonXP.Schemes)
        Me.keyAntSor.Size = New System.Drawing.Size(112, 32)
        Me.keyAntSor.TabIndex = 87
        Me.keyAntSor.Text = "Anteprima"
        Me.keyAntSor.TooltipKey = Nothing
        '
        'tbDimSor
        '
        Me.tbDimSor.Enabled = False
        Me.tbDimSor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDimSor.Location = New System.Drawing.Point(120, 136)
        Me.tbDimSor.Name = "tbDimSor"
        Me.tbDimSor.Size = New System.Drawing.Size(136, 20)
        Me.tbDimSor.TabIndex = 8
        Me.tbDimSor.Text = ""
        Me.tbDimSor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labDimArc
        '
        Me.labDimArc.AutoSize = True
        Me.labDimArc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDimArc.Location = New System.Drawing.Point(8, 143)
        Me.labDimArc.Name = "labDimArc"
        Me.labDimArc.Size = New System.Drawing.Size(67, 16)
        Me.labDimArc.TabIndex = 7
        Me.labDimArc.Text = "Dimensioni :"
        '
        'tbUltAccSor
        '
        Me.tbUltAccSor.Enabled = False
        Me.tbUltAccSor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUltAccSor.Location = New System.Drawing.Point(120, 96)
        Me.tbUltAccSor.Name = "tbUltAccSor"
        Me.tbUltAccSor.Size = New System.Drawing.Size(136, 20)
        Me.tbUltAccSor.TabIndex = 6
        Me.tbUltAccSor.Text = ""
        Me.tbUltAccSor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labUltAccArc
        '
        Me.labUltAccArc.AutoSize = True
        Me.labUltAccArc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUltAccArc.Location = New System.Drawing.Point(8, 103)
        Me.labUltAccArc.Name = "labUltAccArc"
        Me.labUltAccArc.Size = New System.Drawing.Size(82, 16)
        Me.labUltAccArc.TabIndex = 5
        Me.labUltAccArc.Text = "Ultimo Accesso"
        '
        'tbUltModSor
        '
        Me.tbUltModSor.BackColor = System.Drawing.SystemColors.Window
        Me.tbUltModSor.Enabled = False
        Me.tbUltModSor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUltModSor.Location = New System.Drawing.Point(120, 56)
        Me.tbUltModSor.Name = "tbUltModSor"
        Me.tbUltModSor.Size = New System.Drawing.Size(136, 20)
        Me.tbUltModSor.TabIndex = 4
        Me.tbUltModSor.Text = ""
        Me.tbUltModSor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbFilSor
        '
        Me.tbFilSor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFilSor.Location = New System.Drawing.Point(8, 24)
        Me.tbFilSor.Name = "tbFilSor"
        Me.tbFilSor.Size = New System.Drawing.Size(256, 20)
        Me.tbFilSor.TabIndex = 3
        Me.tbFilSor.Text = ""
        Me.tbFilSor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labUltModArc
        '
        Me.labUltModArc.AutoSize = True
        Me.labUltModArc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUltModArc.Location = New System.Drawing.Point(8, 63)
        Me.labUltModArc.Name = "labUltModArc"
        Me.labUltModArc.Size = New System.Drawing.Size(85, 16)
        Me.labUltModArc.TabIndex = 1
        Me.labUltModArc.Text = "Ultima  Modifica"
        '
        'labEst
        '
        Me.labEst.AutoSize = True
        Me.labEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEst.Location = New System.Drawing.Point(488, 16)
        Me.labEst.Name = "labEst"
        Me.labEst.Size = New System.Drawing.Size(65, 31)
        Me.labEst.TabIndex = 87
        Me.labEst.Text = ".EXT"
        '
        'labTit
        '
        Me.labTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTit.Location = New System.Drawing.Point(24, 8)
        Me.labTit.Name = "labTit"
        Me.labTit.Size = New System.Drawing.Size(432, 40)
        Me.labTit.TabIndex = 88
        '
        'keyAnn
        '
        Me.keyAnn.AltezzaImg = 32
        Me.keyAnn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyAnn.DefaultScheme = True
        Me.keyAnn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.keyAnn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keyAnn.Hint = ""
        Me.keyAnn.Image = CType(resources.GetObject("keyAnn.Image"), System.Drawing.Image)
        Me.keyAnn.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyAnn.LarghezzaImg = 32
        Me.keyAnn.Location = New System.Drawing.Point(472, 296)
        Me.keyAnn.Name = "keyAnn"
        Me.keyAnn.Scheme = CType(0, PinkieControls.ButtonXP.Schemes)
        Me.keyAnn.Size = New System.Drawing.Size(112, 40)
        Me.keyAnn.TabIndex = 98
        Me.keyAnn.Text = "Annulla"
        Me.keyAnn.TooltipKey = Nothing
        '
        'keyCfr
        '
        Me.keyCfr.AltezzaImg = 32
        Me.keyCfr.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyCfr.DefaultScheme = True
        Me.keyCfr.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyCfr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keyCfr.Hint = ""
        Me.keyCfr.Image = CType(resources.GetObject("keyCfr.Image"), System.Drawing.Image)
        Me.keyCfr.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Cnf
        Me.keyCfr.LarghezzaImg = 32
        Me.keyCfr.Location = New System.Drawing.Point(312, 296)
        Me.keyCfr.Name = "keyCfr"
        Me.keyCfr.Scheme = CType(0, PinkieControls.ButtonXP.Schemes)
        Me.keyCfr.Size = New System.Drawing.Size(112, 40)
        Me.keyCfr.TabIndex = 97
        Me.keyCfr.Text = "Confronta"
        Me.keyCfr.TooltipKey = Nothing
        '
        'KeyManVec
        '
        Me.KeyManVec.AltezzaImg = 32
        Me.KeyManVec.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.KeyManVec.DefaultScheme = True
        Me.KeyManVec.DialogResult = System.Windows.Forms.DialogResult.No
        Me.KeyManVec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyManVec.Hint = ""
        Me.KeyManVec.Image = CType(resources.GetObject("KeyManVec.Image"), System.Drawing.Image)
        Me.KeyManVec.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Old
        Me.KeyManVec.LarghezzaImg = 32
        Me.KeyManVec.Location = New System.Drawing.Point(168, 296)
        Me.KeyManVec.Name = "KeyManVec"
        Me.KeyManVec.Scheme = CType(0, PinkieControls.ButtonXP.Schemes)
        Me.KeyManVec.Size = New System.Drawing.Size(112, 40)
        Me.KeyManVec.TabIndex = 96
        Me.KeyManVec.Text = "Mantieni"
        Me.KeyManVec.TooltipKey = Nothing
        '
        'KeySos
        '
        Me.KeySos.AltezzaImg = 32
        Me.KeySos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KeySos.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.KeySos.DefaultScheme = True
        Me.KeySos.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.KeySos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeySos.Hint = ""
        Me.KeySos.Image = CType(resources.GetObject("KeySos.Image"), System.Drawing.Image)
        Me.KeySos.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.KeySos.LarghezzaImg = 32
        Me.KeySos.Location = New System.Drawing.Point(16, 296)
        Me.KeySos.Name = "KeySos"
        Me.KeySos.Scheme = CType(0, PinkieControls.ButtonXP.Schemes)
        Me.KeySos.Size = New System.Drawing.Size(112, 40)
        Me.KeySos.TabIndex = 95
        Me.KeySos.Text = "Sostituisci"
        Me.KeySos.TooltipKey = Nothing
        '
        'frmGstFil
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 352)
        Me.Controls.Add(Me.keyAnn)
        Me.Controls.Add(Me.keyCfr)
        Me.Controls.Add(Me.KeyManVec)
        Me.Controls.Add(Me.KeySos)
        Me.Controls.Add(Me.labTit)
        Me.Controls.Add(Me.labEst)
        Me.Controls.Add(Me.gbFilSor)
        Me.Controls.Add(Me.gbFilDes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmGstFil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmGstFil"
        Me.gbFilDes.ResumeLayout(False)
        Me.gbFilSor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
