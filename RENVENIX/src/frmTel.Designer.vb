Partial Class frmTel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents keyCan As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents ntbNumTel As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents ntbSrv As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents tb As System.Windows.Forms.TextBox
    Friend WithEvents ntbpor As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents sb As System.Windows.Forms.StatusBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTel))
        Me.keyCan = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.ntbNumTel = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbSrv = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbpor = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.tb = New System.Windows.Forms.TextBox
        Me.sb = New System.Windows.Forms.StatusBar
        Me.SuspendLayout()
        '
        'keyCan
        '
        Me.keyCan.AltezzaImg = 16
        Me.keyCan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyCan.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyCan.DefaultScheme = True
        Me.keyCan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.keyCan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyCan.Hint = ""
        Me.keyCan.Image = CType(resources.GetObject("keyCan.Image"), System.Drawing.Image)
        Me.keyCan.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyCan.LarghezzaImg = 16
        Me.keyCan.Location = New System.Drawing.Point(112, 208)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(72, 24)
        Me.keyCan.TabIndex = 26
        Me.keyCan.Text = "&Annulla"
        Me.keyCan.TooltipKey = Nothing
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(8, 208)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(64, 24)
        Me.keyOk.TabIndex = 25
        Me.keyOk.Text = "Invia"
        Me.keyOk.TooltipKey = Nothing
        '
        'ntbNumTel
        '
        Me.ntbNumTel.AllowDrop = True
        Me.ntbNumTel.BackColor = System.Drawing.SystemColors.Control
        Me.ntbNumTel.ColFntLab = Nothing
        Me.ntbNumTel.ColFntTb = Nothing
        Me.ntbNumTel.DimHLab = 20
        Me.ntbNumTel.DimWLab = 55
        Me.ntbNumTel.DockPadding.Left = 65
        Me.ntbNumTel.Enabled = False
        Me.ntbNumTel.Filtro = Nothing
        Me.ntbNumTel.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNumTel.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNumTel.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbNumTel.Location = New System.Drawing.Point(16, 8)
        Me.ntbNumTel.MaxLenght = 32767
        Me.ntbNumTel.Name = "ntbNumTel"
        Me.ntbNumTel.Numerica = False
        Me.ntbNumTel.NumLine = 0
        Me.ntbNumTel.PasswordChar = ChrW(0)
        Me.ntbNumTel.PortaModem = 0
        Me.ntbNumTel.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbNumTel.ReaOnl = False
        Me.ntbNumTel.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbNumTel.Size = New System.Drawing.Size(168, 24)
        Me.ntbNumTel.TabIndex = 24
        Me.ntbNumTel.Testo = ""
        Me.ntbNumTel.Testolabel = "Numero : "
        Me.ntbNumTel.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbNumTel.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbNumTel.Tooltip = False
        Me.ntbNumTel.Touch = False
        '
        'ntbSrv
        '
        Me.ntbSrv.AllowDrop = True
        Me.ntbSrv.BackColor = System.Drawing.SystemColors.Control
        Me.ntbSrv.ColFntLab = Nothing
        Me.ntbSrv.ColFntTb = Nothing
        Me.ntbSrv.DimHLab = 20
        Me.ntbSrv.DimWLab = 55
        Me.ntbSrv.DockPadding.Left = 65
        Me.ntbSrv.Filtro = Nothing
        Me.ntbSrv.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbSrv.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbSrv.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbSrv.Location = New System.Drawing.Point(16, 41)
        Me.ntbSrv.MaxLenght = 32767
        Me.ntbSrv.Name = "ntbSrv"
        Me.ntbSrv.Numerica = False
        Me.ntbSrv.NumLine = 0
        Me.ntbSrv.PasswordChar = ChrW(0)
        Me.ntbSrv.PortaModem = 0
        Me.ntbSrv.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbSrv.ReaOnl = False
        Me.ntbSrv.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbSrv.Size = New System.Drawing.Size(168, 24)
        Me.ntbSrv.TabIndex = 23
        Me.ntbSrv.Testo = "203.0.113.12"
        Me.ntbSrv.Testolabel = "Server :"
        Me.ntbSrv.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbSrv.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbSrv.Tooltip = False
        Me.ntbSrv.Touch = False
        '
        'ntbpor
        '
        Me.ntbpor.AllowDrop = True
        Me.ntbpor.BackColor = System.Drawing.SystemColors.Control
        Me.ntbpor.ColFntLab = Nothing
        Me.ntbpor.ColFntTb = Nothing
        Me.ntbpor.DimHLab = 20
        Me.ntbpor.DimWLab = 55
        Me.ntbpor.DockPadding.Left = 65
        Me.ntbpor.Filtro = Nothing
        Me.ntbpor.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbpor.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbpor.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbpor.Location = New System.Drawing.Point(16, 72)
        Me.ntbpor.MaxLenght = 32767
        Me.ntbpor.Name = "ntbpor"
        Me.ntbpor.Numerica = False
        Me.ntbpor.NumLine = 0
        Me.ntbpor.PasswordChar = ChrW(0)
        Me.ntbpor.PortaModem = 0
        Me.ntbpor.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbpor.ReaOnl = False
        Me.ntbpor.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbpor.Size = New System.Drawing.Size(168, 24)
        Me.ntbpor.TabIndex = 28
        Me.ntbpor.Testo = "1366"
        Me.ntbpor.Testolabel = "Porta :"
        Me.ntbpor.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbpor.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbpor.Tooltip = False
        Me.ntbpor.Touch = False
        '
        'tb
        '
        Me.tb.Location = New System.Drawing.Point(16, 104)
        Me.tb.Multiline = True
        Me.tb.Name = "tb"
        Me.tb.Size = New System.Drawing.Size(168, 80)
        Me.tb.TabIndex = 29
        Me.tb.Text = ""
        '
        'sb
        '
        Me.sb.Location = New System.Drawing.Point(0, 246)
        Me.sb.Name = "sb"
        Me.sb.Size = New System.Drawing.Size(200, 24)
        Me.sb.TabIndex = 30
        '
        'frmTel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(200, 270)
        Me.Controls.Add(Me.sb)
        Me.Controls.Add(Me.tb)
        Me.Controls.Add(Me.ntbpor)
        Me.Controls.Add(Me.keyCan)
        Me.Controls.Add(Me.keyOk)
        Me.Controls.Add(Me.ntbNumTel)
        Me.Controls.Add(Me.ntbSrv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTel"
        Me.Text = "frmTel"
        Me.ResumeLayout(False)

    End Sub

End Class
