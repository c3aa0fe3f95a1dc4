Option Strict On
Imports RENVENIX.RENVENIXButtons
Imports RENVENIX.BrasaRel

Namespace RENVENIXDialog
Partial Public Class RenvenixCalc
    Inherits System.Windows.Forms.Form

#Region "Componenti"
    Friend WithEvents TextBox1 As RENVENIXTextBoxExt
    Public WithEvents btnNumPeriod As RENVENIXButton
    Public WithEvents btn_Num_0 As RENVENIXButton
    Public WithEvents btn_Num_9 As RENVENIXButton
    Public WithEvents btn_Num_8 As RENVENIXButton
    Public WithEvents btn_Num_7 As RENVENIXButton
    Public WithEvents btn_Num_6 As RENVENIXButton
    Public WithEvents btn_Num_5 As RENVENIXButton
    Public WithEvents btn_Num_4 As RENVENIXButton
    Public WithEvents btn_Num_3 As RENVENIXButton
    Public WithEvents btn_Num_2 As RENVENIXButton
    Public WithEvents btn_Num_1 As RENVENIXButton
    Public WithEvents btn_Operator_Add As RENVENIXButton
    Public WithEvents btn_Operator_Subt As RENVENIXButton
    Public WithEvents btn_Operator_div As RENVENIXButton
    Public WithEvents btn_Operator_Multi As RENVENIXButton
    Public WithEvents btnCalculate As RENVENIXButton
    Public WithEvents btnMemoryRecall As RENVENIXButton
    Public WithEvents btnMemoryMinus As RENVENIXButton
    Public WithEvents btnMemoryPlus As RENVENIXButton
    Public WithEvents btnCLR As RENVENIXButton
    Public WithEvents btnBackspace As RENVENIXButton
    Public WithEvents btnCLR_Curr As RENVENIXButton
    Public WithEvents btnSqrt As RENVENIXButton
    Public WithEvents btnInverse As RENVENIXButton
    Public WithEvents btnnumSign As RENVENIXButton
    Public WithEvents btnPow As RENVENIXButton
    Friend WithEvents labSta As System.Windows.Forms.Label
    Friend WithEvents keyCan As RENVENIXButton
    Friend WithEvents keyOk As RENVENIXButton
    Friend WithEvents gb As System.Windows.Forms.GroupBox
