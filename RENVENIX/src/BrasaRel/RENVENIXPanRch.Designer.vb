Namespace BrasaRel
Partial Class RENVENIXPanRch
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "* NADICOMPONENTI *"

    Friend WithEvents panOpzRic As System.Windows.Forms.Panel
    Friend WithEvents panRicAva As System.Windows.Forms.Panel
    Friend WithEvents panMacRic As System.Windows.Forms.Panel
    Friend WithEvents llabRicAva As System.Windows.Forms.LinkLabel
    Friend WithEvents panRicGen As System.Windows.Forms.Panel
    Friend WithEvents chkRicNtl As System.Windows.Forms.CheckBox
    Friend WithEvents cbSelMod As System.Windows.Forms.ComboBox
    Friend WithEvents LabTxtCnt As System.Windows.Forms.Label
    Friend WithEvents tbTxtCnt As System.Windows.Forms.TextBox
    Friend WithEvents llabRicGen As System.Windows.Forms.LinkLabel
    Friend WithEvents labTitRic As System.Windows.Forms.Label
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents tmrPar As System.Windows.Forms.Timer
    Friend WithEvents dsCmd As System.Data.DataSet
    Friend WithEvents keyFinRic As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents llabMacRic As System.Windows.Forms.LinkLabel

#End Region

