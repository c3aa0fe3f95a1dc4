Partial Class frmPthStz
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
    'è possibile modificare utilizzando Progettazione Windows Form.  
    'Non modificare con l'editor del codice.
    Friend WithEvents keyCan As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents il As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPthStz))
        Me.keyCan = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tv = New System.Windows.Forms.TreeView
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.keyCan.Location = New System.Drawing.Point(136, 184)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(80, 32)
        Me.keyCan.TabIndex = 32
        Me.keyCan.Text = "&Annulla"
        Me.keyCan.TooltipKey = Nothing
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(8, 184)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(72, 32)
        Me.keyOk.TabIndex = 31
        Me.keyOk.Text = "&Ok"
        Me.keyOk.TooltipKey = Nothing
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.tv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 168)
        Me.Panel1.TabIndex = 34
        '
        'tv
        '
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.ImageIndex = -1
        Me.tv.Location = New System.Drawing.Point(0, 0)
        Me.tv.Name = "tv"
        Me.tv.SelectedImageIndex = -1
        Me.tv.Size = New System.Drawing.Size(220, 164)
        Me.tv.TabIndex = 34
        '
        'il
        '
        Me.il.ImageSize = New System.Drawing.Size(16, 16)
        Me.il.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmPthStz
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(224, 222)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.keyCan)
        Me.Controls.Add(Me.keyOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPthStz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleziona stazione..."
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
