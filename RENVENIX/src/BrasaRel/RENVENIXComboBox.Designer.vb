Imports RENVENIX.RENVENIXButtons

Namespace BrasaRel
    Partial Class RENVENIXComboBox
        Inherits RENVENIXUserControl

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Componenti richiesti da Progettazione Windows Form
        Friend WithEvents tltIta As System.Windows.Forms.ToolTip
        Private WithEvents labDat As System.Windows.Forms.Label
        Private components As System.ComponentModel.IContainer
        Friend WithEvents keyNewCor As RENVENIXButton
        Friend WithEvents keyFilCor As RENVENIXButtons.RENVENIXButton
        Friend WithEvents cbEleCor As EbComboBox.EbComboBox
        Friend WithEvents keyModTut As RENVENIXButtons.RENVENIXButton
        Friend WithEvents keyModEle As RENVENIXButtons.RENVENIXButton
        Friend WithEvents keyModSin As RENVENIXButtons.RENVENIXButton
        'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
        'Può essere modificata in Progettazione Windows Form.  
        'Non modificarla mediante l'editor del codice.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.tltIta = New System.Windows.Forms.ToolTip(Me.components)
            Me.labDat = New System.Windows.Forms.Label
            Me.keyModTut = New RENVENIXButtons.RENVENIXButton
            Me.keyNewCor = New RENVENIXButtons.RENVENIXButton
            Me.keyFilCor = New RENVENIXButtons.RENVENIXButton
            Me.cbEleCor = New EbComboBox.EbComboBox
            Me.keyModEle = New RENVENIXButtons.RENVENIXButton
            Me.keyModSin = New RENVENIXButtons.RENVENIXButton
            Me.SuspendLayout()
            '
            'labDat
            '
            Me.labDat.BackColor = System.Drawing.SystemColors.Control
            Me.labDat.Dock = System.Windows.Forms.DockStyle.Left
            Me.labDat.Location = New System.Drawing.Point(2, 2)
            Me.labDat.Name = "labDat"
            Me.labDat.Size = New System.Drawing.Size(200, 22)
            Me.labDat.TabIndex = 16
            Me.labDat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'keyModTut
            '
            Me.keyModTut.AltezzaImg = 16
            Me.keyModTut.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyModTut.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyModTut.DefaultScheme = True
            Me.keyModTut.DialogResult = System.Windows.Forms.DialogResult.None
            Me.keyModTut.Dock = System.Windows.Forms.DockStyle.Right
            Me.keyModTut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            Me.keyModTut.Hint = "Modifica Tutto"
            Me.keyModTut.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.ModiAll
            Me.keyModTut.LarghezzaImg = 16
            Me.keyModTut.Location = New System.Drawing.Point(606, 2)
            Me.keyModTut.Name = "keyModTut"
            Me.keyModTut.Scheme = PinkieControls.ButtonXP.Schemes.Blue
            Me.keyModTut.Size = New System.Drawing.Size(24, 22)
            Me.keyModTut.TabIndex = 17
            Me.keyModTut.TooltipKey = "Modifica Tutto"
            '
            'keyNewCor
            '
            Me.keyNewCor.AltezzaImg = 16
            Me.keyNewCor.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyNewCor.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyNewCor.DefaultScheme = False
            Me.keyNewCor.DialogResult = System.Windows.Forms.DialogResult.None
            Me.keyNewCor.Dock = System.Windows.Forms.DockStyle.Right
            Me.keyNewCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            Me.keyNewCor.Hint = "Nuovo"
            Me.keyNewCor.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.nuo
            Me.keyNewCor.LarghezzaImg = 16
            Me.keyNewCor.Location = New System.Drawing.Point(534, 2)
            Me.keyNewCor.Name = "keyNewCor"
            Me.keyNewCor.Scheme = PinkieControls.ButtonXP.Schemes.Blue
            Me.keyNewCor.Size = New System.Drawing.Size(24, 22)
            Me.keyNewCor.TabIndex = 19
            Me.keyNewCor.TooltipKey = "Nuovo"
            '
            'keyFilCor
            '
            Me.keyFilCor.AltezzaImg = 16
            Me.keyFilCor.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyFilCor.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyFilCor.DefaultScheme = True
            Me.keyFilCor.DialogResult = System.Windows.Forms.DialogResult.None
            Me.keyFilCor.Dock = System.Windows.Forms.DockStyle.Right
            Me.keyFilCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            Me.keyFilCor.Hint = "Filtra"
            Me.keyFilCor.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Prv
            Me.keyFilCor.LarghezzaImg = 16
            Me.keyFilCor.Location = New System.Drawing.Point(630, 2)
            Me.keyFilCor.Name = "keyFilCor"
            Me.keyFilCor.Scheme = PinkieControls.ButtonXP.Schemes.Blue
            Me.keyFilCor.Size = New System.Drawing.Size(24, 22)
            Me.keyFilCor.TabIndex = 20
            Me.keyFilCor.TooltipKey = "Filtra"
            '
            'cbEleCor
            '
            Me.cbEleCor.ColumnsWidth = New Integer() {0}
            Me.cbEleCor.DisplayMembers = Nothing
            Me.cbEleCor.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cbEleCor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.cbEleCor.ImageList = Nothing
            Me.cbEleCor.Location = New System.Drawing.Point(202, 2)
            Me.cbEleCor.Name = "cbEleCor"
            Me.cbEleCor.SelectedBackColor = System.Drawing.Color.LightSkyBlue
            Me.cbEleCor.SelectedFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
            Me.cbEleCor.SelectedForeColor = System.Drawing.Color.DarkBlue
            Me.cbEleCor.Size = New System.Drawing.Size(332, 21)
            Me.cbEleCor.TabIndex = 21
            Me.cbEleCor.ValueMember = Nothing
            '
            'keyModEle
            '
            Me.keyModEle.AltezzaImg = 16
            Me.keyModEle.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyModEle.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyModEle.DefaultScheme = True
            Me.keyModEle.DialogResult = System.Windows.Forms.DialogResult.None
            Me.keyModEle.Dock = System.Windows.Forms.DockStyle.Right
            Me.keyModEle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            Me.keyModEle.Hint = "Modifica Elenco"
            Me.keyModEle.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.modEle
            Me.keyModEle.LarghezzaImg = 16
            Me.keyModEle.Location = New System.Drawing.Point(582, 2)
            Me.keyModEle.Name = "keyModEle"
            Me.keyModEle.Scheme = PinkieControls.ButtonXP.Schemes.Blue
            Me.keyModEle.Size = New System.Drawing.Size(24, 22)
            Me.keyModEle.TabIndex = 22
            Me.keyModEle.TooltipKey = "Modifica Elenco"
            '
            'keyModSin
            '
            Me.keyModSin.AltezzaImg = 16
            Me.keyModSin.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyModSin.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
            Me.keyModSin.DefaultScheme = True
            Me.keyModSin.DialogResult = System.Windows.Forms.DialogResult.None
            Me.keyModSin.Dock = System.Windows.Forms.DockStyle.Right
            Me.keyModSin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            Me.keyModSin.Hint = "Modifica Singolo"
            Me.keyModSin.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Modi
            Me.keyModSin.LarghezzaImg = 16
            Me.keyModSin.Location = New System.Drawing.Point(558, 2)
            Me.keyModSin.Name = "keyModSin"
            Me.keyModSin.Scheme = PinkieControls.ButtonXP.Schemes.Blue
            Me.keyModSin.Size = New System.Drawing.Size(24, 22)
            Me.keyModSin.TabIndex = 23
            Me.keyModSin.TooltipKey = "Modifica Singolo"
            '
            'RENVENIXComboBox
            '
            Me.BackColor = System.Drawing.SystemColors.Control
            Me.Controls.Add(Me.cbEleCor)
            Me.Controls.Add(Me.keyNewCor)
            Me.Controls.Add(Me.keyModSin)
            Me.Controls.Add(Me.keyModEle)
            Me.Controls.Add(Me.keyModTut)
            Me.Controls.Add(Me.labDat)
            Me.Controls.Add(Me.keyFilCor)
            Me.Name = "RENVENIXComboBox"
            Me.Padding = New System.Windows.Forms.Padding(2)
            Me.Size = New System.Drawing.Size(656, 26)
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