#Region "* NADDESIGN *"
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXPanRch))
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.panOpzRic = New System.Windows.Forms.Panel
        Me.panMacRic = New System.Windows.Forms.Panel
        Me.llabMacRic = New System.Windows.Forms.LinkLabel
        Me.panRicAva = New System.Windows.Forms.Panel
        Me.keyFinRic = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.llabRicAva = New System.Windows.Forms.LinkLabel
        Me.panRicGen = New System.Windows.Forms.Panel
        Me.chkRicNtl = New System.Windows.Forms.CheckBox
        Me.cbSelMod = New System.Windows.Forms.ComboBox
        Me.LabTxtCnt = New System.Windows.Forms.Label
        Me.tbTxtCnt = New System.Windows.Forms.TextBox
        Me.llabRicGen = New System.Windows.Forms.LinkLabel
        Me.labTitRic = New System.Windows.Forms.Label
        Me.tmrPar = New System.Windows.Forms.Timer(Me.components)
        Me.dsCmd = New System.Data.DataSet
        Me.panOpzRic.SuspendLayout()
        Me.panRicGen.SuspendLayout()
        CType(Me.dsCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 32
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyOk.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Prv
        Me.keyOk.LarghezzaImg = 32
        Me.keyOk.Location = New System.Drawing.Point(2, 338)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(144, 40)
        Me.keyOk.TabIndex = 20
        Me.keyOk.Text = "Aggiorna ricerca"
        Me.keyOk.TooltipKey = Nothing
        '
        'panOpzRic
        '
        Me.panOpzRic.AutoScroll = True
        Me.panOpzRic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panOpzRic.Controls.Add(Me.panMacRic)
        Me.panOpzRic.Controls.Add(Me.llabMacRic)
        Me.panOpzRic.Controls.Add(Me.panRicAva)
        Me.panOpzRic.Controls.Add(Me.keyOk)
        Me.panOpzRic.Controls.Add(Me.keyFinRic)
        Me.panOpzRic.Controls.Add(Me.llabRicAva)
        Me.panOpzRic.Controls.Add(Me.panRicGen)
        Me.panOpzRic.Controls.Add(Me.llabRicGen)
        Me.panOpzRic.Controls.Add(Me.labTitRic)
        Me.panOpzRic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panOpzRic.DockPadding.All = 2
        Me.panOpzRic.Location = New System.Drawing.Point(0, 0)
        Me.panOpzRic.Name = "panOpzRic"
        Me.panOpzRic.Size = New System.Drawing.Size(152, 424)
        Me.panOpzRic.TabIndex = 21
        '
        'panMacRic
        '
        Me.panMacRic.AutoScroll = True
        Me.panMacRic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMacRic.Dock = System.Windows.Forms.DockStyle.Top
        Me.panMacRic.DockPadding.All = 15
        Me.panMacRic.Location = New System.Drawing.Point(2, 266)
        Me.panMacRic.Name = "panMacRic"
        Me.panMacRic.Size = New System.Drawing.Size(144, 56)
        Me.panMacRic.TabIndex = 10
        Me.panMacRic.Visible = False
        '
        'llabMacRic
        '
        Me.llabMacRic.Dock = System.Windows.Forms.DockStyle.Top
        Me.llabMacRic.Location = New System.Drawing.Point(2, 250)
        Me.llabMacRic.Name = "llabMacRic"
        Me.llabMacRic.Size = New System.Drawing.Size(144, 16)
        Me.llabMacRic.TabIndex = 8
        Me.llabMacRic.TabStop = True
        Me.llabMacRic.Text = "Macro di Ricerca   >>>"
        Me.llabMacRic.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.llabMacRic.VisitedLinkColor = System.Drawing.Color.White
        '
        'panRicAva
        '
        Me.panRicAva.AutoScroll = True
        Me.panRicAva.BackColor = System.Drawing.SystemColors.Control
        Me.panRicAva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panRicAva.Dock = System.Windows.Forms.DockStyle.Top
        Me.panRicAva.DockPadding.Bottom = 15
        Me.panRicAva.DockPadding.Left = 15
        Me.panRicAva.DockPadding.Right = 15
        Me.panRicAva.DockPadding.Top = 15
        Me.panRicAva.Location = New System.Drawing.Point(2, 210)
        Me.panRicAva.Name = "panRicAva"
        Me.panRicAva.Size = New System.Drawing.Size(144, 40)
        Me.panRicAva.TabIndex = 11
        Me.panRicAva.Visible = False
        '
        'keyFinRic
        '
        Me.keyFinRic.AltezzaImg = 32
        Me.keyFinRic.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyFinRic.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyFinRic.DefaultScheme = True
        Me.keyFinRic.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyFinRic.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.keyFinRic.Enabled = False
        Me.keyFinRic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyFinRic.Hint = ""
        Me.keyFinRic.Image = CType(resources.GetObject("keyFinRic.Image"), System.Drawing.Image)
        Me.keyFinRic.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Rim
        Me.keyFinRic.LarghezzaImg = 32
        Me.keyFinRic.Location = New System.Drawing.Point(2, 378)
        Me.keyFinRic.Name = "keyFinRic"
        Me.keyFinRic.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyFinRic.Size = New System.Drawing.Size(144, 40)
        Me.keyFinRic.TabIndex = 22
        Me.keyFinRic.Text = "Annulla Filtro"
        Me.keyFinRic.TooltipKey = Nothing
        Me.keyFinRic.Visible = False
        '
        'llabRicAva
        '
        Me.llabRicAva.Dock = System.Windows.Forms.DockStyle.Top
        Me.llabRicAva.Location = New System.Drawing.Point(2, 194)
        Me.llabRicAva.Name = "llabRicAva"
        Me.llabRicAva.Size = New System.Drawing.Size(144, 16)
        Me.llabRicAva.TabIndex = 6
        Me.llabRicAva.TabStop = True
        Me.llabRicAva.Text = "Ricerca Avanzata  >>>"
        Me.llabRicAva.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.llabRicAva.VisitedLinkColor = System.Drawing.Color.White
        '
        'panRicGen
        '
        Me.panRicGen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panRicGen.Controls.Add(Me.chkRicNtl)
        Me.panRicGen.Controls.Add(Me.cbSelMod)
        Me.panRicGen.Controls.Add(Me.LabTxtCnt)
        Me.panRicGen.Controls.Add(Me.tbTxtCnt)
        Me.panRicGen.Dock = System.Windows.Forms.DockStyle.Top
        Me.panRicGen.Location = New System.Drawing.Point(2, 74)
        Me.panRicGen.Name = "panRicGen"
        Me.panRicGen.Size = New System.Drawing.Size(144, 120)
        Me.panRicGen.TabIndex = 5
        Me.panRicGen.Visible = False
        '
        'chkRicNtl
        '
        Me.chkRicNtl.Checked = True
        Me.chkRicNtl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRicNtl.Location = New System.Drawing.Point(8, 96)
        Me.chkRicNtl.Name = "chkRicNtl"
        Me.chkRicNtl.Size = New System.Drawing.Size(152, 16)
        Me.chkRicNtl.TabIndex = 3
        Me.chkRicNtl.Text = "Abilita Ricerca per NTL"
        '
        'cbSelMod
        '
        Me.cbSelMod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSelMod.Items.AddRange(New Object() {"Contiene", "NON Contiene", "Uguale", "NON Uguale", "Inizia con", "NON Inizia con"})
        Me.cbSelMod.Location = New System.Drawing.Point(8, 32)
        Me.cbSelMod.Name = "cbSelMod"
        Me.cbSelMod.Size = New System.Drawing.Size(124, 21)
        Me.cbSelMod.TabIndex = 2
        '
        'LabTxtCnt
        '
        Me.LabTxtCnt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTxtCnt.Location = New System.Drawing.Point(8, 8)
        Me.LabTxtCnt.Name = "LabTxtCnt"
        Me.LabTxtCnt.Size = New System.Drawing.Size(116, 16)
        Me.LabTxtCnt.TabIndex = 1
        Me.LabTxtCnt.Text = "Testo:"
        Me.LabTxtCnt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tbTxtCnt
        '
        Me.tbTxtCnt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTxtCnt.Location = New System.Drawing.Point(8, 64)
        Me.tbTxtCnt.Name = "tbTxtCnt"
        Me.tbTxtCnt.Size = New System.Drawing.Size(124, 20)
        Me.tbTxtCnt.TabIndex = 0
        Me.tbTxtCnt.Text = ""
        '
        'llabRicGen
        '
        Me.llabRicGen.BackColor = System.Drawing.SystemColors.Control
        Me.llabRicGen.Dock = System.Windows.Forms.DockStyle.Top
        Me.llabRicGen.Location = New System.Drawing.Point(2, 58)
        Me.llabRicGen.Name = "llabRicGen"
        Me.llabRicGen.Size = New System.Drawing.Size(144, 16)
        Me.llabRicGen.TabIndex = 4
        Me.llabRicGen.TabStop = True
        Me.llabRicGen.Text = "Ricerca Generica  >>>"
        Me.llabRicGen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.llabRicGen.VisitedLinkColor = System.Drawing.Color.White
        '
        'labTitRic
        '
        Me.labTitRic.Dock = System.Windows.Forms.DockStyle.Top
        Me.labTitRic.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitRic.ForeColor = System.Drawing.Color.Black
        Me.labTitRic.Location = New System.Drawing.Point(2, 2)
        Me.labTitRic.Name = "labTitRic"
        Me.labTitRic.Size = New System.Drawing.Size(144, 56)
        Me.labTitRic.TabIndex = 0
        Me.labTitRic.Text = "Parametri RICERCA:"
        Me.labTitRic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrPar
        '
        Me.tmrPar.Interval = 5000
        '
        'dsCmd
        '
        Me.dsCmd.DataSetName = "dsNamCmd"
        Me.dsCmd.Locale = New System.Globalization.CultureInfo("it-IT")
        '
        'RENVENIXPanRch
        '
        Me.Controls.Add(Me.panOpzRic)
        Me.Name = "RENVENIXPanRch"
        Me.Size = New System.Drawing.Size(152, 424)
        Me.panOpzRic.ResumeLayout(False)
        Me.panRicGen.ResumeLayout(False)
        CType(Me.dsCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
