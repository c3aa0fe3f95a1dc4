Partial Class frmCalCod
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ntbCog As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents ntbNom As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents keyCal As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents cbSes As System.Windows.Forms.ComboBox
    Friend WithEvents ntbCap As RENVENIX.BrasaRel.RENVENIXTextBoxExt
    Friend WithEvents labCodFis As System.Windows.Forms.Label
    Friend WithEvents keyAnn As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCalCod))
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.labCodFis = New System.Windows.Forms.Label
        Me.cbSes = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ntbNom = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbCog = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.ntbCap = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.keyCal = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyAnn = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.SuspendLayout()
        '
        'dtp
        '
        Me.dtp.CustomFormat = ""
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(96, 72)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(104, 20)
        Me.dtp.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Data di nascita"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labCodFis
        '
        Me.labCodFis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labCodFis.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCodFis.ForeColor = System.Drawing.Color.Black
        Me.labCodFis.Location = New System.Drawing.Point(8, 208)
        Me.labCodFis.Name = "labCodFis"
        Me.labCodFis.Size = New System.Drawing.Size(192, 24)
        Me.labCodFis.TabIndex = 20
        '
        'cbSes
        '
        Me.cbSes.Items.AddRange(New Object() {"Maschile", "Femminile"})
        Me.cbSes.Location = New System.Drawing.Point(96, 104)
        Me.cbSes.Name = "cbSes"
        Me.cbSes.Size = New System.Drawing.Size(104, 21)
        Me.cbSes.TabIndex = 3
        Me.cbSes.Text = "Maschile"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Sesso"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ntbNom
        '
        Me.ntbNom.AllowDrop = True
        Me.ntbNom.BackColor = System.Drawing.SystemColors.Control
        Me.ntbNom.CapNascita = Nothing
        Me.ntbNom.CodiceFiscale = Nothing
        Me.ntbNom.Cognome = Nothing
        Me.ntbNom.ColFntLab = Nothing
        Me.ntbNom.ColFntTb = Nothing
        Me.ntbNom.Data = Nothing
        Me.ntbNom.DimHLab = 24
        Me.ntbNom.DimWLab = 80
        Me.ntbNom.DockPadding.Left = 90
        Me.ntbNom.Filtro = Nothing
        Me.ntbNom.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNom.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbNom.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbNom.Location = New System.Drawing.Point(8, 8)
        Me.ntbNom.MaxLenght = 32767
        Me.ntbNom.Name = "ntbNom"
        Me.ntbNom.Nome = Nothing
        Me.ntbNom.Numerica = False
        Me.ntbNom.NumLine = 0
        Me.ntbNom.PartitaIva = Nothing
        Me.ntbNom.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbNom.PortaModem = 0
        Me.ntbNom.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbNom.ReaOnl = False
        Me.ntbNom.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbNom.Sesso = ""
        Me.ntbNom.Size = New System.Drawing.Size(192, 24)
        Me.ntbNom.TabIndex = 0
        Me.ntbNom.Testo = ""
        Me.ntbNom.Testolabel = "Nome"
        Me.ntbNom.TextAllignLab = System.Drawing.ContentAlignment.MiddleRight
        Me.ntbNom.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbNom.Tooltip = False
        Me.ntbNom.Touch = False
        '
        'ntbCog
        '
        Me.ntbCog.AllowDrop = True
        Me.ntbCog.BackColor = System.Drawing.SystemColors.Control
        Me.ntbCog.CapNascita = Nothing
        Me.ntbCog.CodiceFiscale = Nothing
        Me.ntbCog.Cognome = Nothing
        Me.ntbCog.ColFntLab = Nothing
        Me.ntbCog.ColFntTb = Nothing
        Me.ntbCog.Data = Nothing
        Me.ntbCog.DimHLab = 24
        Me.ntbCog.DimWLab = 80
        Me.ntbCog.DockPadding.Left = 90
        Me.ntbCog.Filtro = Nothing
        Me.ntbCog.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbCog.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbCog.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbCog.Location = New System.Drawing.Point(8, 40)
        Me.ntbCog.MaxLenght = 32767
        Me.ntbCog.Name = "ntbCog"
        Me.ntbCog.Nome = Nothing
        Me.ntbCog.Numerica = False
        Me.ntbCog.NumLine = 0
        Me.ntbCog.PartitaIva = Nothing
        Me.ntbCog.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbCog.PortaModem = 0
        Me.ntbCog.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbCog.ReaOnl = False
        Me.ntbCog.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbCog.Sesso = ""
        Me.ntbCog.Size = New System.Drawing.Size(192, 24)
        Me.ntbCog.TabIndex = 1
        Me.ntbCog.Testo = ""
        Me.ntbCog.Testolabel = "Cognome"
        Me.ntbCog.TextAllignLab = System.Drawing.ContentAlignment.MiddleRight
        Me.ntbCog.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbCog.Tooltip = False
        Me.ntbCog.Touch = False
        '
        'ntbCap
        '
        Me.ntbCap.AllowDrop = True
        Me.ntbCap.BackColor = System.Drawing.SystemColors.Control
        Me.ntbCap.CapNascita = Nothing
        Me.ntbCap.CodiceFiscale = Nothing
        Me.ntbCap.Cognome = Nothing
        Me.ntbCap.ColFntLab = Nothing
        Me.ntbCap.ColFntTb = Nothing
        Me.ntbCap.Data = Nothing
        Me.ntbCap.DimHLab = 24
        Me.ntbCap.DimWLab = 80
        Me.ntbCap.DockPadding.Left = 90
        Me.ntbCap.Filtro = Nothing
        Me.ntbCap.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbCap.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ntbCap.ImmagineKeyEveExt = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.ntbCap.Location = New System.Drawing.Point(8, 136)
        Me.ntbCap.MaxLenght = 4
        Me.ntbCap.Name = "ntbCap"
        Me.ntbCap.Nome = Nothing
        Me.ntbCap.Numerica = False
        Me.ntbCap.NumLine = 0
        Me.ntbCap.PartitaIva = Nothing
        Me.ntbCap.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ntbCap.PortaModem = 0
        Me.ntbCap.PosizioneLabel = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.ntbCap.ReaOnl = False
        Me.ntbCap.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ntbCap.Sesso = ""
        Me.ntbCap.Size = New System.Drawing.Size(192, 24)
        Me.ntbCap.TabIndex = 4
        Me.ntbCap.Testo = ""
        Me.ntbCap.Testolabel = "Cod. Catastale"
        Me.ntbCap.TextAllignLab = System.Drawing.ContentAlignment.MiddleRight
        Me.ntbCap.Tipo = RENVENIX.BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.ntbCap.Tooltip = False
        Me.ntbCap.Touch = False
        '
        'keyCal
        '
        Me.keyCal.AltezzaImg = 16
        Me.keyCal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyCal.DefaultScheme = True
        Me.keyCal.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyCal.Hint = ""
        Me.keyCal.Image = CType(resources.GetObject("keyCal.Image"), System.Drawing.Image)
        Me.keyCal.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Clc
        Me.keyCal.LarghezzaImg = 16
        Me.keyCal.Location = New System.Drawing.Point(64, 168)
        Me.keyCal.Name = "keyCal"
        Me.keyCal.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCal.Size = New System.Drawing.Size(88, 32)
        Me.keyCal.TabIndex = 5
        Me.keyCal.Text = "Calcola"
        Me.keyCal.TooltipKey = Nothing
        '
        'keyAnn
        '
        Me.keyAnn.AltezzaImg = 16
        Me.keyAnn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyAnn.DefaultScheme = True
        Me.keyAnn.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyAnn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyAnn.Hint = ""
        Me.keyAnn.Image = CType(resources.GetObject("keyAnn.Image"), System.Drawing.Image)
        Me.keyAnn.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyAnn.LarghezzaImg = 16
        Me.keyAnn.Location = New System.Drawing.Point(120, 248)
        Me.keyAnn.Name = "keyAnn"
        Me.keyAnn.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyAnn.Size = New System.Drawing.Size(80, 32)
        Me.keyAnn.TabIndex = 7
        Me.keyAnn.Text = "Annulla"
        Me.keyAnn.TooltipKey = Nothing
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyOk.Enabled = False
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(8, 248)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(80, 32)
        Me.keyOk.TabIndex = 6
        Me.keyOk.Text = "OK"
        Me.keyOk.TooltipKey = Nothing
        '
        'frmCalCod
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(210, 286)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbSes)
        Me.Controls.Add(Me.labCodFis)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.ntbCap)
        Me.Controls.Add(Me.ntbCog)
        Me.Controls.Add(Me.ntbNom)
        Me.Controls.Add(Me.keyCal)
        Me.Controls.Add(Me.keyAnn)
        Me.Controls.Add(Me.keyOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCalCod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcola codice fiscale"
        Me.ResumeLayout(False)

    End Sub

End Class
