Namespace RENVENIXDialog
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdiRtf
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents keyCan As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents rtfTmp As RENVENIX.BrasaRel.RENVENIXTexBoxRtf

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEdiRtf))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.keyCan = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton
        Me.rtfTmp = New RENVENIX.BrasaRel.RENVENIXTexBoxRtf
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.keyCan)
        Me.Panel1.Controls.Add(Me.keyOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 550)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 48)
        Me.Panel1.TabIndex = 0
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
        Me.keyCan.Location = New System.Drawing.Point(600, 8)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(80, 32)
        Me.keyCan.TabIndex = 22
        Me.keyCan.Text = "&Annulla"
        Me.keyCan.TooltipKey = Nothing
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(16, 8)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(80, 32)
        Me.keyOk.TabIndex = 21
        Me.keyOk.Text = "&Ok"
        Me.keyOk.TooltipKey = Nothing
        '
        'rtfTmp
        '
        Me.rtfTmp.AbilitaModifica = False
        Me.rtfTmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfTmp.Location = New System.Drawing.Point(0, 0)
        Me.rtfTmp.Name = "rtfTmp"
        Me.rtfTmp.Size = New System.Drawing.Size(696, 550)
        Me.rtfTmp.TabIndex = 1
        Me.rtfTmp.TestoFormattato = "{\rtf1\ansi\ansicpg1252\deff0\deflang1040{\fonttbl{\f0\fnil\fcharset0 Microso" & _
            "ft Sans Serif;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 5.40.11.2212;}\viewkind4\uc1\pard\f0\fs17\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Chr(0)
        '
        'frmEdiRtf
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 598)
        Me.Controls.Add(Me.rtfTmp)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEdiRtf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
