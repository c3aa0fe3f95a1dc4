Namespace RENVENIXDialog
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents keyCan As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyNO As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents pbBckGnd As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDia))
        Me.keyCan = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyNO = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.pbBckGnd = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'keyCan
        '
        Me.keyCan.AltezzaImg = 16
        Me.keyCan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyCan.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyCan.DefaultScheme = True
        Me.keyCan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.keyCan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyCan.Hint = ""
        Me.keyCan.Image = CType(resources.GetObject("keyCan.Image"), System.Drawing.Image)
        Me.keyCan.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyCan.LarghezzaImg = 16
        Me.keyCan.Location = New System.Drawing.Point(220, 11)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(80, 32)
        Me.keyCan.TabIndex = 20
        Me.keyCan.Text = "&Annulla"
        Me.keyCan.TooltipKey = Nothing
        '
        'keyNO
        '
        Me.keyNO.AltezzaImg = 16
        Me.keyNO.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.keyNO.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyNO.DefaultScheme = True
        Me.keyNO.DialogResult = System.Windows.Forms.DialogResult.No
        Me.keyNO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyNO.Hint = ""
        Me.keyNO.Image = CType(resources.GetObject("keyNO.Image"), System.Drawing.Image)
        Me.keyNO.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Cri
        Me.keyNO.LarghezzaImg = 16
        Me.keyNO.Location = New System.Drawing.Point(116, 11)
        Me.keyNO.Name = "keyNO"
        Me.keyNO.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyNO.Size = New System.Drawing.Size(80, 32)
        Me.keyNO.TabIndex = 19
        Me.keyNO.Text = "&No"
        Me.keyNO.TooltipKey = Nothing
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(8, 11)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(80, 32)
        Me.keyOk.TabIndex = 18
        Me.keyOk.Text = "&Ok"
        Me.keyOk.TooltipKey = Nothing
        '
        'pbBckGnd
        '
        Me.pbBckGnd.BackColor = System.Drawing.Color.Yellow
        Me.pbBckGnd.Location = New System.Drawing.Point(0, 0)
        Me.pbBckGnd.Name = "pbBckGnd"
        Me.pbBckGnd.Size = New System.Drawing.Size(1, 1)
        Me.pbBckGnd.TabIndex = 21
        Me.pbBckGnd.TabStop = False
        '
        'frmDia
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(306, 50)
        Me.ControlBox = False
        Me.Controls.Add(Me.keyCan)
        Me.Controls.Add(Me.keyNO)
        Me.Controls.Add(Me.keyOk)
        Me.Controls.Add(Me.pbBckGnd)
        Me.DockPadding.Bottom = 52
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(270, 0)
        Me.Name = "frmDia"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
