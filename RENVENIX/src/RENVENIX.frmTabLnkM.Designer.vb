Option Strict On
Option Explicit On

Partial Class frmTabLnkM
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents renvenixGstRch As RENVENIX.BrasaRel.RENVENIXPanRch
    Friend WithEvents pan As System.Windows.Forms.Panel
    Friend WithEvents keyok As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyAnn As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents chkSelAll As System.Windows.Forms.CheckBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTabLnkM))
        Me.renvenixGstRch = New RENVENIX.BrasaRel.RENVENIXPanRch
        Me.pan = New System.Windows.Forms.Panel
        Me.keyok = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyAnn = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.chkSelAll = New System.Windows.Forms.CheckBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.SuspendLayout()
        '
        'renvenixGstRch
        '
        Me.renvenixGstRch.CondizioneSQL = Nothing
        Me.renvenixGstRch.Dock = System.Windows.Forms.DockStyle.Left
        Me.renvenixGstRch.Filtro = False
        Me.renvenixGstRch.keyAnnullaFiltroVisible = False
        Me.renvenixGstRch.keyOkVisible = True
        Me.renvenixGstRch.Location = New System.Drawing.Point(0, 0)
        Me.renvenixGstRch.Name = "renvenixGstRch"
        Me.renvenixGstRch.Size = New System.Drawing.Size(240, 473)
        Me.renvenixGstRch.staMod = Nothing
        Me.renvenixGstRch.strSqlEleOri = Nothing
        Me.renvenixGstRch.TabIndex = 0
        '
        'pan
        '
        Me.pan.BackColor = System.Drawing.SystemColors.Control
        Me.pan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan.DockPadding.All = 5
        Me.pan.Location = New System.Drawing.Point(240, 0)
        Me.pan.Name = "pan"
        Me.pan.Size = New System.Drawing.Size(528, 473)
        Me.pan.TabIndex = 1
        '
        'keyok
        '
        Me.keyok.AltezzaImg = 16
        Me.keyok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyok.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyok.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyok.DefaultScheme = True
        Me.keyok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyok.Hint = ""
        Me.keyok.Image = CType(resources.GetObject("keyok.Image"), System.Drawing.Image)
        Me.keyok.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyok.LarghezzaImg = 16
        Me.keyok.Location = New System.Drawing.Point(24, 477)
        Me.keyok.Name = "keyok"
        Me.keyok.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyok.Size = New System.Drawing.Size(80, 34)
        Me.keyok.TabIndex = 2
        Me.keyok.Text = "OK"
        Me.keyok.TooltipKey = Nothing
        '
        'keyAnn
        '
        Me.keyAnn.AltezzaImg = 16
        Me.keyAnn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyAnn.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyAnn.ColoreBackground = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyAnn.DefaultScheme = True
        Me.keyAnn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.keyAnn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyAnn.Hint = ""
        Me.keyAnn.Image = CType(resources.GetObject("keyAnn.Image"), System.Drawing.Image)
        Me.keyAnn.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyAnn.LarghezzaImg = 16
        Me.keyAnn.Location = New System.Drawing.Point(664, 480)
        Me.keyAnn.Name = "keyAnn"
        Me.keyAnn.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyAnn.Size = New System.Drawing.Size(80, 32)
        Me.keyAnn.TabIndex = 3
        Me.keyAnn.Text = "Annulla"
        Me.keyAnn.TooltipKey = Nothing
        '
        'chkSelAll
        '
        Me.chkSelAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelAll.Location = New System.Drawing.Point(248, 480)
        Me.chkSelAll.Name = "chkSelAll"
        Me.chkSelAll.Size = New System.Drawing.Size(112, 16)
        Me.chkSelAll.TabIndex = 4
        Me.chkSelAll.Text = "Seleziona tutti"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(240, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 473)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'frmTabLnkM
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 518)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pan)
        Me.Controls.Add(Me.chkSelAll)
        Me.Controls.Add(Me.keyAnn)
        Me.Controls.Add(Me.keyok)
        Me.Controls.Add(Me.renvenixGstRch)
        Me.DockPadding.Bottom = 45
        Me.Name = "frmTabLnkM"
        Me.ResumeLayout(False)

    End Sub

End Class
