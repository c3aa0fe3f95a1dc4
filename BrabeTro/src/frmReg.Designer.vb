<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReg
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReg))
        Me.labWeb = New System.Windows.Forms.LinkLabel
        Me.labMail = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnReg = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.lnkAcq = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.gbRegPrg = New System.Windows.Forms.GroupBox
        Me.tbNumReg4 = New System.Windows.Forms.TextBox
        Me.tbNumReg3 = New System.Windows.Forms.TextBox
        Me.tbNumReg2 = New System.Windows.Forms.TextBox
        Me.pbPrdRegV = New System.Windows.Forms.PictureBox
        Me.tbNumReg1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.labkeyreg = New System.Windows.Forms.TextBox
        Me.keyVisCod = New RENVENIX.RENVENIXButtons.RENVENIXButton
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.gbRegPrg.SuspendLayout()
        CType(Me.pbPrdRegV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'labWeb
        '
        Me.labWeb.AutoSize = True
        Me.labWeb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWeb.Location = New System.Drawing.Point(38, 56)
        Me.labWeb.Name = "labWeb"
        Me.labWeb.Size = New System.Drawing.Size(131, 18)
        Me.labWeb.TabIndex = 20
        Me.labWeb.TabStop = True
        Me.labWeb.Text = "www.vendor.example"
        '
        'labMail
        '
        Me.labMail.AutoSize = True
        Me.labMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMail.Location = New System.Drawing.Point(174, 56)
        Me.labMail.Name = "labMail"
        Me.labMail.Size = New System.Drawing.Size(164, 18)
        Me.labMail.TabIndex = 19
        Me.labMail.TabStop = True
        Me.labMail.Text = "acquisti@vendor.example"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(363, 38)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Via Esempio n° 1  -  00000 - Città (XX)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tel / Fax :+39 0000" & _
            " 000000 -  P.IVA: 00000000000"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(106, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 31)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "ConfigureIP 2008"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(88, 43)
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(337, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 50)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'btnReg
        '
        Me.btnReg.AltezzaImg = 16
        Me.btnReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnReg.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnReg.DefaultScheme = True
        Me.btnReg.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnReg.Hint = ""
        Me.btnReg.Image = CType(resources.GetObject("btnReg.Image"), System.Drawing.Image)
        Me.btnReg.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Reg
        Me.btnReg.LarghezzaImg = 16
        Me.btnReg.Location = New System.Drawing.Point(145, 56)
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Scheme = PinkieControls.ButtonXP.Schemes.LunaNormal
        Me.btnReg.Size = New System.Drawing.Size(80, 31)
        Me.btnReg.TabIndex = 25
        Me.btnReg.Text = "Activate"
        Me.btnReg.TooltipKey = Nothing
        '
        'lnkAcq
        '
        Me.lnkAcq.AutoSize = True
        Me.lnkAcq.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAcq.LinkVisited = True
        Me.lnkAcq.Location = New System.Drawing.Point(121, 73)
        Me.lnkAcq.Name = "lnkAcq"
        Me.lnkAcq.Size = New System.Drawing.Size(175, 18)
        Me.lnkAcq.TabIndex = 22
        Me.lnkAcq.TabStop = True
        Me.lnkAcq.Text = "Purchase the full version"
        Me.lnkAcq.VisitedLinkColor = System.Drawing.Color.Green
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(377, 22)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Insert the registration key that you have received."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.labMail)
        Me.GroupBox2.Controls.Add(Me.labWeb)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 361)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(374, 87)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Support :"
        '
        'gbRegPrg
        '
        Me.gbRegPrg.BackColor = System.Drawing.Color.Transparent
        Me.gbRegPrg.Controls.Add(Me.tbNumReg4)
        Me.gbRegPrg.Controls.Add(Me.tbNumReg3)
        Me.gbRegPrg.Controls.Add(Me.tbNumReg2)
        Me.gbRegPrg.Controls.Add(Me.pbPrdRegV)
        Me.gbRegPrg.Controls.Add(Me.tbNumReg1)
        Me.gbRegPrg.Controls.Add(Me.btnReg)
        Me.gbRegPrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gbRegPrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbRegPrg.Location = New System.Drawing.Point(12, 262)
        Me.gbRegPrg.Name = "gbRegPrg"
        Me.gbRegPrg.Size = New System.Drawing.Size(375, 93)
        Me.gbRegPrg.TabIndex = 27
        Me.gbRegPrg.TabStop = False
        '
        'tbNumReg4
        '
        Me.tbNumReg4.BackColor = System.Drawing.Color.White
        Me.tbNumReg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNumReg4.Location = New System.Drawing.Point(284, 19)
        Me.tbNumReg4.MaxLength = 3
        Me.tbNumReg4.Name = "tbNumReg4"
        Me.tbNumReg4.Size = New System.Drawing.Size(62, 21)
        Me.tbNumReg4.TabIndex = 24
        Me.tbNumReg4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbNumReg3
        '
        Me.tbNumReg3.BackColor = System.Drawing.Color.White
        Me.tbNumReg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNumReg3.Location = New System.Drawing.Point(198, 19)
        Me.tbNumReg3.MaxLength = 3
        Me.tbNumReg3.Name = "tbNumReg3"
        Me.tbNumReg3.Size = New System.Drawing.Size(62, 21)
        Me.tbNumReg3.TabIndex = 23
        Me.tbNumReg3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbNumReg2
        '
        Me.tbNumReg2.BackColor = System.Drawing.Color.White
        Me.tbNumReg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNumReg2.Location = New System.Drawing.Point(112, 19)
        Me.tbNumReg2.MaxLength = 3
        Me.tbNumReg2.Name = "tbNumReg2"
        Me.tbNumReg2.Size = New System.Drawing.Size(62, 21)
        Me.tbNumReg2.TabIndex = 22
        Me.tbNumReg2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pbPrdRegV
        '
        Me.pbPrdRegV.Image = CType(resources.GetObject("pbPrdRegV.Image"), System.Drawing.Image)
        Me.pbPrdRegV.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbPrdRegV.Location = New System.Drawing.Point(337, 56)
        Me.pbPrdRegV.Name = "pbPrdRegV"
        Me.pbPrdRegV.Size = New System.Drawing.Size(32, 32)
        Me.pbPrdRegV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbPrdRegV.TabIndex = 15
        Me.pbPrdRegV.TabStop = False
        Me.pbPrdRegV.Visible = False
        '
        'tbNumReg1
        '
        Me.tbNumReg1.BackColor = System.Drawing.Color.White
        Me.tbNumReg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNumReg1.Location = New System.Drawing.Point(26, 19)
        Me.tbNumReg1.MaxLength = 3
        Me.tbNumReg1.Name = "tbNumReg1"
        Me.tbNumReg1.Size = New System.Drawing.Size(62, 21)
        Me.tbNumReg1.TabIndex = 21
        Me.tbNumReg1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(374, 33)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Ensure that all network cards are enabled click on the button to visualize the ac" & _
            "tivation key."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.labkeyreg)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 183)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 49)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'labkeyreg
        '
        Me.labkeyreg.BackColor = System.Drawing.Color.White
        Me.labkeyreg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.labkeyreg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labkeyreg.Location = New System.Drawing.Point(9, 17)
        Me.labkeyreg.Name = "labkeyreg"
        Me.labkeyreg.ReadOnly = True
        Me.labkeyreg.Size = New System.Drawing.Size(356, 19)
        Me.labkeyreg.TabIndex = 18
        Me.labkeyreg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'keyVisCod
        '
        Me.keyVisCod.AltezzaImg = 16
        Me.keyVisCod.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyVisCod.ColoreBackground = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.keyVisCod.DefaultScheme = True
        Me.keyVisCod.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyVisCod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyVisCod.Hint = ""
        Me.keyVisCod.Image = CType(resources.GetObject("keyVisCod.Image"), System.Drawing.Image)
        Me.keyVisCod.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Cri
        Me.keyVisCod.LarghezzaImg = 16
        Me.keyVisCod.Location = New System.Drawing.Point(124, 150)
        Me.keyVisCod.Name = "keyVisCod"
        Me.keyVisCod.Scheme = PinkieControls.ButtonXP.Schemes.LunaNormal
        Me.keyVisCod.Size = New System.Drawing.Size(148, 31)
        Me.keyVisCod.TabIndex = 30
        Me.keyVisCod.Text = "Show Activation key"
        Me.keyVisCod.TooltipKey = Nothing
        '
        'frmReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(399, 457)
        Me.Controls.Add(Me.keyVisCod)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gbRegPrg)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lnkAcq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmReg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RENVENIX ConfigureIP 2008"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbRegPrg.ResumeLayout(False)
        Me.gbRegPrg.PerformLayout()
        CType(Me.pbPrdRegV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents labMail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnReg As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents lnkAcq As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbRegPrg As System.Windows.Forms.GroupBox
    Friend WithEvents pbPrdRegV As System.Windows.Forms.PictureBox
    Friend WithEvents tbNumReg1 As System.Windows.Forms.TextBox
    Friend WithEvents tbNumReg4 As System.Windows.Forms.TextBox
    Friend WithEvents tbNumReg3 As System.Windows.Forms.TextBox
    Friend WithEvents tbNumReg2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents labkeyreg As System.Windows.Forms.TextBox
    Friend WithEvents keyVisCod As RENVENIX.RENVENIXButtons.RENVENIXButton
End Class
