Namespace RENVENIXDialog
Partial Class frmReg
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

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

    'NOTA: La procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'Editor del codice.
    Friend WithEvents gbOrd As System.Windows.Forms.GroupBox
    Friend WithEvents tbInf As System.Windows.Forms.TextBox
    Friend WithEvents tbVal As System.Windows.Forms.TextBox
    Friend WithEvents lnkLabOrd As System.Windows.Forms.LinkLabel
    Friend WithEvents labOrd As System.Windows.Forms.Label
    Friend WithEvents KeyLic As RENVENIXButtons.RENVENIXButton
    Friend WithEvents labTit As System.Windows.Forms.Label
    Friend WithEvents KeyEsc As RENVENIXButtons.RENVENIXButton
    Friend WithEvents KeyOrd As RENVENIXButtons.RENVENIXButton
    Friend WithEvents KeyPro As RENVENIXButtons.RENVENIXButton
    Friend WithEvents KeyAbi As RENVENIXButtons.RENVENIXButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReg))
        Me.gbOrd = New System.Windows.Forms.GroupBox
        Me.KeyEsc = New RENVENIXButtons.RENVENIXButton
        Me.KeyOrd = New RENVENIXButtons.RENVENIXButton
        Me.KeyPro = New RENVENIXButtons.RENVENIXButton
        Me.tbInf = New System.Windows.Forms.TextBox
        Me.tbVal = New System.Windows.Forms.TextBox
        Me.lnkLabOrd = New System.Windows.Forms.LinkLabel
        Me.labOrd = New System.Windows.Forms.Label
        Me.KeyAbi = New RENVENIXButtons.RENVENIXButton
        Me.KeyLic = New RENVENIXButtons.RENVENIXButton
        Me.labTit = New System.Windows.Forms.Label
        Me.gbOrd.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbOrd
        '
        Me.gbOrd.Controls.Add(Me.KeyEsc)
        Me.gbOrd.Controls.Add(Me.KeyOrd)
        Me.gbOrd.Controls.Add(Me.KeyPro)
        Me.gbOrd.Controls.Add(Me.tbInf)
        Me.gbOrd.Location = New System.Drawing.Point(8, 176)
        Me.gbOrd.Name = "gbOrd"
        Me.gbOrd.Size = New System.Drawing.Size(288, 88)
        Me.gbOrd.TabIndex = 14
        Me.gbOrd.TabStop = False
        '
        'KeyEsc
        '
        Me.KeyEsc.AltezzaImg = 16
        Me.KeyEsc.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.KeyEsc.DefaultScheme = True
        Me.KeyEsc.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.KeyEsc.Hint = ""
        Me.KeyEsc.Image = CType(resources.GetObject("KeyEsc.Image"), System.Drawing.Image)
        Me.KeyEsc.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.KeyEsc.LarghezzaImg = 16
        Me.KeyEsc.Location = New System.Drawing.Point(208, 48)
        Me.KeyEsc.Name = "KeyEsc"
        Me.KeyEsc.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.KeyEsc.Size = New System.Drawing.Size(72, 32)
        Me.KeyEsc.TabIndex = 5
        Me.KeyEsc.Text = "Esci"
        '
        'KeyOrd
        '
        Me.KeyOrd.AltezzaImg = 16
        Me.KeyOrd.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.KeyOrd.DefaultScheme = True
        Me.KeyOrd.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.KeyOrd.Hint = ""
        Me.KeyOrd.Image = CType(resources.GetObject("KeyOrd.Image"), System.Drawing.Image)
        Me.KeyOrd.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.KeyOrd.LarghezzaImg = 16
        Me.KeyOrd.Location = New System.Drawing.Point(108, 48)
        Me.KeyOrd.Name = "KeyOrd"
        Me.KeyOrd.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.KeyOrd.Size = New System.Drawing.Size(72, 32)
        Me.KeyOrd.TabIndex = 4
        Me.KeyOrd.Text = "Ordina"
        '
        'KeyPro
        '
        Me.KeyPro.AltezzaImg = 16
        Me.KeyPro.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.KeyPro.DefaultScheme = True
        Me.KeyPro.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.KeyPro.Hint = ""
        Me.KeyPro.Image = CType(resources.GetObject("KeyPro.Image"), System.Drawing.Image)
        Me.KeyPro.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Ann
        Me.KeyPro.LarghezzaImg = 16
        Me.KeyPro.Location = New System.Drawing.Point(8, 48)
        Me.KeyPro.Name = "KeyPro"
        Me.KeyPro.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.KeyPro.Size = New System.Drawing.Size(72, 32)
        Me.KeyPro.TabIndex = 0
        Me.KeyPro.Text = "Prova"
        '
        'tbInf
        '
        Me.tbInf.AutoSize = False
        Me.tbInf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbInf.Location = New System.Drawing.Point(8, 16)
        Me.tbInf.Multiline = True
        Me.tbInf.Name = "tbInf"
        Me.tbInf.ReadOnly = True
        Me.tbInf.Size = New System.Drawing.Size(272, 32)
        Me.tbInf.TabIndex = 2
        Me.tbInf.Text = "Questo programma vi permetterà di gestire i vostri dati in modo semplice e sicuro"
        Me.tbInf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbInf.WordWrap = False
        '
        'tbVal
        '
        Me.tbVal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.tbVal.AutoSize = False
        Me.tbVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbVal.Location = New System.Drawing.Point(8, 88)
        Me.tbVal.Multiline = True
        Me.tbVal.Name = "tbVal"
        Me.tbVal.ReadOnly = True
        Me.tbVal.Size = New System.Drawing.Size(296, 24)
        Me.tbVal.TabIndex = 13
        Me.tbVal.Text = "Questa è una versione valutativa della durata di 20 giorni"
        Me.tbVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbVal.WordWrap = False
        '
        'lnkLabOrd
        '
        Me.lnkLabOrd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lnkLabOrd.Location = New System.Drawing.Point(216, 156)
        Me.lnkLabOrd.Name = "lnkLabOrd"
        Me.lnkLabOrd.Size = New System.Drawing.Size(64, 16)
        Me.lnkLabOrd.TabIndex = 12
        Me.lnkLabOrd.TabStop = True
        Me.lnkLabOrd.Text = "ordina"
        Me.lnkLabOrd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labOrd
        '
        Me.labOrd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.labOrd.AutoSize = True
        Me.labOrd.Location = New System.Drawing.Point(18, 156)
        Me.labOrd.Name = "labOrd"
        Me.labOrd.Size = New System.Drawing.Size(195, 16)
        Me.labOrd.TabIndex = 11
        Me.labOrd.Text = "Se non siete ancora registrati cliccate "
        Me.labOrd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KeyAbi
        '
        Me.KeyAbi.AltezzaImg = 16
        Me.KeyAbi.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.KeyAbi.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.KeyAbi.DefaultScheme = True
        Me.KeyAbi.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.KeyAbi.Hint = ""
        Me.KeyAbi.Image = CType(resources.GetObject("KeyAbi.Image"), System.Drawing.Image)
        Me.KeyAbi.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Clc
        Me.KeyAbi.LarghezzaImg = 16
        Me.KeyAbi.Location = New System.Drawing.Point(192, 112)
        Me.KeyAbi.Name = "KeyAbi"
        Me.KeyAbi.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.KeyAbi.Size = New System.Drawing.Size(80, 32)
        Me.KeyAbi.TabIndex = 10
        Me.KeyAbi.Text = "Abilita"
        '
        'KeyLic
        '
        Me.KeyLic.AltezzaImg = 16
        Me.KeyLic.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.KeyLic.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.KeyLic.DefaultScheme = True
        Me.KeyLic.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.KeyLic.Hint = ""
        Me.KeyLic.Image = CType(resources.GetObject("KeyLic.Image"), System.Drawing.Image)
        Me.KeyLic.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Ant
        Me.KeyLic.LarghezzaImg = 16
        Me.KeyLic.Location = New System.Drawing.Point(46, 112)
        Me.KeyLic.Name = "KeyLic"
        Me.KeyLic.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.KeyLic.Size = New System.Drawing.Size(80, 32)
        Me.KeyLic.TabIndex = 9
        Me.KeyLic.Text = "Licenza"
        '
        'labTit
        '
        Me.labTit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.labTit.Location = New System.Drawing.Point(0, 40)
        Me.labTit.Name = "labTit"
        Me.labTit.Size = New System.Drawing.Size(296, 32)
        Me.labTit.TabIndex = 8
        Me.labTit.Text = "Grazie per aver scelto NOME PRODOTTO !"
        Me.labTit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmReg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(304, 272)
        Me.Controls.Add(Me.gbOrd)
        Me.Controls.Add(Me.tbVal)
        Me.Controls.Add(Me.lnkLabOrd)
        Me.Controls.Add(Me.labOrd)
        Me.Controls.Add(Me.KeyAbi)
        Me.Controls.Add(Me.KeyLic)
        Me.Controls.Add(Me.labTit)
        Me.DockPadding.Top = 40
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmReg"
        Me.ShowInTaskbar = False
        Me.Text = "Registrazione"
        Me.gbOrd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
