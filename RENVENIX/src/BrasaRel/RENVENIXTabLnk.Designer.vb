Option Strict Off
Option Explicit On
Namespace BrasaRel
Partial Class RENVENIXTabLnk
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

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

    Friend WithEvents labDat As System.Windows.Forms.Label
    Friend WithEvents ndg As RENVENIXDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents keyNewCor As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyEdiAll As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyClo As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyEli As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyFilCor As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keySu As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyGiu As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyEdiSin As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyEdiEle As RENVENIX.RENVENIXButtons.RENVENIXButton
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXTabLnk))
        Me.labDat = New System.Windows.Forms.Label
        Me.ndg = New RENVENIX.BrasaRel.RENVENIXDataGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.keyNewCor = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyEdiSin = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyEdiEle = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyEdiAll = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyClo = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyEli = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyFilCor = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keySu = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyGiu = New RENVENIX.RENVENIXButtons.RENVENIXButton
        CType(Me.ndg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'labDat
        '
        Me.labDat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.labDat.BackColor = System.Drawing.SystemColors.Control
        Me.labDat.Location = New System.Drawing.Point(0, 0)
        Me.labDat.Name = "labDat"
        Me.labDat.Size = New System.Drawing.Size(128, 22)
        Me.labDat.TabIndex = 0
        '
        'ndg
        '
        Me.ndg.BackColor = System.Drawing.SystemColors.Control
        Me.ndg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ndg.CaptionVisible = False
        Me.ndg.cnnStr = Nothing
        Me.ndg.CopRecClo = False
        Me.ndg.DataMember = ""
        Me.ndg.DatPro = Nothing
        Me.ndg.Dis = False
        Me.ndg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ndg.dsEle = Nothing
        Me.ndg.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ndg.Location = New System.Drawing.Point(2, 26)
        Me.ndg.Name = "ndg"
        Me.ndg.NoFill = False
        Me.ndg.Size = New System.Drawing.Size(322, 124)
        Me.ndg.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.keyNewCor)
        Me.Panel1.Controls.Add(Me.keyEdiSin)
        Me.Panel1.Controls.Add(Me.keyEdiEle)
        Me.Panel1.Controls.Add(Me.keyEdiAll)
        Me.Panel1.Controls.Add(Me.keyClo)
        Me.Panel1.Controls.Add(Me.keyEli)
        Me.Panel1.Controls.Add(Me.keyFilCor)
        Me.Panel1.Controls.Add(Me.keySu)
        Me.Panel1.Controls.Add(Me.keyGiu)
        Me.Panel1.Controls.Add(Me.labDat)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 24)
        Me.Panel1.TabIndex = 26
        '
        'keyNewCor
        '
        Me.keyNewCor.AltezzaImg = 16
        Me.keyNewCor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyNewCor.DefaultScheme = True
        Me.keyNewCor.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyNewCor.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyNewCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyNewCor.Hint = "Nuovo"
        Me.keyNewCor.Image = CType(resources.GetObject("keyNewCor.Image"), System.Drawing.Image)
        Me.keyNewCor.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.nuo
        Me.keyNewCor.LarghezzaImg = 16
        Me.keyNewCor.Location = New System.Drawing.Point(106, 0)
        Me.keyNewCor.Name = "keyNewCor"
        Me.keyNewCor.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyNewCor.Size = New System.Drawing.Size(24, 24)
        Me.keyNewCor.TabIndex = 36
        Me.keyNewCor.TooltipKey = "Nuovo"
        '
        'keyEdiSin
        '
        Me.keyEdiSin.AltezzaImg = 16
        Me.keyEdiSin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyEdiSin.DefaultScheme = True
        Me.keyEdiSin.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyEdiSin.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyEdiSin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyEdiSin.Hint = "Modifica"
        Me.keyEdiSin.Image = CType(resources.GetObject("keyEdiSin.Image"), System.Drawing.Image)
        Me.keyEdiSin.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Modi
        Me.keyEdiSin.LarghezzaImg = 16
        Me.keyEdiSin.Location = New System.Drawing.Point(130, 0)
        Me.keyEdiSin.Name = "keyEdiSin"
        Me.keyEdiSin.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyEdiSin.Size = New System.Drawing.Size(24, 24)
        Me.keyEdiSin.TabIndex = 37
        Me.keyEdiSin.TooltipKey = "Modifica"
        '
        'keyEdiEle
        '
        Me.keyEdiEle.AltezzaImg = 16
        Me.keyEdiEle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyEdiEle.DefaultScheme = True
        Me.keyEdiEle.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyEdiEle.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyEdiEle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyEdiEle.Hint = "Modifica"
        Me.keyEdiEle.Image = CType(resources.GetObject("keyEdiEle.Image"), System.Drawing.Image)
        Me.keyEdiEle.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.modEle
        Me.keyEdiEle.LarghezzaImg = 16
        Me.keyEdiEle.Location = New System.Drawing.Point(154, 0)
        Me.keyEdiEle.Name = "keyEdiEle"
        Me.keyEdiEle.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyEdiEle.Size = New System.Drawing.Size(24, 24)
        Me.keyEdiEle.TabIndex = 38
        Me.keyEdiEle.TooltipKey = "Modifica"
        '
        'keyEdiAll
        '
        Me.keyEdiAll.AltezzaImg = 16
        Me.keyEdiAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyEdiAll.DefaultScheme = True
        Me.keyEdiAll.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyEdiAll.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyEdiAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyEdiAll.Hint = "Modifica tutto"
        Me.keyEdiAll.Image = CType(resources.GetObject("keyEdiAll.Image"), System.Drawing.Image)
        Me.keyEdiAll.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.ModiAll
        Me.keyEdiAll.LarghezzaImg = 16
        Me.keyEdiAll.Location = New System.Drawing.Point(178, 0)
        Me.keyEdiAll.Name = "keyEdiAll"
        Me.keyEdiAll.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyEdiAll.Size = New System.Drawing.Size(24, 24)
        Me.keyEdiAll.TabIndex = 33
        Me.keyEdiAll.TooltipKey = "Modifica tutto"
        '
        'keyClo
        '
        Me.keyClo.AltezzaImg = 16
        Me.keyClo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyClo.DefaultScheme = True
        Me.keyClo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyClo.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyClo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyClo.Hint = "Clona"
        Me.keyClo.Image = CType(resources.GetObject("keyClo.Image"), System.Drawing.Image)
        Me.keyClo.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Clo
        Me.keyClo.LarghezzaImg = 16
        Me.keyClo.Location = New System.Drawing.Point(202, 0)
        Me.keyClo.Name = "keyClo"
        Me.keyClo.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyClo.Size = New System.Drawing.Size(24, 24)
        Me.keyClo.TabIndex = 35
        Me.keyClo.TooltipKey = "Clona"
        '
        'keyEli
        '
        Me.keyEli.AltezzaImg = 16
        Me.keyEli.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyEli.DefaultScheme = True
        Me.keyEli.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyEli.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyEli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyEli.Hint = "Elimina"
        Me.keyEli.Image = CType(resources.GetObject("keyEli.Image"), System.Drawing.Image)
        Me.keyEli.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Del
        Me.keyEli.LarghezzaImg = 16
        Me.keyEli.Location = New System.Drawing.Point(226, 0)
        Me.keyEli.Name = "keyEli"
        Me.keyEli.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyEli.Size = New System.Drawing.Size(24, 24)
        Me.keyEli.TabIndex = 34
        Me.keyEli.TooltipKey = "Elimina"
        '
        'keyFilCor
        '
        Me.keyFilCor.AltezzaImg = 16
        Me.keyFilCor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyFilCor.DefaultScheme = True
        Me.keyFilCor.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyFilCor.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyFilCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyFilCor.Hint = "Filtra"
        Me.keyFilCor.Image = CType(resources.GetObject("keyFilCor.Image"), System.Drawing.Image)
        Me.keyFilCor.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Prv
        Me.keyFilCor.LarghezzaImg = 16
        Me.keyFilCor.Location = New System.Drawing.Point(250, 0)
        Me.keyFilCor.Name = "keyFilCor"
        Me.keyFilCor.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyFilCor.Size = New System.Drawing.Size(24, 24)
        Me.keyFilCor.TabIndex = 30
        Me.keyFilCor.TooltipKey = "Filtra"
        '
        'keySu
        '
        Me.keySu.AltezzaImg = 16
        Me.keySu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keySu.DefaultScheme = True
        Me.keySu.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keySu.Dock = System.Windows.Forms.DockStyle.Right
        Me.keySu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keySu.Hint = "Sposta su"
        Me.keySu.Image = CType(resources.GetObject("keySu.Image"), System.Drawing.Image)
        Me.keySu.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.FreSu
        Me.keySu.LarghezzaImg = 16
        Me.keySu.Location = New System.Drawing.Point(274, 0)
        Me.keySu.Name = "keySu"
        Me.keySu.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keySu.Size = New System.Drawing.Size(24, 24)
        Me.keySu.TabIndex = 31
        Me.keySu.TooltipKey = "Sposta su"
        '
        'keyGiu
        '
        Me.keyGiu.AltezzaImg = 16
        Me.keyGiu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyGiu.DefaultScheme = True
        Me.keyGiu.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyGiu.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyGiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyGiu.Hint = "Sposta giu"
        Me.keyGiu.Image = CType(resources.GetObject("keyGiu.Image"), System.Drawing.Image)
        Me.keyGiu.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.FreGiu
        Me.keyGiu.LarghezzaImg = 16
        Me.keyGiu.Location = New System.Drawing.Point(298, 0)
        Me.keyGiu.Name = "keyGiu"
        Me.keyGiu.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyGiu.Size = New System.Drawing.Size(24, 24)
        Me.keyGiu.TabIndex = 32
        Me.keyGiu.TooltipKey = "Sposta giu"
        '
        'RENVENIXTabLnk
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ndg)
        Me.Controls.Add(Me.Panel1)
        Me.DockPadding.Bottom = 2
        Me.DockPadding.Left = 2
        Me.DockPadding.Right = 2
        Me.DockPadding.Top = 2
        Me.Name = "RENVENIXTabLnk"
        Me.Size = New System.Drawing.Size(326, 152)
        CType(Me.ndg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
