Namespace BrasaRel
Partial Class RENVENIXTabLnkM
    Inherits RENVENIXUserControl

#Region " Codice generato da Progettazione Windows Form "

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents keyFilCor As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keySu As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyGiu As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyAdd As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyRim As RENVENIX.RENVENIXButtons.RENVENIXButton

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXTabLnkM))
        Me.labDat = New System.Windows.Forms.Label
        Me.ndg = New RENVENIX.BrasaRel.RENVENIXDataGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.keyAdd = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyRim = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyFilCor = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keySu = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyGiu = New RENVENIX.RENVENIXButtons.RENVENIXButton
        CType(Me.ndg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'labDat
        '
        Me.labDat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labDat.BackColor = System.Drawing.SystemColors.Control
        Me.labDat.Location = New System.Drawing.Point(0, 0)
        Me.labDat.Name = "labDat"
        Me.labDat.Size = New System.Drawing.Size(200, 22)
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
        Me.ndg.strSqlWhrFil = Nothing
        Me.ndg.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.keyAdd)
        Me.Panel1.Controls.Add(Me.keyRim)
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
        'keyAdd
        '
        Me.keyAdd.AltezzaImg = 16
        Me.keyAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyAdd.DefaultScheme = True
        Me.keyAdd.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyAdd.Hint = "Nuovo"
        Me.keyAdd.Image = CType(resources.GetObject("keyAdd.Image"), System.Drawing.Image)
        Me.keyAdd.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Agg
        Me.keyAdd.LarghezzaImg = 16
        Me.keyAdd.Location = New System.Drawing.Point(202, 0)
        Me.keyAdd.Name = "keyAdd"
        Me.keyAdd.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyAdd.Size = New System.Drawing.Size(24, 24)
        Me.keyAdd.TabIndex = 36
        Me.keyAdd.TooltipKey = "Nuovo"
        '
        'keyRim
        '
        Me.keyRim.AltezzaImg = 16
        Me.keyRim.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyRim.DefaultScheme = True
        Me.keyRim.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyRim.Dock = System.Windows.Forms.DockStyle.Right
        Me.keyRim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyRim.Hint = "Modifica"
        Me.keyRim.Image = CType(resources.GetObject("keyRim.Image"), System.Drawing.Image)
        Me.keyRim.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Rim
        Me.keyRim.LarghezzaImg = 16
        Me.keyRim.Location = New System.Drawing.Point(226, 0)
        Me.keyRim.Name = "keyRim"
        Me.keyRim.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyRim.Size = New System.Drawing.Size(24, 24)
        Me.keyRim.TabIndex = 37
        Me.keyRim.TooltipKey = "Modifica"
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
        Me.keyFilCor.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Prv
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
        Me.keySu.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreSu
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
        Me.keyGiu.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreGiu
        Me.keyGiu.LarghezzaImg = 16
        Me.keyGiu.Location = New System.Drawing.Point(298, 0)
        Me.keyGiu.Name = "keyGiu"
        Me.keyGiu.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyGiu.Size = New System.Drawing.Size(24, 24)
        Me.keyGiu.TabIndex = 32
        Me.keyGiu.TooltipKey = "Sposta giu"
        '
        'RENVENIXTabLnkM
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ndg)
        Me.Controls.Add(Me.Panel1)
        Me.DockPadding.Bottom = 2
        Me.DockPadding.Left = 2
        Me.DockPadding.Right = 2
        Me.DockPadding.Top = 2
        Me.Name = "RENVENIXTabLnkM"
        Me.Size = New System.Drawing.Size(326, 152)
        CType(Me.ndg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