#End Region
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RenvenixCalc))
        Me.TextBox1 = New RENVENIX.BrasaRel.RENVENIXTextBoxExt
        Me.btnNumPeriod = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_0 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_9 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_8 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_7 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_6 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_5 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_4 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_3 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_2 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Num_1 = New RENVENIXButtons.RENVENIXButton
        Me.btn_Operator_Add = New RENVENIXButtons.RENVENIXButton
        Me.btn_Operator_Subt = New RENVENIXButtons.RENVENIXButton
        Me.btnPow = New RENVENIXButtons.RENVENIXButton
        Me.btn_Operator_div = New RENVENIXButtons.RENVENIXButton
        Me.btn_Operator_Multi = New RENVENIXButtons.RENVENIXButton
        Me.btnCalculate = New RENVENIXButtons.RENVENIXButton
        Me.btnMemoryRecall = New RENVENIXButtons.RENVENIXButton
        Me.btnMemoryMinus = New RENVENIXButtons.RENVENIXButton
        Me.btnMemoryPlus = New RENVENIXButtons.RENVENIXButton
        Me.btnCLR = New RENVENIXButtons.RENVENIXButton
        Me.btnBackspace = New RENVENIXButtons.RENVENIXButton
        Me.btnCLR_Curr = New RENVENIXButtons.RENVENIXButton
        Me.btnSqrt = New RENVENIXButtons.RENVENIXButton
        Me.btnInverse = New RENVENIXButtons.RENVENIXButton
        Me.btnnumSign = New RENVENIXButtons.RENVENIXButton
        Me.labSta = New System.Windows.Forms.Label
        Me.keyCan = New RENVENIXButtons.RENVENIXButton
        Me.keyOk = New RENVENIXButtons.RENVENIXButton
        Me.gb = New System.Windows.Forms.GroupBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.AllowDrop = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.CapNascita = Nothing
        Me.TextBox1.CodiceFiscale = Nothing
        Me.TextBox1.Cognome = Nothing
        Me.TextBox1.ColFntLab = Nothing
        Me.TextBox1.ColFntTb = Nothing
        Me.TextBox1.Data = Nothing
        Me.TextBox1.DimHLab = 24
        Me.TextBox1.DimWLab = 0
        Me.TextBox1.DockPadding.Left = 10
        Me.TextBox1.EnableTb = True
        Me.TextBox1.Filtro = Nothing
        Me.TextBox1.FntLab = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox1.FntTb = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox1.ImmagineKeyEveExt = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.TextBox1.Location = New System.Drawing.Point(16, 16)
        Me.TextBox1.MaxLenght = 32767
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Nome = Nothing
        Me.TextBox1.Numerica = True
        Me.TextBox1.NumLine = 0
        Me.TextBox1.PartitaIva = Nothing
        Me.TextBox1.PasswordChar = Nothing
        Me.TextBox1.PortaModem = 0
        Me.TextBox1.PosizioneLabel = RENVENIXTextBoxExt.TipLab.lab_Ori
        Me.TextBox1.ReaOnl = False
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TextBox1.Sesso = Nothing
        Me.TextBox1.Size = New System.Drawing.Size(256, 24)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Testo = ""
        Me.TextBox1.Testolabel = ""
        Me.TextBox1.TextAllignLab = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextBox1.Tipo = RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
        Me.TextBox1.Tooltip = False
        Me.TextBox1.Touch = False
        '
        'btnNumPeriod
        '
        Me.btnNumPeriod.AltezzaImg = 16
        Me.btnNumPeriod.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnNumPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNumPeriod.DefaultScheme = True
        Me.btnNumPeriod.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnNumPeriod.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNumPeriod.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnNumPeriod.Hint = ""
        Me.btnNumPeriod.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnNumPeriod.LarghezzaImg = 16
        Me.btnNumPeriod.Location = New System.Drawing.Point(152, 152)
        Me.btnNumPeriod.Name = "btnNumPeriod"
        Me.btnNumPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNumPeriod.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnNumPeriod.Size = New System.Drawing.Size(31, 22)
        Me.btnNumPeriod.TabIndex = 40
        Me.btnNumPeriod.Text = "."
        Me.btnNumPeriod.TextColor = System.Drawing.Color.Blue
        Me.btnNumPeriod.TooltipKey = Nothing
        '
        'btn_Num_0
        '
        Me.btn_Num_0.AltezzaImg = 16
        Me.btn_Num_0.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_0.DefaultScheme = True
        Me.btn_Num_0.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_0.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_0.Hint = ""
        Me.btn_Num_0.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_0.LarghezzaImg = 16
        Me.btn_Num_0.Location = New System.Drawing.Point(72, 152)
        Me.btn_Num_0.Name = "btn_Num_0"
        Me.btn_Num_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_0.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_0.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_0.TabIndex = 39
        Me.btn_Num_0.Text = "0"
        Me.btn_Num_0.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_0.TooltipKey = Nothing
        '
        'btn_Num_9
        '
        Me.btn_Num_9.AltezzaImg = 16
        Me.btn_Num_9.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_9.DefaultScheme = True
        Me.btn_Num_9.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_9.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_9.Hint = ""
        Me.btn_Num_9.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_9.LarghezzaImg = 16
        Me.btn_Num_9.Location = New System.Drawing.Point(152, 80)
        Me.btn_Num_9.Name = "btn_Num_9"
        Me.btn_Num_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_9.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_9.Size = New System.Drawing.Size(31, 21)
        Me.btn_Num_9.TabIndex = 38
        Me.btn_Num_9.Text = "9"
        Me.btn_Num_9.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_9.TooltipKey = Nothing
        '
        'btn_Num_8
        '
        Me.btn_Num_8.AltezzaImg = 16
        Me.btn_Num_8.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_8.DefaultScheme = True
        Me.btn_Num_8.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_8.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_8.Hint = ""
        Me.btn_Num_8.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_8.LarghezzaImg = 16
        Me.btn_Num_8.Location = New System.Drawing.Point(112, 80)
        Me.btn_Num_8.Name = "btn_Num_8"
        Me.btn_Num_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_8.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_8.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_8.TabIndex = 37
        Me.btn_Num_8.Text = "8"
        Me.btn_Num_8.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_8.TooltipKey = Nothing
        '
        'btn_Num_7
        '
        Me.btn_Num_7.AltezzaImg = 16
        Me.btn_Num_7.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_7.DefaultScheme = True
        Me.btn_Num_7.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_7.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_7.Hint = ""
        Me.btn_Num_7.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_7.LarghezzaImg = 16
        Me.btn_Num_7.Location = New System.Drawing.Point(72, 80)
        Me.btn_Num_7.Name = "btn_Num_7"
        Me.btn_Num_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_7.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_7.Size = New System.Drawing.Size(31, 21)
        Me.btn_Num_7.TabIndex = 36
        Me.btn_Num_7.Text = "7"
        Me.btn_Num_7.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_7.TooltipKey = Nothing
        '
        'btn_Num_6
        '
        Me.btn_Num_6.AltezzaImg = 16
        Me.btn_Num_6.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_6.DefaultScheme = True
        Me.btn_Num_6.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_6.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_6.Hint = ""
        Me.btn_Num_6.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_6.LarghezzaImg = 16
        Me.btn_Num_6.Location = New System.Drawing.Point(152, 104)
        Me.btn_Num_6.Name = "btn_Num_6"
        Me.btn_Num_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_6.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_6.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_6.TabIndex = 35
        Me.btn_Num_6.Text = "6"
        Me.btn_Num_6.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_6.TooltipKey = Nothing
        '
        'btn_Num_5
        '
        Me.btn_Num_5.AltezzaImg = 16
        Me.btn_Num_5.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_5.DefaultScheme = True
        Me.btn_Num_5.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_5.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_5.Hint = ""
        Me.btn_Num_5.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_5.LarghezzaImg = 16
        Me.btn_Num_5.Location = New System.Drawing.Point(112, 104)
        Me.btn_Num_5.Name = "btn_Num_5"
        Me.btn_Num_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_5.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_5.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_5.TabIndex = 34
        Me.btn_Num_5.Text = "5"
        Me.btn_Num_5.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_5.TooltipKey = Nothing
        '
        'btn_Num_4
        '
        Me.btn_Num_4.AltezzaImg = 16
        Me.btn_Num_4.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_4.DefaultScheme = True
        Me.btn_Num_4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_4.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_4.Hint = ""
        Me.btn_Num_4.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_4.LarghezzaImg = 16
        Me.btn_Num_4.Location = New System.Drawing.Point(72, 104)
        Me.btn_Num_4.Name = "btn_Num_4"
        Me.btn_Num_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_4.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_4.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_4.TabIndex = 33
        Me.btn_Num_4.Text = "4"
        Me.btn_Num_4.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_4.TooltipKey = Nothing
        '
        'btn_Num_3
        '
        Me.btn_Num_3.AltezzaImg = 16
        Me.btn_Num_3.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_3.DefaultScheme = True
        Me.btn_Num_3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_3.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_3.Hint = ""
        Me.btn_Num_3.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_3.LarghezzaImg = 16
        Me.btn_Num_3.Location = New System.Drawing.Point(152, 128)
        Me.btn_Num_3.Name = "btn_Num_3"
        Me.btn_Num_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_3.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_3.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_3.TabIndex = 32
        Me.btn_Num_3.Text = "3"
        Me.btn_Num_3.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_3.TooltipKey = Nothing
        '
        'btn_Num_2
        '
        Me.btn_Num_2.AltezzaImg = 16
        Me.btn_Num_2.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_2.DefaultScheme = True
        Me.btn_Num_2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_2.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_2.Hint = ""
        Me.btn_Num_2.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_2.LarghezzaImg = 16
        Me.btn_Num_2.Location = New System.Drawing.Point(112, 128)
        Me.btn_Num_2.Name = "btn_Num_2"
        Me.btn_Num_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_2.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_2.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_2.TabIndex = 31
        Me.btn_Num_2.Text = "2"
        Me.btn_Num_2.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_2.TooltipKey = Nothing
        '
        'btn_Num_1
        '
        Me.btn_Num_1.AltezzaImg = 16
        Me.btn_Num_1.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Num_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Num_1.DefaultScheme = True
        Me.btn_Num_1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Num_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Num_1.ForeColor = System.Drawing.Color.Blue
        Me.btn_Num_1.Hint = ""
        Me.btn_Num_1.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Num_1.LarghezzaImg = 16
        Me.btn_Num_1.Location = New System.Drawing.Point(72, 128)
        Me.btn_Num_1.Name = "btn_Num_1"
        Me.btn_Num_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Num_1.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Num_1.Size = New System.Drawing.Size(31, 22)
        Me.btn_Num_1.TabIndex = 30
        Me.btn_Num_1.Text = "1"
        Me.btn_Num_1.TextColor = System.Drawing.Color.Blue
        Me.btn_Num_1.TooltipKey = Nothing
        '
        'btn_Operator_Add
        '
        Me.btn_Operator_Add.AltezzaImg = 16
        Me.btn_Operator_Add.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Operator_Add.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Operator_Add.DefaultScheme = True
        Me.btn_Operator_Add.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Operator_Add.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Operator_Add.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btn_Operator_Add.Hint = ""
        Me.btn_Operator_Add.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Operator_Add.LarghezzaImg = 16
        Me.btn_Operator_Add.Location = New System.Drawing.Point(192, 152)
        Me.btn_Operator_Add.Name = "btn_Operator_Add"
        Me.btn_Operator_Add.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Operator_Add.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Operator_Add.Size = New System.Drawing.Size(31, 21)
        Me.btn_Operator_Add.TabIndex = 55
        Me.btn_Operator_Add.Text = "+"
        Me.btn_Operator_Add.TextColor = System.Drawing.Color.Red
        Me.btn_Operator_Add.TooltipKey = Nothing
        '
        'btn_Operator_Subt
        '
        Me.btn_Operator_Subt.AltezzaImg = 16
        Me.btn_Operator_Subt.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Operator_Subt.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Operator_Subt.DefaultScheme = True
        Me.btn_Operator_Subt.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Operator_Subt.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Operator_Subt.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btn_Operator_Subt.Hint = ""
        Me.btn_Operator_Subt.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Operator_Subt.LarghezzaImg = 16
        Me.btn_Operator_Subt.Location = New System.Drawing.Point(192, 128)
        Me.btn_Operator_Subt.Name = "btn_Operator_Subt"
        Me.btn_Operator_Subt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Operator_Subt.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Operator_Subt.Size = New System.Drawing.Size(31, 22)
        Me.btn_Operator_Subt.TabIndex = 54
        Me.btn_Operator_Subt.Text = "-"
        Me.btn_Operator_Subt.TextColor = System.Drawing.Color.Red
        Me.btn_Operator_Subt.TooltipKey = Nothing
        '
        'btnPow
        '
        Me.btnPow.AltezzaImg = 16
        Me.btnPow.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnPow.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPow.DefaultScheme = True
        Me.btnPow.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnPow.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPow.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnPow.Hint = ""
        Me.btnPow.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnPow.LarghezzaImg = 16
        Me.btnPow.Location = New System.Drawing.Point(232, 104)
        Me.btnPow.Name = "btnPow"
        Me.btnPow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPow.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnPow.Size = New System.Drawing.Size(40, 21)
        Me.btnPow.TabIndex = 53
        Me.btnPow.Text = "x^"
        Me.btnPow.TextColor = System.Drawing.Color.Blue
        Me.btnPow.TooltipKey = Nothing
        '
        'btn_Operator_div
        '
        Me.btn_Operator_div.AltezzaImg = 16
        Me.btn_Operator_div.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Operator_div.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Operator_div.DefaultScheme = True
        Me.btn_Operator_div.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Operator_div.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Operator_div.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btn_Operator_div.Hint = ""
        Me.btn_Operator_div.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Operator_div.LarghezzaImg = 16
        Me.btn_Operator_div.Location = New System.Drawing.Point(192, 80)
        Me.btn_Operator_div.Name = "btn_Operator_div"
        Me.btn_Operator_div.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Operator_div.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Operator_div.Size = New System.Drawing.Size(31, 22)
        Me.btn_Operator_div.TabIndex = 52
        Me.btn_Operator_div.Text = "/"
        Me.btn_Operator_div.TextColor = System.Drawing.Color.Red
        Me.btn_Operator_div.TooltipKey = Nothing
        '
        'btn_Operator_Multi
        '
        Me.btn_Operator_Multi.AltezzaImg = 16
        Me.btn_Operator_Multi.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btn_Operator_Multi.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Operator_Multi.DefaultScheme = True
        Me.btn_Operator_Multi.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_Operator_Multi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Operator_Multi.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btn_Operator_Multi.Hint = ""
        Me.btn_Operator_Multi.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btn_Operator_Multi.LarghezzaImg = 16
        Me.btn_Operator_Multi.Location = New System.Drawing.Point(192, 104)
        Me.btn_Operator_Multi.Name = "btn_Operator_Multi"
        Me.btn_Operator_Multi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Operator_Multi.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btn_Operator_Multi.Size = New System.Drawing.Size(31, 22)
        Me.btn_Operator_Multi.TabIndex = 51
        Me.btn_Operator_Multi.Text = "x"
        Me.btn_Operator_Multi.TextColor = System.Drawing.Color.Red
        Me.btn_Operator_Multi.TooltipKey = Nothing
        '
        'btnCalculate
        '
        Me.btnCalculate.AltezzaImg = 16
        Me.btnCalculate.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCalculate.DefaultScheme = True
        Me.btnCalculate.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCalculate.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnCalculate.Hint = ""
        Me.btnCalculate.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnCalculate.LarghezzaImg = 16
        Me.btnCalculate.Location = New System.Drawing.Point(232, 152)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCalculate.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnCalculate.Size = New System.Drawing.Size(40, 21)
        Me.btnCalculate.TabIndex = 50
        Me.btnCalculate.Text = "="
        Me.btnCalculate.TextColor = System.Drawing.Color.Red
        Me.btnCalculate.TooltipKey = Nothing
        '
        'btnMemoryRecall
        '
        Me.btnMemoryRecall.AltezzaImg = 16
        Me.btnMemoryRecall.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnMemoryRecall.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMemoryRecall.DefaultScheme = True
        Me.btnMemoryRecall.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnMemoryRecall.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMemoryRecall.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnMemoryRecall.Hint = ""
        Me.btnMemoryRecall.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnMemoryRecall.LarghezzaImg = 16
        Me.btnMemoryRecall.Location = New System.Drawing.Point(24, 80)
        Me.btnMemoryRecall.Name = "btnMemoryRecall"
        Me.btnMemoryRecall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMemoryRecall.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnMemoryRecall.Size = New System.Drawing.Size(36, 24)
        Me.btnMemoryRecall.TabIndex = 61
        Me.btnMemoryRecall.Text = "MR"
        Me.btnMemoryRecall.TextColor = System.Drawing.Color.Red
        Me.btnMemoryRecall.TooltipKey = Nothing
        '
        'btnMemoryMinus
        '
        Me.btnMemoryMinus.AltezzaImg = 16
        Me.btnMemoryMinus.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnMemoryMinus.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMemoryMinus.DefaultScheme = True
        Me.btnMemoryMinus.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnMemoryMinus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMemoryMinus.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnMemoryMinus.Hint = ""
        Me.btnMemoryMinus.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnMemoryMinus.LarghezzaImg = 16
        Me.btnMemoryMinus.Location = New System.Drawing.Point(24, 144)
        Me.btnMemoryMinus.Name = "btnMemoryMinus"
        Me.btnMemoryMinus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMemoryMinus.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnMemoryMinus.Size = New System.Drawing.Size(36, 24)
        Me.btnMemoryMinus.TabIndex = 60
        Me.btnMemoryMinus.Text = "M-"
        Me.btnMemoryMinus.TextColor = System.Drawing.Color.Red
        Me.btnMemoryMinus.TooltipKey = Nothing
        '
        'btnMemoryPlus
        '
        Me.btnMemoryPlus.AltezzaImg = 16
        Me.btnMemoryPlus.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnMemoryPlus.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMemoryPlus.DefaultScheme = True
        Me.btnMemoryPlus.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnMemoryPlus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMemoryPlus.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnMemoryPlus.Hint = ""
        Me.btnMemoryPlus.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnMemoryPlus.LarghezzaImg = 16
        Me.btnMemoryPlus.Location = New System.Drawing.Point(24, 112)
        Me.btnMemoryPlus.Name = "btnMemoryPlus"
        Me.btnMemoryPlus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMemoryPlus.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnMemoryPlus.Size = New System.Drawing.Size(36, 24)
        Me.btnMemoryPlus.TabIndex = 59
        Me.btnMemoryPlus.Text = "M+"
        Me.btnMemoryPlus.TextColor = System.Drawing.Color.Red
        Me.btnMemoryPlus.TooltipKey = Nothing
        '
        'btnCLR
        '
        Me.btnCLR.AltezzaImg = 16
        Me.btnCLR.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnCLR.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCLR.DefaultScheme = True
        Me.btnCLR.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCLR.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLR.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnCLR.Hint = ""
        Me.btnCLR.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnCLR.LarghezzaImg = 16
        Me.btnCLR.Location = New System.Drawing.Point(216, 48)
        Me.btnCLR.Name = "btnCLR"
        Me.btnCLR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCLR.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnCLR.Size = New System.Drawing.Size(56, 24)
        Me.btnCLR.TabIndex = 58
        Me.btnCLR.Text = "C"
        Me.btnCLR.TextColor = System.Drawing.Color.Red
        Me.btnCLR.TooltipKey = Nothing
        '
        'btnBackspace
        '
        Me.btnBackspace.AltezzaImg = 16
        Me.btnBackspace.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnBackspace.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBackspace.DefaultScheme = True
        Me.btnBackspace.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnBackspace.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackspace.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnBackspace.Hint = ""
        Me.btnBackspace.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnBackspace.LarghezzaImg = 16
        Me.btnBackspace.Location = New System.Drawing.Point(72, 48)
        Me.btnBackspace.Name = "btnBackspace"
        Me.btnBackspace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBackspace.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnBackspace.Size = New System.Drawing.Size(80, 24)
        Me.btnBackspace.TabIndex = 57
        Me.btnBackspace.Text = "Backspace"
        Me.btnBackspace.TextColor = System.Drawing.Color.Red
        Me.btnBackspace.TooltipKey = Nothing
        '
        'btnCLR_Curr
        '
        Me.btnCLR_Curr.AltezzaImg = 16
        Me.btnCLR_Curr.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnCLR_Curr.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCLR_Curr.DefaultScheme = True
        Me.btnCLR_Curr.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCLR_Curr.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLR_Curr.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.btnCLR_Curr.Hint = ""
        Me.btnCLR_Curr.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnCLR_Curr.LarghezzaImg = 16
        Me.btnCLR_Curr.Location = New System.Drawing.Point(160, 48)
        Me.btnCLR_Curr.Name = "btnCLR_Curr"
        Me.btnCLR_Curr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCLR_Curr.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnCLR_Curr.Size = New System.Drawing.Size(48, 24)
        Me.btnCLR_Curr.TabIndex = 56
        Me.btnCLR_Curr.Text = "CE"
        Me.btnCLR_Curr.TextColor = System.Drawing.Color.Red
        Me.btnCLR_Curr.TooltipKey = Nothing
        '
        'btnSqrt
        '
        Me.btnSqrt.AltezzaImg = 16
        Me.btnSqrt.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnSqrt.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSqrt.DefaultScheme = True
        Me.btnSqrt.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSqrt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSqrt.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnSqrt.Hint = ""
        Me.btnSqrt.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnSqrt.LarghezzaImg = 16
        Me.btnSqrt.Location = New System.Drawing.Point(232, 80)
        Me.btnSqrt.Name = "btnSqrt"
        Me.btnSqrt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSqrt.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnSqrt.Size = New System.Drawing.Size(40, 21)
        Me.btnSqrt.TabIndex = 63
        Me.btnSqrt.Text = "sqrt"
        Me.btnSqrt.TextColor = System.Drawing.Color.Blue
        Me.btnSqrt.TooltipKey = Nothing
        '
        'btnInverse
        '
        Me.btnInverse.AltezzaImg = 16
        Me.btnInverse.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnInverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnInverse.DefaultScheme = True
        Me.btnInverse.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnInverse.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInverse.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnInverse.Hint = ""
        Me.btnInverse.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnInverse.LarghezzaImg = 16
        Me.btnInverse.Location = New System.Drawing.Point(232, 128)
        Me.btnInverse.Name = "btnInverse"
        Me.btnInverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnInverse.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnInverse.Size = New System.Drawing.Size(40, 21)
        Me.btnInverse.TabIndex = 64
        Me.btnInverse.Text = "1/x"
        Me.btnInverse.TextColor = System.Drawing.Color.Blue
        Me.btnInverse.TooltipKey = Nothing
        '
        'btnnumSign
        '
        Me.btnnumSign.AltezzaImg = 16
        Me.btnnumSign.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(236, Byte), CType(233, Byte), CType(216, Byte))
        Me.btnnumSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnnumSign.DefaultScheme = True
        Me.btnnumSign.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnnumSign.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnumSign.ForeColor = System.Drawing.Color.Blue
        Me.btnnumSign.Hint = ""
        Me.btnnumSign.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.btnnumSign.LarghezzaImg = 16
        Me.btnnumSign.Location = New System.Drawing.Point(112, 152)
        Me.btnnumSign.Name = "btnnumSign"
        Me.btnnumSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnnumSign.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.btnnumSign.Size = New System.Drawing.Size(31, 22)
        Me.btnnumSign.TabIndex = 65
        Me.btnnumSign.Text = "+/-"
        Me.btnnumSign.TextColor = System.Drawing.Color.Blue
        Me.btnnumSign.TooltipKey = Nothing
        '
        'labSta
        '
        Me.labSta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labSta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSta.Location = New System.Drawing.Point(24, 48)
        Me.labSta.Name = "labSta"
        Me.labSta.Size = New System.Drawing.Size(36, 24)
        Me.labSta.TabIndex = 66
        Me.labSta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.keyCan.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyCan.LarghezzaImg = 16
        Me.keyCan.Location = New System.Drawing.Point(208, 192)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(80, 24)
        Me.keyCan.TabIndex = 68
        Me.keyCan.Text = "&Annulla"
        Me.keyCan.TooltipKey = Nothing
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
        Me.keyOk.Immagine = RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(8, 192)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(80, 24)
        Me.keyOk.TabIndex = 67
        Me.keyOk.Text = "&Ok"
        Me.keyOk.TooltipKey = Nothing
        '
        'gb
        '
        Me.gb.Location = New System.Drawing.Point(8, 0)
        Me.gb.Name = "gb"
        Me.gb.Size = New System.Drawing.Size(280, 184)
        Me.gb.TabIndex = 69
        Me.gb.TabStop = False
        '
        'RenvenixCalc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(294, 220)
        Me.Controls.Add(Me.keyCan)
        Me.Controls.Add(Me.keyOk)
        Me.Controls.Add(Me.labSta)
        Me.Controls.Add(Me.btnnumSign)
        Me.Controls.Add(Me.btnInverse)
        Me.Controls.Add(Me.btnSqrt)
        Me.Controls.Add(Me.btnMemoryRecall)
        Me.Controls.Add(Me.btnMemoryMinus)
        Me.Controls.Add(Me.btnMemoryPlus)
        Me.Controls.Add(Me.btnCLR)
        Me.Controls.Add(Me.btnBackspace)
        Me.Controls.Add(Me.btnCLR_Curr)
        Me.Controls.Add(Me.btn_Operator_Add)
        Me.Controls.Add(Me.btn_Operator_Subt)
        Me.Controls.Add(Me.btnPow)
        Me.Controls.Add(Me.btn_Operator_div)
        Me.Controls.Add(Me.btn_Operator_Multi)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnNumPeriod)
        Me.Controls.Add(Me.btn_Num_0)
        Me.Controls.Add(Me.btn_Num_9)
        Me.Controls.Add(Me.btn_Num_8)
        Me.Controls.Add(Me.btn_Num_7)
        Me.Controls.Add(Me.btn_Num_6)
        Me.Controls.Add(Me.btn_Num_5)
        Me.Controls.Add(Me.btn_Num_4)
        Me.Controls.Add(Me.btn_Num_3)
        Me.Controls.Add(Me.btn_Num_2)
        Me.Controls.Add(Me.btn_Num_1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.gb)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "RenvenixCalc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RenvenixCalculator"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
