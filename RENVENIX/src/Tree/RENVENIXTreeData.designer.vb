Namespace Tree
Partial Class RENVENIXTreeData
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private WithEvents tvDat As System.Windows.Forms.TreeView
    Friend WithEvents tmrFilDat As System.Windows.Forms.Timer
    Friend WithEvents tbElaCor As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents keyFinLav As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents RenvenixButton2 As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents RenvenixButton1 As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyLav As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents cmNod As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCol As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEli As System.Windows.Forms.MenuItem
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXTreeData))
        Me.tvDat = New System.Windows.Forms.TreeView()
        Me.tmrFilDat = New System.Windows.Forms.Timer(Me.components)
        Me.tbElaCor = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.keyFinLav = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.RenvenixButton2 = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.RenvenixButton1 = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyLav = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.cmNod = New System.Windows.Forms.ContextMenu()
        Me.mnuAll = New System.Windows.Forms.MenuItem()
        Me.mnuCol = New System.Windows.Forms.MenuItem()
        Me.mnuEli = New System.Windows.Forms.MenuItem()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvDat
        '
        Me.tvDat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tvDat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvDat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvDat.HideSelection = False
        Me.tvDat.HotTracking = True
        Me.tvDat.ImageIndex = -1
        Me.tvDat.Indent = 35
        Me.tvDat.Location = New System.Drawing.Point(0, 0)
        Me.tvDat.Name = "tvDat"
        Me.tvDat.SelectedImageIndex = -1
        Me.tvDat.Size = New System.Drawing.Size(248, 320)
        Me.tvDat.TabIndex = 0
        '
        'tmrFilDat
        '
        Me.tmrFilDat.Interval = 1000
        '
        'tbElaCor
        '
        Me.tbElaCor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tbElaCor.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.tbElaCor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbElaCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbElaCor.Image = CType(resources.GetObject("tbElaCor.Image"), System.Drawing.Image)
        Me.tbElaCor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tbElaCor.Location = New System.Drawing.Point(0, 0)
        Me.tbElaCor.Name = "tbElaCor"
        Me.tbElaCor.Size = New System.Drawing.Size(248, 336)
        Me.tbElaCor.TabIndex = 6
        Me.tbElaCor.Text = "Elaborazione in Corso"
        Me.tbElaCor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.keyFinLav)
        Me.Panel1.Controls.Add(Me.RenvenixButton2)
        Me.Panel1.Controls.Add(Me.RenvenixButton1)
        Me.Panel1.Controls.Add(Me.keyLav)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 316)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(248, 100)
        Me.Panel1.TabIndex = 7
        '
        'keyFinLav
        '
        Me.keyFinLav.AltezzaImg = 16
        Me.keyFinLav.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyFinLav.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyFinLav.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyFinLav.DefaultScheme = True
        Me.keyFinLav.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyFinLav.Enabled = False
        Me.keyFinLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyFinLav.Hint = ""
        Me.keyFinLav.Image = CType(resources.GetObject("keyFinLav.Image"), System.Drawing.Image)
        Me.keyFinLav.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.chk
        Me.keyFinLav.LarghezzaImg = 16
        Me.keyFinLav.Location = New System.Drawing.Point(88, 52)
        Me.keyFinLav.Name = "keyFinLav"
        Me.keyFinLav.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyFinLav.Size = New System.Drawing.Size(144, 32)
        Me.keyFinLav.TabIndex = 13
        Me.keyFinLav.Text = "Avvia fine lavoro"
        Me.keyFinLav.TooltipKey = Nothing
        '
        'RenvenixButton2
        '
        Me.RenvenixButton2.AltezzaImg = 32
        Me.RenvenixButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RenvenixButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.RenvenixButton2.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.RenvenixButton2.DefaultScheme = True
        Me.RenvenixButton2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.RenvenixButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RenvenixButton2.Hint = ""
        Me.RenvenixButton2.Image = CType(resources.GetObject("RenvenixButton2.Image"), System.Drawing.Image)
        Me.RenvenixButton2.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreSu
        Me.RenvenixButton2.LarghezzaImg = 32
        Me.RenvenixButton2.Location = New System.Drawing.Point(16, 16)
        Me.RenvenixButton2.Name = "RenvenixButton2"
        Me.RenvenixButton2.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.RenvenixButton2.Size = New System.Drawing.Size(40, 32)
        Me.RenvenixButton2.TabIndex = 12
        Me.RenvenixButton2.TooltipKey = Nothing
        '
        'RenvenixButton1
        '
        Me.RenvenixButton1.AltezzaImg = 32
        Me.RenvenixButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RenvenixButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.RenvenixButton1.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.RenvenixButton1.DefaultScheme = True
        Me.RenvenixButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.RenvenixButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RenvenixButton1.Hint = ""
        Me.RenvenixButton1.Image = CType(resources.GetObject("RenvenixButton1.Image"), System.Drawing.Image)
        Me.RenvenixButton1.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreGiu
        Me.RenvenixButton1.LarghezzaImg = 32
        Me.RenvenixButton1.Location = New System.Drawing.Point(16, 48)
        Me.RenvenixButton1.Name = "RenvenixButton1"
        Me.RenvenixButton1.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.RenvenixButton1.Size = New System.Drawing.Size(40, 32)
        Me.RenvenixButton1.TabIndex = 11
        Me.RenvenixButton1.TooltipKey = Nothing
        '
        'keyLav
        '
        Me.keyLav.AltezzaImg = 16
        Me.keyLav.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyLav.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyLav.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyLav.DefaultScheme = True
        Me.keyLav.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyLav.Enabled = False
        Me.keyLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyLav.Hint = ""
        Me.keyLav.Image = CType(resources.GetObject("keyLav.Image"), System.Drawing.Image)
        Me.keyLav.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.RENVENIXArc
        Me.keyLav.LarghezzaImg = 16
        Me.keyLav.Location = New System.Drawing.Point(88, 12)
        Me.keyLav.Name = "keyLav"
        Me.keyLav.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyLav.Size = New System.Drawing.Size(144, 32)
        Me.keyLav.TabIndex = 10
        Me.keyLav.Text = "Avvia messa in lavoro"
        Me.keyLav.TooltipKey = Nothing
        '
        'cmNod
        '
        Me.cmNod.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAll, Me.mnuCol, Me.mnuEli})
        '
        'mnuAll
        '
        Me.mnuAll.Index = 0
        Me.mnuAll.Text = "Allega.."
        '
        'mnuCol
        '
        Me.mnuCol.Index = 1
        Me.mnuCol.Text = "Collega.."
        '
        'mnuEli
        '
        Me.mnuEli.Index = 2
        Me.mnuEli.Text = "Elimina"
        '
        'RENVENIXTreeData
        '
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tvDat)
        Me.Controls.Add(Me.tbElaCor)
        Me.Name = "RENVENIXTreeData"
        Me.Size = New System.Drawing.Size(248, 416)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
