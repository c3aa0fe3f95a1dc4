Partial Class frmFax
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents ntbMit As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyCan As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents ntbSrv As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents chkLoc As System.Windows.Forms.CheckBox
    Friend WithEvents ntbNomVis As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents ntbPthFil As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents ntbNumFax As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents ntbTitDoc As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFax))
        Me.ntbSrv = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.chkLoc = New System.Windows.Forms.CheckBox
        Me.ntbMit = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbNomVis = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbPthFil = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbNumFax = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyCan = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.ntbTitDoc = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.SuspendLayout()
        '
        'ntbSrv
        '
        Me.ntbSrv.AllowDrop = True
        Me.ntbSrv.BackColor = System.Drawing.SystemColors.Control
        Me.ntbSrv.ColFntLab = Nothing
        Me.ntbSrv.ColFntTb = Nothing
        Me.ntbSrv.DimHLab = 20
        Me.ntbSrv.DimWLab = 52
        Me.ntbSrv.DockPadding.Left = 62
        Me.ntbSrv.Filtro = Nothing
        Me.ntbSrv.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbSrv.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbSrv.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbSrv.Location = New System.Drawing.Point(16, 48)
        Me.ntbSrv.MaxLenght = 32767
        Me.ntbSrv.Name = "ntbSrv"
        Me.ntbSrv.Numerica = False
        Me.ntbSrv.NumLine = 0
        Me.ntbSrv.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbSrv.PortaModem = 0
        Me.ntbSrv.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbSrv.ReaOnl = False
        Me.ntbSrv.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbSrv.Size = New System.Drawing.Size(208, 24)
        Me.ntbSrv.TabIndex = 0
        Me.ntbSrv.Testo = "\\fax-server.example"
        Me.ntbSrv.Testolabel = "Server :"
        Me.ntbSrv.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbSrv.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbSrv.Tooltip = False
        Me.ntbSrv.Touch = False
        '
        'chkLoc
        '
        Me.chkLoc.Location = New System.Drawing.Point(120, 72)
        Me.chkLoc.Name = "chkLoc"
        Me.chkLoc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLoc.Size = New System.Drawing.Size(104, 16)
        Me.chkLoc.TabIndex = 1
        Me.chkLoc.Text = "localhost"
        '
        'ntbMit
        '
        Me.ntbMit.AllowDrop = True
        Me.ntbMit.BackColor = System.Drawing.SystemColors.Control
        Me.ntbMit.ColFntLab = Nothing
        Me.ntbMit.ColFntTb = Nothing
        Me.ntbMit.DimHLab = 20
        Me.ntbMit.DimWLab = 52
        Me.ntbMit.DockPadding.Left = 62
        Me.ntbMit.Filtro = Nothing
        Me.ntbMit.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbMit.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbMit.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbMit.Location = New System.Drawing.Point(16, 160)
        Me.ntbMit.MaxLenght = 32767
        Me.ntbMit.Name = "ntbMit"
        Me.ntbMit.Numerica = False
        Me.ntbMit.NumLine = 0
        Me.ntbMit.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbMit.PortaModem = 0
        Me.ntbMit.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbMit.ReaOnl = False
        Me.ntbMit.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbMit.Size = New System.Drawing.Size(208, 24)
        Me.ntbMit.TabIndex = 2
        Me.ntbMit.Testo = ""
        Me.ntbMit.Testolabel = "Mittente :"
        Me.ntbMit.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbMit.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbMit.Tooltip = False
        Me.ntbMit.Touch = False
        '
        'ntbNomVis
        '
        Me.ntbNomVis.AllowDrop = True
        Me.ntbNomVis.BackColor = System.Drawing.SystemColors.Control
        Me.ntbNomVis.ColFntLab = Nothing
        Me.ntbNomVis.ColFntTb = Nothing
        Me.ntbNomVis.DimHLab = 20
        Me.ntbNomVis.DimWLab = 102
        Me.ntbNomVis.DockPadding.Left = 112
        Me.ntbNomVis.Filtro = Nothing
        Me.ntbNomVis.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNomVis.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNomVis.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbNomVis.Location = New System.Drawing.Point(16, 192)
        Me.ntbNomVis.MaxLenght = 32767
        Me.ntbNomVis.Name = "ntbNomVis"
        Me.ntbNomVis.Numerica = False
        Me.ntbNomVis.NumLine = 0
        Me.ntbNomVis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbNomVis.PortaModem = 0
        Me.ntbNomVis.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbNomVis.ReaOnl = False
        Me.ntbNomVis.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbNomVis.Size = New System.Drawing.Size(208, 24)
        Me.ntbNomVis.TabIndex = 3
        Me.ntbNomVis.Testo = ""
        Me.ntbNomVis.Testolabel = "Nome visualizzato : "
        Me.ntbNomVis.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbNomVis.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbNomVis.Tooltip = False
        Me.ntbNomVis.Touch = False
        '
        'ntbPthFil
        '
        Me.ntbPthFil.AllowDrop = True
        Me.ntbPthFil.BackColor = System.Drawing.SystemColors.Control
        Me.ntbPthFil.ColFntLab = Nothing
        Me.ntbPthFil.ColFntTb = Nothing
        Me.ntbPthFil.DimHLab = 20
        Me.ntbPthFil.DimWLab = 52
        Me.ntbPthFil.DockPadding.Left = 62
        Me.ntbPthFil.DockPadding.Right = 25
        Me.ntbPthFil.Filtro = "Documenti di world (*.doc)|*.doc"
        Me.ntbPthFil.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbPthFil.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbPthFil.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbPthFil.Location = New System.Drawing.Point(16, 128)
        Me.ntbPthFil.MaxLenght = 32767
        Me.ntbPthFil.Name = "ntbPthFil"
        Me.ntbPthFil.Numerica = False
        Me.ntbPthFil.NumLine = 0
        Me.ntbPthFil.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbPthFil.PortaModem = 0
        Me.ntbPthFil.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbPthFil.ReaOnl = False
        Me.ntbPthFil.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbPthFil.Size = New System.Drawing.Size(208, 24)
        Me.ntbPthFil.TabIndex = 4
        Me.ntbPthFil.Testo = ""
        Me.ntbPthFil.Testolabel = "Path file : "
        Me.ntbPthFil.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbPthFil.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_SFoglia
        Me.ntbPthFil.Tooltip = False
        Me.ntbPthFil.Touch = False
        '
        'ntbNumFax
        '
        Me.ntbNumFax.AllowDrop = True
        Me.ntbNumFax.BackColor = System.Drawing.SystemColors.Control
        Me.ntbNumFax.ColFntLab = Nothing
        Me.ntbNumFax.ColFntTb = Nothing
        Me.ntbNumFax.DimHLab = 20
        Me.ntbNumFax.DimWLab = 70
        Me.ntbNumFax.DockPadding.Left = 80
        Me.ntbNumFax.Enabled = False
        Me.ntbNumFax.Filtro = Nothing
        Me.ntbNumFax.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNumFax.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNumFax.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbNumFax.Location = New System.Drawing.Point(16, 16)
        Me.ntbNumFax.MaxLenght = 32767
        Me.ntbNumFax.Name = "ntbNumFax"
        Me.ntbNumFax.Numerica = False
        Me.ntbNumFax.NumLine = 0
        Me.ntbNumFax.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbNumFax.PortaModem = 0
        Me.ntbNumFax.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbNumFax.ReaOnl = False
        Me.ntbNumFax.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbNumFax.Size = New System.Drawing.Size(208, 24)
        Me.ntbNumFax.TabIndex = 5
        Me.ntbNumFax.Testo = ""
        Me.ntbNumFax.Testolabel = "Numero fax : "
        Me.ntbNumFax.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbNumFax.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbNumFax.Tooltip = False
        Me.ntbNumFax.Touch = False
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(8, 232)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(80, 32)
        Me.keyOk.TabIndex = 19
        Me.keyOk.Text = "Invia"
        '
        'keyCan
        '
        Me.keyCan.AltezzaImg = 16
        Me.keyCan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyCan.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyCan.DefaultScheme = True
        Me.keyCan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.keyCan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyCan.Hint = ""
        Me.keyCan.Image = CType(resources.GetObject("keyCan.Image"), System.Drawing.Image)
        Me.keyCan.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyCan.LarghezzaImg = 16
        Me.keyCan.Location = New System.Drawing.Point(152, 232)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(80, 32)
        Me.keyCan.TabIndex = 21
        Me.keyCan.Text = "&Annulla"
        '
        'ntbTitDoc
        '
        Me.ntbTitDoc.AllowDrop = True
        Me.ntbTitDoc.BackColor = System.Drawing.SystemColors.Control
        Me.ntbTitDoc.ColFntLab = Nothing
        Me.ntbTitDoc.ColFntTb = Nothing
        Me.ntbTitDoc.DimHLab = 20
        Me.ntbTitDoc.DimWLab = 70
        Me.ntbTitDoc.DockPadding.Left = 80
        Me.ntbTitDoc.Filtro = Nothing
        Me.ntbTitDoc.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbTitDoc.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbTitDoc.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbTitDoc.Location = New System.Drawing.Point(16, 96)
        Me.ntbTitDoc.MaxLenght = 32767
        Me.ntbTitDoc.Name = "ntbTitDoc"
        Me.ntbTitDoc.Numerica = False
        Me.ntbTitDoc.NumLine = 0
        Me.ntbTitDoc.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbTitDoc.PortaModem = 0
        Me.ntbTitDoc.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbTitDoc.ReaOnl = False
        Me.ntbTitDoc.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbTitDoc.Size = New System.Drawing.Size(208, 24)
        Me.ntbTitDoc.TabIndex = 22
        Me.ntbTitDoc.Testo = ""
        Me.ntbTitDoc.Testolabel = "Titolo doc :"
        Me.ntbTitDoc.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.ntbTitDoc.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbTitDoc.Tooltip = False
        Me.ntbTitDoc.Touch = False
        '
        'frmFax
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 278)
        Me.Controls.Add(Me.ntbTitDoc)
        Me.Controls.Add(Me.keyCan)
        Me.Controls.Add(Me.keyOk)
        Me.Controls.Add(Me.ntbNumFax)
        Me.Controls.Add(Me.ntbPthFil)
        Me.Controls.Add(Me.ntbNomVis)
        Me.Controls.Add(Me.ntbMit)
        Me.Controls.Add(Me.ntbSrv)
        Me.Controls.Add(Me.chkLoc)
        Me.Name = "frmFax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Invia fax..."
        Me.ResumeLayout(False)

    End Sub

End Class
