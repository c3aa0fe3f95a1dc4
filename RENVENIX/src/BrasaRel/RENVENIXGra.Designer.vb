Namespace BrasaRel
Partial Class RENVENIXGra
    Inherits RENVENIXUserControl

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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RENVENIXGra))
        Me.cbAnn = New System.Windows.Forms.ComboBox
        Me.cbMes = New System.Windows.Forms.ComboBox
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyClo = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keySuc = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyPre = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.cnnLibCon = New CoreLab.PostgreSql.PgSqlConnection
        Me.PgSqlDataAdapter1 = New CoreLab.PostgreSql.PgSqlDataAdapter
        Me.selPre = New CoreLab.PostgreSql.PgSqlCommand
        Me.selPre2 = New CoreLab.PostgreSql.PgSqlCommand
        Me.RenvenixButton1 = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.cbLeg = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbAnn
        '
        Me.cbAnn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAnn.ItemHeight = 13
        Me.cbAnn.Location = New System.Drawing.Point(618, 16)
        Me.cbAnn.Name = "cbAnn"
        Me.cbAnn.Size = New System.Drawing.Size(56, 21)
        Me.cbAnn.TabIndex = 13
        '
        'cbMes
        '
        Me.cbMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbMes.ItemHeight = 13
        Me.cbMes.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.cbMes.Location = New System.Drawing.Point(536, 16)
        Me.cbMes.Name = "cbMes"
        Me.cbMes.Size = New System.Drawing.Size(80, 21)
        Me.cbMes.TabIndex = 12
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyOk.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(674, 16)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(24, 24)
        Me.keyOk.TabIndex = 18
        Me.keyOk.TooltipKey = Nothing
        '
        'keyClo
        '
        Me.keyClo.AltezzaImg = 16
        Me.keyClo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyClo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyClo.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyClo.DefaultScheme = True
        Me.keyClo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyClo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyClo.Hint = ""
        Me.keyClo.Image = CType(resources.GetObject("keyClo.Image"), System.Drawing.Image)
        Me.keyClo.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyClo.LarghezzaImg = 16
        Me.keyClo.Location = New System.Drawing.Point(720, 16)
        Me.keyClo.Name = "keyClo"
        Me.keyClo.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyClo.Size = New System.Drawing.Size(24, 24)
        Me.keyClo.TabIndex = 19
        Me.keyClo.TooltipKey = Nothing
        '
        'keySuc
        '
        Me.keySuc.AltezzaImg = 32
        Me.keySuc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keySuc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keySuc.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keySuc.DefaultScheme = True
        Me.keySuc.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keySuc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keySuc.Hint = ""
        Me.keySuc.Image = CType(resources.GetObject("keySuc.Image"), System.Drawing.Image)
        Me.keySuc.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreDes
        Me.keySuc.LarghezzaImg = 32
        Me.keySuc.Location = New System.Drawing.Point(696, 528)
        Me.keySuc.Name = "keySuc"
        Me.keySuc.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keySuc.Size = New System.Drawing.Size(40, 40)
        Me.keySuc.TabIndex = 20
        Me.keySuc.TooltipKey = Nothing
        '
        'keyPre
        '
        Me.keyPre.AltezzaImg = 32
        Me.keyPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyPre.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyPre.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyPre.DefaultScheme = True
        Me.keyPre.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyPre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyPre.Hint = ""
        Me.keyPre.Image = CType(resources.GetObject("keyPre.Image"), System.Drawing.Image)
        Me.keyPre.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreSin
        Me.keyPre.LarghezzaImg = 32
        Me.keyPre.Location = New System.Drawing.Point(16, 528)
        Me.keyPre.Name = "keyPre"
        Me.keyPre.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyPre.Size = New System.Drawing.Size(40, 40)
        Me.keyPre.TabIndex = 21
        Me.keyPre.TooltipKey = Nothing
        '
        'cnnLibCon
        '
        Me.cnnLibCon.Name = "cnnLibCon"
        '
        'selPre
        '
        Me.selPre.CommandText = resources.GetString("selPre.CommandText")
        Me.selPre.Name = "selPre"
        '
        'selPre2
        '
        Me.selPre2.CommandText = resources.GetString("selPre2.CommandText")
        Me.selPre2.Name = "selPre2"
        '
        'RenvenixButton1
        '
        Me.RenvenixButton1.AltezzaImg = 16
        Me.RenvenixButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RenvenixButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RenvenixButton1.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RenvenixButton1.DefaultScheme = True
        Me.RenvenixButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.RenvenixButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RenvenixButton1.Hint = ""
        Me.RenvenixButton1.Image = CType(resources.GetObject("RenvenixButton1.Image"), System.Drawing.Image)
        Me.RenvenixButton1.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Inf
        Me.RenvenixButton1.LarghezzaImg = 16
        Me.RenvenixButton1.Location = New System.Drawing.Point(696, 16)
        Me.RenvenixButton1.Name = "RenvenixButton1"
        Me.RenvenixButton1.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.RenvenixButton1.Size = New System.Drawing.Size(24, 24)
        Me.RenvenixButton1.TabIndex = 23
        Me.RenvenixButton1.TooltipKey = Nothing
        '
        'cbLeg
        '
        Me.cbLeg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLeg.ItemHeight = 13
        Me.cbLeg.Items.AddRange(New Object() {"Predefinito", "Righe", "Colonne", "Tabella"})
        Me.cbLeg.Location = New System.Drawing.Point(665, 46)
        Me.cbLeg.Name = "cbLeg"
        Me.cbLeg.Size = New System.Drawing.Size(79, 21)
        Me.cbLeg.TabIndex = 24
        Me.cbLeg.Text = "Predefinito"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(580, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Tipo Legenda :"
        '
        'RENVENIXGra
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbLeg)
        Me.Controls.Add(Me.RenvenixButton1)
        Me.Controls.Add(Me.keySuc)
        Me.Controls.Add(Me.keyPre)
        Me.Controls.Add(Me.keyClo)
        Me.Controls.Add(Me.keyOk)
        Me.Controls.Add(Me.cbAnn)
        Me.Controls.Add(Me.cbMes)
        Me.Name = "RENVENIXGra"
        Me.Size = New System.Drawing.Size(744, 576)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbAnn As System.Windows.Forms.ComboBox
    Friend WithEvents cbMes As System.Windows.Forms.ComboBox
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyClo As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keySuc As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyPre As RENVENIX.RENVENIXButtons.RENVENIXButton
    Private WithEvents cnnLibCon As CoreLab.PostgreSql.PgSqlConnection
    Private WithEvents PgSqlDataAdapter1 As CoreLab.PostgreSql.PgSqlDataAdapter
    Private WithEvents selPre As CoreLab.PostgreSql.PgSqlCommand
    Friend WithEvents RenvenixButton1 As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents cbLeg As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents selPre2 As CoreLab.PostgreSql.PgSqlCommand

End Class
End Namespace
