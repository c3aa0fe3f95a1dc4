<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRENVENIXTas
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRENVENIXTas))
        Me.keySlh = New System.Windows.Forms.Button()
        Me.key3 = New System.Windows.Forms.Button()
        Me.key1 = New System.Windows.Forms.Button()
        Me.key2 = New System.Windows.Forms.Button()
        Me.key4 = New System.Windows.Forms.Button()
        Me.key5 = New System.Windows.Forms.Button()
        Me.key8 = New System.Windows.Forms.Button()
        Me.key7 = New System.Windows.Forms.Button()
        Me.key6 = New System.Windows.Forms.Button()
        Me.key9 = New System.Windows.Forms.Button()
        Me.key0 = New System.Windows.Forms.Button()
        Me.keyApi = New System.Windows.Forms.Button()
        Me.keyIacc = New System.Windows.Forms.Button()
        Me.KeyEsc = New System.Windows.Forms.Button()
        Me.keyUacc = New System.Windows.Forms.Button()
        Me.keyPiu = New System.Windows.Forms.Button()
        Me.keyEacc = New System.Windows.Forms.Button()
        Me.keyP = New System.Windows.Forms.Button()
        Me.keyO = New System.Windows.Forms.Button()
        Me.keyY = New System.Windows.Forms.Button()
        Me.keyU = New System.Windows.Forms.Button()
        Me.keyI = New System.Windows.Forms.Button()
        Me.keyT = New System.Windows.Forms.Button()
        Me.keyR = New System.Windows.Forms.Button()
        Me.keyW = New System.Windows.Forms.Button()
        Me.keyQ = New System.Windows.Forms.Button()
        Me.keyE = New System.Windows.Forms.Button()
        Me.keyCtrl = New System.Windows.Forms.Button()
        Me.KeyAacc = New System.Windows.Forms.Button()
        Me.keyOacc = New System.Windows.Forms.Button()
        Me.keyL = New System.Windows.Forms.Button()
        Me.keyH = New System.Windows.Forms.Button()
        Me.keyJ = New System.Windows.Forms.Button()
        Me.keyK = New System.Windows.Forms.Button()
        Me.keyG = New System.Windows.Forms.Button()
        Me.keyF = New System.Windows.Forms.Button()
        Me.keyS = New System.Windows.Forms.Button()
        Me.keyA = New System.Windows.Forms.Button()
        Me.keyD = New System.Windows.Forms.Button()
        Me.keyTra = New System.Windows.Forms.Button()
        Me.keyPun = New System.Windows.Forms.Button()
        Me.keyN = New System.Windows.Forms.Button()
        Me.keyM = New System.Windows.Forms.Button()
        Me.keyVir = New System.Windows.Forms.Button()
        Me.keyB = New System.Windows.Forms.Button()
        Me.keyV = New System.Windows.Forms.Button()
        Me.keyX = New System.Windows.Forms.Button()
        Me.KeyZ = New System.Windows.Forms.Button()
        Me.keyC = New System.Windows.Forms.Button()
        Me.keyMin = New System.Windows.Forms.Button()
        Me.keyWin = New System.Windows.Forms.Button()
        Me.keyAlt = New System.Windows.Forms.Button()
        Me.keyBar = New System.Windows.Forms.Button()
        Me.keyAltGr = New System.Windows.Forms.Button()
        Me.KeyWin2 = New System.Windows.Forms.Button()
        Me.keyMenu = New System.Windows.Forms.Button()
        Me.keyCtrl2 = New System.Windows.Forms.Button()
        Me.keyF1 = New System.Windows.Forms.Button()
        Me.keyF12 = New System.Windows.Forms.Button()
        Me.keyF11 = New System.Windows.Forms.Button()
        Me.keyF9 = New System.Windows.Forms.Button()
        Me.keyF8 = New System.Windows.Forms.Button()
        Me.keyF10 = New System.Windows.Forms.Button()
        Me.keyF7 = New System.Windows.Forms.Button()
        Me.keyF5 = New System.Windows.Forms.Button()
        Me.keyF6 = New System.Windows.Forms.Button()
        Me.keyF3 = New System.Windows.Forms.Button()
        Me.keyF2 = New System.Windows.Forms.Button()
        Me.keyF4 = New System.Windows.Forms.Button()
        Me.tmrPls = New System.Timers.Timer()
        Me.tbTes = New System.Windows.Forms.TextBox()
        Me.keyOk = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyCan = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.KeySu = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyDes = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keySin = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyGiu = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyEnt = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyShft2 = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyBksp = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyTab = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyLock = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.keyShft = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.RenvenixButton1 = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        Me.RenvenixButton2 = New RENVENIX.RENVENIXButtons.RENVENIXButton()
        CType(Me.tmrPls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'keySlh
        '
        Me.keySlh.BackColor = System.Drawing.Color.Transparent
        Me.keySlh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keySlh.Location = New System.Drawing.Point(8, 64)
        Me.keySlh.Name = "keySlh"
        Me.keySlh.Size = New System.Drawing.Size(30, 30)
        Me.keySlh.TabIndex = 14
        Me.keySlh.Text = "\"
        '
        'key3
        '
        Me.key3.BackColor = System.Drawing.Color.Transparent
        Me.key3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key3.Location = New System.Drawing.Point(110, 64)
        Me.key3.Name = "key3"
        Me.key3.Size = New System.Drawing.Size(30, 30)
        Me.key3.TabIndex = 17
        Me.key3.Text = "3"
        '
        'key1
        '
        Me.key1.BackColor = System.Drawing.Color.Transparent
        Me.key1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key1.Location = New System.Drawing.Point(42, 64)
        Me.key1.Name = "key1"
        Me.key1.Size = New System.Drawing.Size(30, 30)
        Me.key1.TabIndex = 15
        Me.key1.Text = "1"
        '
        'key2
        '
        Me.key2.BackColor = System.Drawing.Color.Transparent
        Me.key2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key2.Location = New System.Drawing.Point(76, 64)
        Me.key2.Name = "key2"
        Me.key2.Size = New System.Drawing.Size(30, 30)
        Me.key2.TabIndex = 16
        Me.key2.Text = "2"
        '
        'key4
        '
        Me.key4.BackColor = System.Drawing.Color.Transparent
        Me.key4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key4.Location = New System.Drawing.Point(144, 64)
        Me.key4.Name = "key4"
        Me.key4.Size = New System.Drawing.Size(30, 30)
        Me.key4.TabIndex = 18
        Me.key4.Text = "4"
        '
        'key5
        '
        Me.key5.BackColor = System.Drawing.Color.Transparent
        Me.key5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key5.Location = New System.Drawing.Point(178, 64)
        Me.key5.Name = "key5"
        Me.key5.Size = New System.Drawing.Size(30, 30)
        Me.key5.TabIndex = 19
        Me.key5.Text = "5"
        '
        'key8
        '
        Me.key8.BackColor = System.Drawing.Color.Transparent
        Me.key8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key8.Location = New System.Drawing.Point(280, 64)
        Me.key8.Name = "key8"
        Me.key8.Size = New System.Drawing.Size(30, 30)
        Me.key8.TabIndex = 22
        Me.key8.Text = "8"
        '
        'key7
        '
        Me.key7.BackColor = System.Drawing.Color.Transparent
        Me.key7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key7.Location = New System.Drawing.Point(246, 64)
        Me.key7.Name = "key7"
        Me.key7.Size = New System.Drawing.Size(30, 30)
        Me.key7.TabIndex = 21
        Me.key7.Text = "7"
        '
        'key6
        '
        Me.key6.BackColor = System.Drawing.Color.Transparent
        Me.key6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key6.Location = New System.Drawing.Point(212, 64)
        Me.key6.Name = "key6"
        Me.key6.Size = New System.Drawing.Size(30, 30)
        Me.key6.TabIndex = 20
        Me.key6.Text = "6"
        '
        'key9
        '
        Me.key9.BackColor = System.Drawing.Color.Transparent
        Me.key9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key9.Location = New System.Drawing.Point(314, 64)
        Me.key9.Name = "key9"
        Me.key9.Size = New System.Drawing.Size(30, 30)
        Me.key9.TabIndex = 23
        Me.key9.Text = "9"
        '
        'key0
        '
        Me.key0.BackColor = System.Drawing.Color.Transparent
        Me.key0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.key0.Location = New System.Drawing.Point(348, 64)
        Me.key0.Name = "key0"
        Me.key0.Size = New System.Drawing.Size(30, 30)
        Me.key0.TabIndex = 24
        Me.key0.Text = "0"
        '
        'keyApi
        '
        Me.keyApi.BackColor = System.Drawing.Color.Transparent
        Me.keyApi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyApi.Location = New System.Drawing.Point(382, 64)
        Me.keyApi.Name = "keyApi"
        Me.keyApi.Size = New System.Drawing.Size(30, 30)
        Me.keyApi.TabIndex = 25
        Me.keyApi.Text = "'"
        '
        'keyIacc
        '
        Me.keyIacc.BackColor = System.Drawing.Color.Transparent
        Me.keyIacc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyIacc.Location = New System.Drawing.Point(416, 64)
        Me.keyIacc.Name = "keyIacc"
        Me.keyIacc.Size = New System.Drawing.Size(30, 30)
        Me.keyIacc.TabIndex = 26
        Me.keyIacc.Text = "ì"
        '
        'KeyEsc
        '
        Me.KeyEsc.BackColor = System.Drawing.Color.Transparent
        Me.KeyEsc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KeyEsc.Location = New System.Drawing.Point(8, 40)
        Me.KeyEsc.Name = "KeyEsc"
        Me.KeyEsc.Size = New System.Drawing.Size(32, 20)
        Me.KeyEsc.TabIndex = 1
        Me.KeyEsc.Text = "Esc"
        '
        'keyUacc
        '
        Me.keyUacc.BackColor = System.Drawing.Color.Transparent
        Me.keyUacc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyUacc.Location = New System.Drawing.Point(472, 98)
        Me.keyUacc.Name = "keyUacc"
        Me.keyUacc.Size = New System.Drawing.Size(44, 30)
        Me.keyUacc.TabIndex = 29
        Me.keyUacc.Text = "ù"
        '
        'keyPiu
        '
        Me.keyPiu.BackColor = System.Drawing.Color.Transparent
        Me.keyPiu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyPiu.Location = New System.Drawing.Point(438, 98)
        Me.keyPiu.Name = "keyPiu"
        Me.keyPiu.Size = New System.Drawing.Size(30, 30)
        Me.keyPiu.TabIndex = 28
        Me.keyPiu.Text = "+"
        '
        'keyEacc
        '
        Me.keyEacc.BackColor = System.Drawing.Color.Transparent
        Me.keyEacc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyEacc.Location = New System.Drawing.Point(404, 98)
        Me.keyEacc.Name = "keyEacc"
        Me.keyEacc.Size = New System.Drawing.Size(30, 30)
        Me.keyEacc.TabIndex = 27
        Me.keyEacc.Text = "è"
        '
        'keyP
        '
        Me.keyP.BackColor = System.Drawing.Color.Transparent
        Me.keyP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyP.Location = New System.Drawing.Point(370, 98)
        Me.keyP.Name = "keyP"
        Me.keyP.Size = New System.Drawing.Size(30, 30)
        Me.keyP.TabIndex = 26
        Me.keyP.Text = "p"
        '
        'keyO
        '
        Me.keyO.BackColor = System.Drawing.Color.Transparent
        Me.keyO.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyO.Location = New System.Drawing.Point(336, 98)
        Me.keyO.Name = "keyO"
        Me.keyO.Size = New System.Drawing.Size(30, 30)
        Me.keyO.TabIndex = 25
        Me.keyO.Text = "o"
        '
        'keyY
        '
        Me.keyY.BackColor = System.Drawing.Color.Transparent
        Me.keyY.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyY.Location = New System.Drawing.Point(234, 98)
        Me.keyY.Name = "keyY"
        Me.keyY.Size = New System.Drawing.Size(30, 30)
        Me.keyY.TabIndex = 24
        Me.keyY.Text = "y"
        '
        'keyU
        '
        Me.keyU.BackColor = System.Drawing.Color.Transparent
        Me.keyU.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyU.Location = New System.Drawing.Point(268, 98)
        Me.keyU.Name = "keyU"
        Me.keyU.Size = New System.Drawing.Size(30, 30)
        Me.keyU.TabIndex = 23
        Me.keyU.Text = "u"
        '
        'keyI
        '
        Me.keyI.BackColor = System.Drawing.Color.Transparent
        Me.keyI.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyI.Location = New System.Drawing.Point(302, 98)
        Me.keyI.Name = "keyI"
        Me.keyI.Size = New System.Drawing.Size(30, 30)
        Me.keyI.TabIndex = 22
        Me.keyI.Text = "i"
        '
        'keyT
        '
        Me.keyT.BackColor = System.Drawing.Color.Transparent
        Me.keyT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyT.Location = New System.Drawing.Point(200, 98)
        Me.keyT.Name = "keyT"
        Me.keyT.Size = New System.Drawing.Size(30, 30)
        Me.keyT.TabIndex = 21
        Me.keyT.Text = "t"
        '
        'keyR
        '
        Me.keyR.BackColor = System.Drawing.Color.Transparent
        Me.keyR.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyR.Location = New System.Drawing.Point(166, 98)
        Me.keyR.Name = "keyR"
        Me.keyR.Size = New System.Drawing.Size(30, 30)
        Me.keyR.TabIndex = 20
        Me.keyR.Text = "r"
        '
        'keyW
        '
        Me.keyW.BackColor = System.Drawing.Color.Transparent
        Me.keyW.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyW.Location = New System.Drawing.Point(98, 98)
        Me.keyW.Name = "keyW"
        Me.keyW.Size = New System.Drawing.Size(30, 30)
        Me.keyW.TabIndex = 19
        Me.keyW.Text = "w"
        '
        'keyQ
        '
        Me.keyQ.BackColor = System.Drawing.Color.Transparent
        Me.keyQ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyQ.Location = New System.Drawing.Point(64, 98)
        Me.keyQ.Name = "keyQ"
        Me.keyQ.Size = New System.Drawing.Size(30, 30)
        Me.keyQ.TabIndex = 18
        Me.keyQ.Text = "q"
        '
        'keyE
        '
        Me.keyE.BackColor = System.Drawing.Color.Transparent
        Me.keyE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyE.Location = New System.Drawing.Point(132, 98)
        Me.keyE.Name = "keyE"
        Me.keyE.Size = New System.Drawing.Size(30, 30)
        Me.keyE.TabIndex = 17
        Me.keyE.Text = "e"
        '
        'keyCtrl
        '
        Me.keyCtrl.BackColor = System.Drawing.Color.Transparent
        Me.keyCtrl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyCtrl.Location = New System.Drawing.Point(8, 200)
        Me.keyCtrl.Name = "keyCtrl"
        Me.keyCtrl.Size = New System.Drawing.Size(44, 30)
        Me.keyCtrl.TabIndex = 32
        Me.keyCtrl.Text = "Ctrl"
        '
        'KeyAacc
        '
        Me.KeyAacc.BackColor = System.Drawing.Color.Transparent
        Me.KeyAacc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KeyAacc.Location = New System.Drawing.Point(394, 132)
        Me.KeyAacc.Name = "KeyAacc"
        Me.KeyAacc.Size = New System.Drawing.Size(30, 30)
        Me.KeyAacc.TabIndex = 43
        Me.KeyAacc.Text = "à"
        '
        'keyOacc
        '
        Me.keyOacc.BackColor = System.Drawing.Color.Transparent
        Me.keyOacc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyOacc.Location = New System.Drawing.Point(360, 132)
        Me.keyOacc.Name = "keyOacc"
        Me.keyOacc.Size = New System.Drawing.Size(30, 30)
        Me.keyOacc.TabIndex = 42
        Me.keyOacc.Text = "ò"
        '
        'keyL
        '
        Me.keyL.BackColor = System.Drawing.Color.Transparent
        Me.keyL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyL.Location = New System.Drawing.Point(326, 132)
        Me.keyL.Name = "keyL"
        Me.keyL.Size = New System.Drawing.Size(30, 30)
        Me.keyL.TabIndex = 41
        Me.keyL.Text = "l"
        '
        'keyH
        '
        Me.keyH.BackColor = System.Drawing.Color.Transparent
        Me.keyH.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyH.Location = New System.Drawing.Point(224, 132)
        Me.keyH.Name = "keyH"
        Me.keyH.Size = New System.Drawing.Size(30, 30)
        Me.keyH.TabIndex = 40
        Me.keyH.Text = "h"
        '
        'keyJ
        '
        Me.keyJ.BackColor = System.Drawing.Color.Transparent
        Me.keyJ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyJ.Location = New System.Drawing.Point(258, 132)
        Me.keyJ.Name = "keyJ"
        Me.keyJ.Size = New System.Drawing.Size(30, 30)
        Me.keyJ.TabIndex = 39
        Me.keyJ.Text = "j"
        '
        'keyK
        '
        Me.keyK.BackColor = System.Drawing.Color.Transparent
        Me.keyK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyK.Location = New System.Drawing.Point(292, 132)
        Me.keyK.Name = "keyK"
        Me.keyK.Size = New System.Drawing.Size(30, 30)
        Me.keyK.TabIndex = 38
        Me.keyK.Text = "k"
        '
        'keyG
        '
        Me.keyG.BackColor = System.Drawing.Color.Transparent
        Me.keyG.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyG.Location = New System.Drawing.Point(192, 132)
        Me.keyG.Name = "keyG"
        Me.keyG.Size = New System.Drawing.Size(28, 30)
        Me.keyG.TabIndex = 37
        Me.keyG.Text = "g"
        '
        'keyF
        '
        Me.keyF.BackColor = System.Drawing.Color.Transparent
        Me.keyF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF.Location = New System.Drawing.Point(158, 132)
        Me.keyF.Name = "keyF"
        Me.keyF.Size = New System.Drawing.Size(30, 30)
        Me.keyF.TabIndex = 36
        Me.keyF.Text = "f"
        '
        'keyS
        '
        Me.keyS.BackColor = System.Drawing.Color.Transparent
        Me.keyS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyS.Location = New System.Drawing.Point(90, 132)
        Me.keyS.Name = "keyS"
        Me.keyS.Size = New System.Drawing.Size(30, 30)
        Me.keyS.TabIndex = 35
        Me.keyS.Text = "s"
        '
        'keyA
        '
        Me.keyA.BackColor = System.Drawing.Color.Transparent
        Me.keyA.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyA.Location = New System.Drawing.Point(56, 132)
        Me.keyA.Name = "keyA"
        Me.keyA.Size = New System.Drawing.Size(30, 30)
        Me.keyA.TabIndex = 34
        Me.keyA.Text = "a"
        '
        'keyD
        '
        Me.keyD.BackColor = System.Drawing.Color.Transparent
        Me.keyD.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyD.Location = New System.Drawing.Point(124, 132)
        Me.keyD.Name = "keyD"
        Me.keyD.Size = New System.Drawing.Size(30, 30)
        Me.keyD.TabIndex = 33
        Me.keyD.Text = "d"
        '
        'keyTra
        '
        Me.keyTra.BackColor = System.Drawing.Color.Transparent
        Me.keyTra.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyTra.Location = New System.Drawing.Point(404, 166)
        Me.keyTra.Name = "keyTra"
        Me.keyTra.Size = New System.Drawing.Size(30, 30)
        Me.keyTra.TabIndex = 54
        Me.keyTra.Text = "-"
        '
        'keyPun
        '
        Me.keyPun.BackColor = System.Drawing.Color.Transparent
        Me.keyPun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyPun.Location = New System.Drawing.Point(370, 166)
        Me.keyPun.Name = "keyPun"
        Me.keyPun.Size = New System.Drawing.Size(30, 30)
        Me.keyPun.TabIndex = 53
        Me.keyPun.Text = "."
        '
        'keyN
        '
        Me.keyN.BackColor = System.Drawing.Color.Transparent
        Me.keyN.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyN.Location = New System.Drawing.Point(268, 166)
        Me.keyN.Name = "keyN"
        Me.keyN.Size = New System.Drawing.Size(30, 30)
        Me.keyN.TabIndex = 52
        Me.keyN.Text = "n"
        '
        'keyM
        '
        Me.keyM.BackColor = System.Drawing.Color.Transparent
        Me.keyM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyM.Location = New System.Drawing.Point(302, 166)
        Me.keyM.Name = "keyM"
        Me.keyM.Size = New System.Drawing.Size(30, 30)
        Me.keyM.TabIndex = 51
        Me.keyM.Text = "m"
        '
        'keyVir
        '
        Me.keyVir.BackColor = System.Drawing.Color.Transparent
        Me.keyVir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyVir.Location = New System.Drawing.Point(336, 166)
        Me.keyVir.Name = "keyVir"
        Me.keyVir.Size = New System.Drawing.Size(30, 30)
        Me.keyVir.TabIndex = 50
        Me.keyVir.Text = ","
        '
        'keyB
        '
        Me.keyB.BackColor = System.Drawing.Color.Transparent
        Me.keyB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyB.Location = New System.Drawing.Point(234, 166)
        Me.keyB.Name = "keyB"
        Me.keyB.Size = New System.Drawing.Size(30, 30)
        Me.keyB.TabIndex = 49
        Me.keyB.Text = "b"
        '
        'keyV
        '
        Me.keyV.BackColor = System.Drawing.Color.Transparent
        Me.keyV.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyV.Location = New System.Drawing.Point(200, 166)
        Me.keyV.Name = "keyV"
        Me.keyV.Size = New System.Drawing.Size(30, 30)
        Me.keyV.TabIndex = 48
        Me.keyV.Text = "v"
        '
        'keyX
        '
        Me.keyX.BackColor = System.Drawing.Color.Transparent
        Me.keyX.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyX.Location = New System.Drawing.Point(132, 166)
        Me.keyX.Name = "keyX"
        Me.keyX.Size = New System.Drawing.Size(30, 30)
        Me.keyX.TabIndex = 47
        Me.keyX.Text = "x"
        '
        'KeyZ
        '
        Me.KeyZ.BackColor = System.Drawing.Color.Transparent
        Me.KeyZ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KeyZ.Location = New System.Drawing.Point(98, 166)
        Me.KeyZ.Name = "KeyZ"
        Me.KeyZ.Size = New System.Drawing.Size(30, 30)
        Me.KeyZ.TabIndex = 46
        Me.KeyZ.Text = "z"
        '
        'keyC
        '
        Me.keyC.BackColor = System.Drawing.Color.Transparent
        Me.keyC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyC.Location = New System.Drawing.Point(166, 166)
        Me.keyC.Name = "keyC"
        Me.keyC.Size = New System.Drawing.Size(30, 30)
        Me.keyC.TabIndex = 45
        Me.keyC.Text = "c"
        '
        'keyMin
        '
        Me.keyMin.BackColor = System.Drawing.Color.Transparent
        Me.keyMin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyMin.Location = New System.Drawing.Point(64, 166)
        Me.keyMin.Name = "keyMin"
        Me.keyMin.Size = New System.Drawing.Size(30, 30)
        Me.keyMin.TabIndex = 57
        Me.keyMin.Text = "<"
        '
        'keyWin
        '
        Me.keyWin.BackColor = System.Drawing.Color.Transparent
        Me.keyWin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyWin.Location = New System.Drawing.Point(56, 200)
        Me.keyWin.Name = "keyWin"
        Me.keyWin.Size = New System.Drawing.Size(30, 30)
        Me.keyWin.TabIndex = 58
        Me.keyWin.Text = "Win"
        '
        'keyAlt
        '
        Me.keyAlt.BackColor = System.Drawing.Color.Transparent
        Me.keyAlt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyAlt.Location = New System.Drawing.Point(90, 200)
        Me.keyAlt.Name = "keyAlt"
        Me.keyAlt.Size = New System.Drawing.Size(40, 30)
        Me.keyAlt.TabIndex = 59
        Me.keyAlt.Text = "Alt"
        '
        'keyBar
        '
        Me.keyBar.BackColor = System.Drawing.Color.Transparent
        Me.keyBar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyBar.Location = New System.Drawing.Point(134, 200)
        Me.keyBar.Name = "keyBar"
        Me.keyBar.Size = New System.Drawing.Size(184, 30)
        Me.keyBar.TabIndex = 60
        '
        'keyAltGr
        '
        Me.keyAltGr.BackColor = System.Drawing.Color.Transparent
        Me.keyAltGr.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyAltGr.Location = New System.Drawing.Point(322, 200)
        Me.keyAltGr.Name = "keyAltGr"
        Me.keyAltGr.Size = New System.Drawing.Size(44, 30)
        Me.keyAltGr.TabIndex = 61
        Me.keyAltGr.Text = "Alt Gr"
        '
        'KeyWin2
        '
        Me.KeyWin2.BackColor = System.Drawing.Color.Transparent
        Me.KeyWin2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KeyWin2.Location = New System.Drawing.Point(370, 200)
        Me.KeyWin2.Name = "KeyWin2"
        Me.KeyWin2.Size = New System.Drawing.Size(30, 30)
        Me.KeyWin2.TabIndex = 62
        Me.KeyWin2.Text = "Win"
        '
        'keyMenu
        '
        Me.keyMenu.BackColor = System.Drawing.Color.Transparent
        Me.keyMenu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyMenu.Location = New System.Drawing.Point(404, 200)
        Me.keyMenu.Name = "keyMenu"
        Me.keyMenu.Size = New System.Drawing.Size(44, 30)
        Me.keyMenu.TabIndex = 63
        Me.keyMenu.Text = "Menù"
        '
        'keyCtrl2
        '
        Me.keyCtrl2.BackColor = System.Drawing.Color.Transparent
        Me.keyCtrl2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyCtrl2.Location = New System.Drawing.Point(452, 200)
        Me.keyCtrl2.Name = "keyCtrl2"
        Me.keyCtrl2.Size = New System.Drawing.Size(64, 30)
        Me.keyCtrl2.TabIndex = 64
        Me.keyCtrl2.Text = "Ctrl"
        '
        'keyF1
        '
        Me.keyF1.BackColor = System.Drawing.Color.Transparent
        Me.keyF1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF1.Location = New System.Drawing.Point(56, 40)
        Me.keyF1.Name = "keyF1"
        Me.keyF1.Size = New System.Drawing.Size(32, 20)
        Me.keyF1.TabIndex = 2
        Me.keyF1.Text = "F1"
        '
        'keyF12
        '
        Me.keyF12.BackColor = System.Drawing.Color.Transparent
        Me.keyF12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF12.Location = New System.Drawing.Point(472, 40)
        Me.keyF12.Name = "keyF12"
        Me.keyF12.Size = New System.Drawing.Size(32, 20)
        Me.keyF12.TabIndex = 13
        Me.keyF12.Text = "F12"
        '
        'keyF11
        '
        Me.keyF11.BackColor = System.Drawing.Color.Transparent
        Me.keyF11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF11.Location = New System.Drawing.Point(436, 40)
        Me.keyF11.Name = "keyF11"
        Me.keyF11.Size = New System.Drawing.Size(32, 20)
        Me.keyF11.TabIndex = 12
        Me.keyF11.Text = "F11"
        '
        'keyF9
        '
        Me.keyF9.BackColor = System.Drawing.Color.Transparent
        Me.keyF9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF9.Location = New System.Drawing.Point(364, 40)
        Me.keyF9.Name = "keyF9"
        Me.keyF9.Size = New System.Drawing.Size(32, 20)
        Me.keyF9.TabIndex = 10
        Me.keyF9.Text = "F9"
        '
        'keyF8
        '
        Me.keyF8.BackColor = System.Drawing.Color.Transparent
        Me.keyF8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF8.Location = New System.Drawing.Point(316, 40)
        Me.keyF8.Name = "keyF8"
        Me.keyF8.Size = New System.Drawing.Size(32, 20)
        Me.keyF8.TabIndex = 9
        Me.keyF8.Text = "F8"
        '
        'keyF10
        '
        Me.keyF10.BackColor = System.Drawing.Color.Transparent
        Me.keyF10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF10.Location = New System.Drawing.Point(400, 40)
        Me.keyF10.Name = "keyF10"
        Me.keyF10.Size = New System.Drawing.Size(32, 20)
        Me.keyF10.TabIndex = 11
        Me.keyF10.Text = "F10"
        '
        'keyF7
        '
        Me.keyF7.BackColor = System.Drawing.Color.Transparent
        Me.keyF7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF7.Location = New System.Drawing.Point(280, 40)
        Me.keyF7.Name = "keyF7"
        Me.keyF7.Size = New System.Drawing.Size(32, 20)
        Me.keyF7.TabIndex = 8
        Me.keyF7.Text = "F7"
        '
        'keyF5
        '
        Me.keyF5.BackColor = System.Drawing.Color.Transparent
        Me.keyF5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF5.Location = New System.Drawing.Point(208, 40)
        Me.keyF5.Name = "keyF5"
        Me.keyF5.Size = New System.Drawing.Size(32, 20)
        Me.keyF5.TabIndex = 6
        Me.keyF5.Text = "F5"
        '
        'keyF6
        '
        Me.keyF6.BackColor = System.Drawing.Color.Transparent
        Me.keyF6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF6.Location = New System.Drawing.Point(244, 40)
        Me.keyF6.Name = "keyF6"
        Me.keyF6.Size = New System.Drawing.Size(32, 20)
        Me.keyF6.TabIndex = 7
        Me.keyF6.Text = "F6"
        '
        'keyF3
        '
        Me.keyF3.BackColor = System.Drawing.Color.Transparent
        Me.keyF3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF3.Location = New System.Drawing.Point(128, 40)
        Me.keyF3.Name = "keyF3"
        Me.keyF3.Size = New System.Drawing.Size(32, 20)
        Me.keyF3.TabIndex = 4
        Me.keyF3.Text = "F3"
        '
        'keyF2
        '
        Me.keyF2.BackColor = System.Drawing.Color.Transparent
        Me.keyF2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF2.Location = New System.Drawing.Point(92, 40)
        Me.keyF2.Name = "keyF2"
        Me.keyF2.Size = New System.Drawing.Size(32, 20)
        Me.keyF2.TabIndex = 3
        Me.keyF2.Text = "F2"
        '
        'keyF4
        '
        Me.keyF4.BackColor = System.Drawing.Color.Transparent
        Me.keyF4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keyF4.Location = New System.Drawing.Point(164, 40)
        Me.keyF4.Name = "keyF4"
        Me.keyF4.Size = New System.Drawing.Size(32, 20)
        Me.keyF4.TabIndex = 5
        Me.keyF4.Text = "F4"
        '
        'tmrPls
        '
        Me.tmrPls.Interval = 1000
        Me.tmrPls.SynchronizingObject = Me
        '
        'tbTes
        '
        Me.tbTes.Location = New System.Drawing.Point(6, 8)
        Me.tbTes.Name = "tbTes"
        Me.tbTes.Size = New System.Drawing.Size(620, 20)
        Me.tbTes.TabIndex = 0
        Me.tbTes.Text = ""
        Me.tbTes.WordWrap = False
        '
        'keyOk
        '
        Me.keyOk.AltezzaImg = 16
        Me.keyOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyOk.DefaultScheme = True
        Me.keyOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.keyOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyOk.Hint = ""
        Me.keyOk.Image = CType(resources.GetObject("keyOk.Image"), System.Drawing.Image)
        Me.keyOk.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.keyOk.LarghezzaImg = 16
        Me.keyOk.Location = New System.Drawing.Point(778, 36)
        Me.keyOk.Name = "keyOk"
        Me.keyOk.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyOk.Size = New System.Drawing.Size(84, 32)
        Me.keyOk.TabIndex = 85
        Me.keyOk.Text = "&Ok"
        Me.keyOk.TooltipKey = Nothing
        '
        'keyCan
        '
        Me.keyCan.AltezzaImg = 16
        Me.keyCan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyCan.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyCan.DefaultScheme = True
        Me.keyCan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.keyCan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyCan.Hint = ""
        Me.keyCan.Image = CType(resources.GetObject("keyCan.Image"), System.Drawing.Image)
        Me.keyCan.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.keyCan.LarghezzaImg = 16
        Me.keyCan.Location = New System.Drawing.Point(777, 84)
        Me.keyCan.Name = "keyCan"
        Me.keyCan.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyCan.Size = New System.Drawing.Size(85, 32)
        Me.keyCan.TabIndex = 86
        Me.keyCan.Text = "&Annulla"
        Me.keyCan.TooltipKey = Nothing
        '
        'KeySu
        '
        Me.KeySu.AltezzaImg = 16
        Me.KeySu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.KeySu.DefaultScheme = True
        Me.KeySu.DialogResult = System.Windows.Forms.DialogResult.None
        Me.KeySu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.KeySu.Hint = ""
        Me.KeySu.Image = CType(resources.GetObject("KeySu.Image"), System.Drawing.Image)
        Me.KeySu.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreSu
        Me.KeySu.LarghezzaImg = 16
        Me.KeySu.Location = New System.Drawing.Point(564, 160)
        Me.KeySu.Name = "KeySu"
        Me.KeySu.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.KeySu.Size = New System.Drawing.Size(30, 30)
        Me.KeySu.TabIndex = 87
        Me.KeySu.TooltipKey = Nothing
        '
        'keyDes
        '
        Me.keyDes.AltezzaImg = 16
        Me.keyDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyDes.DefaultScheme = True
        Me.keyDes.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyDes.Hint = ""
        Me.keyDes.Image = CType(resources.GetObject("keyDes.Image"), System.Drawing.Image)
        Me.keyDes.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreDes
        Me.keyDes.LarghezzaImg = 16
        Me.keyDes.Location = New System.Drawing.Point(596, 192)
        Me.keyDes.Name = "keyDes"
        Me.keyDes.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyDes.Size = New System.Drawing.Size(30, 30)
        Me.keyDes.TabIndex = 88
        Me.keyDes.TooltipKey = Nothing
        '
        'keySin
        '
        Me.keySin.AltezzaImg = 16
        Me.keySin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keySin.DefaultScheme = True
        Me.keySin.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keySin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keySin.Hint = ""
        Me.keySin.Image = CType(resources.GetObject("keySin.Image"), System.Drawing.Image)
        Me.keySin.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreSin
        Me.keySin.LarghezzaImg = 16
        Me.keySin.Location = New System.Drawing.Point(532, 192)
        Me.keySin.Name = "keySin"
        Me.keySin.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keySin.Size = New System.Drawing.Size(30, 30)
        Me.keySin.TabIndex = 93
        Me.keySin.TooltipKey = Nothing
        '
        'keyGiu
        '
        Me.keyGiu.AltezzaImg = 16
        Me.keyGiu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyGiu.DefaultScheme = True
        Me.keyGiu.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyGiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyGiu.Hint = ""
        Me.keyGiu.Image = CType(resources.GetObject("keyGiu.Image"), System.Drawing.Image)
        Me.keyGiu.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.FreGiu
        Me.keyGiu.LarghezzaImg = 16
        Me.keyGiu.Location = New System.Drawing.Point(564, 192)
        Me.keyGiu.Name = "keyGiu"
        Me.keyGiu.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyGiu.Size = New System.Drawing.Size(30, 30)
        Me.keyGiu.TabIndex = 92
        Me.keyGiu.TooltipKey = Nothing
        '
        'keyEnt
        '
        Me.keyEnt.AltezzaImg = 16
        Me.keyEnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyEnt.DefaultScheme = True
        Me.keyEnt.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyEnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyEnt.Hint = ""
        Me.keyEnt.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.keyEnt.LarghezzaImg = 16
        Me.keyEnt.Location = New System.Drawing.Point(432, 136)
        Me.keyEnt.Name = "keyEnt"
        Me.keyEnt.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyEnt.Size = New System.Drawing.Size(84, 30)
        Me.keyEnt.TabIndex = 96
        Me.keyEnt.Text = "INVIO"
        Me.keyEnt.TooltipKey = Nothing
        '
        'keyShft2
        '
        Me.keyShft2.AltezzaImg = 16
        Me.keyShft2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyShft2.DefaultScheme = True
        Me.keyShft2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyShft2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyShft2.Hint = ""
        Me.keyShft2.Image = CType(resources.GetObject("keyShft2.Image"), System.Drawing.Image)
        Me.keyShft2.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.keyShf
        Me.keyShft2.LarghezzaImg = 16
        Me.keyShft2.Location = New System.Drawing.Point(438, 166)
        Me.keyShft2.Name = "keyShft2"
        Me.keyShft2.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyShft2.Size = New System.Drawing.Size(78, 30)
        Me.keyShft2.TabIndex = 95
        Me.keyShft2.TooltipKey = Nothing
        '
        'keyBksp
        '
        Me.keyBksp.AltezzaImg = 16
        Me.keyBksp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyBksp.DefaultScheme = True
        Me.keyBksp.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyBksp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyBksp.Hint = ""
        Me.keyBksp.Image = CType(resources.GetObject("keyBksp.Image"), System.Drawing.Image)
        Me.keyBksp.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.KeyBck
        Me.keyBksp.LarghezzaImg = 16
        Me.keyBksp.Location = New System.Drawing.Point(452, 64)
        Me.keyBksp.Name = "keyBksp"
        Me.keyBksp.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyBksp.Size = New System.Drawing.Size(64, 30)
        Me.keyBksp.TabIndex = 97
        Me.keyBksp.TooltipKey = Nothing
        '
        'keyTab
        '
        Me.keyTab.AltezzaImg = 16
        Me.keyTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyTab.DefaultScheme = True
        Me.keyTab.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyTab.Hint = ""
        Me.keyTab.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Nul
        Me.keyTab.LarghezzaImg = 16
        Me.keyTab.Location = New System.Drawing.Point(8, 98)
        Me.keyTab.Name = "keyTab"
        Me.keyTab.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyTab.Size = New System.Drawing.Size(52, 30)
        Me.keyTab.TabIndex = 100
        Me.keyTab.Text = "TAB"
        Me.keyTab.TooltipKey = Nothing
        '
        'keyLock
        '
        Me.keyLock.AltezzaImg = 16
        Me.keyLock.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyLock.DefaultScheme = True
        Me.keyLock.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyLock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyLock.Hint = ""
        Me.keyLock.Image = CType(resources.GetObject("keyLock.Image"), System.Drawing.Image)
        Me.keyLock.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.Secur04
        Me.keyLock.LarghezzaImg = 16
        Me.keyLock.Location = New System.Drawing.Point(8, 132)
        Me.keyLock.Name = "keyLock"
        Me.keyLock.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyLock.Size = New System.Drawing.Size(44, 30)
        Me.keyLock.TabIndex = 99
        Me.keyLock.TooltipKey = Nothing
        '
        'keyShft
        '
        Me.keyShft.AltezzaImg = 16
        Me.keyShft.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.keyShft.DefaultScheme = True
        Me.keyShft.DialogResult = System.Windows.Forms.DialogResult.None
        Me.keyShft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.keyShft.Hint = ""
        Me.keyShft.Image = CType(resources.GetObject("keyShft.Image"), System.Drawing.Image)
        Me.keyShft.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.keyShf
        Me.keyShft.LarghezzaImg = 16
        Me.keyShft.Location = New System.Drawing.Point(8, 166)
        Me.keyShft.Name = "keyShft"
        Me.keyShft.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.keyShft.Size = New System.Drawing.Size(52, 30)
        Me.keyShft.TabIndex = 98
        Me.keyShft.TooltipKey = Nothing
        '
        'RenvenixButton1
        '
        Me.RenvenixButton1.AltezzaImg = 16
        Me.RenvenixButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.RenvenixButton1.DefaultScheme = True
        Me.RenvenixButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.RenvenixButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RenvenixButton1.Hint = ""
        Me.RenvenixButton1.Image = CType(resources.GetObject("RenvenixButton1.Image"), System.Drawing.Image)
        Me.RenvenixButton1.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.OkVerLin
        Me.RenvenixButton1.LarghezzaImg = 16
        Me.RenvenixButton1.Location = New System.Drawing.Point(540, 44)
        Me.RenvenixButton1.Name = "RenvenixButton1"
        Me.RenvenixButton1.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.RenvenixButton1.Size = New System.Drawing.Size(80, 30)
        Me.RenvenixButton1.TabIndex = 101
        Me.RenvenixButton1.Text = "Ok"
        Me.RenvenixButton1.TooltipKey = Nothing
        '
        'RenvenixButton2
        '
        Me.RenvenixButton2.AltezzaImg = 16
        Me.RenvenixButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.RenvenixButton2.DefaultScheme = True
        Me.RenvenixButton2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.RenvenixButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RenvenixButton2.Hint = ""
        Me.RenvenixButton2.Image = CType(resources.GetObject("RenvenixButton2.Image"), System.Drawing.Image)
        Me.RenvenixButton2.Immagine = RENVENIX.RENVENIXRisorse.ScegliRisorse.TipoIco.NoRedLin
        Me.RenvenixButton2.LarghezzaImg = 16
        Me.RenvenixButton2.Location = New System.Drawing.Point(540, 80)
        Me.RenvenixButton2.Name = "RenvenixButton2"
        Me.RenvenixButton2.Scheme = PinkieControls.ButtonXP.Schemes.Blue
        Me.RenvenixButton2.Size = New System.Drawing.Size(80, 30)
        Me.RenvenixButton2.TabIndex = 102
        Me.RenvenixButton2.Text = "Chiudi"
        Me.RenvenixButton2.TooltipKey = Nothing
        '
        'frmRENVENIXTas
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(634, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.RenvenixButton2)
        Me.Controls.Add(Me.RenvenixButton1)
        Me.Controls.Add(Me.keyTab)
        Me.Controls.Add(Me.keyLock)
        Me.Controls.Add(Me.keyShft)
        Me.Controls.Add(Me.keyBksp)
        Me.Controls.Add(Me.keyEnt)
        Me.Controls.Add(Me.keyShft2)
        Me.Controls.Add(Me.keySin)
        Me.Controls.Add(Me.keyGiu)
        Me.Controls.Add(Me.keyDes)
        Me.Controls.Add(Me.KeySu)
        Me.Controls.Add(Me.keyCan)
        Me.Controls.Add(Me.keyOk)
        Me.Controls.Add(Me.tbTes)
        Me.Controls.Add(Me.keyF6)
        Me.Controls.Add(Me.keyF5)
        Me.Controls.Add(Me.keyF7)
        Me.Controls.Add(Me.keyF10)
        Me.Controls.Add(Me.keyF8)
        Me.Controls.Add(Me.keyF9)
        Me.Controls.Add(Me.keyF11)
        Me.Controls.Add(Me.keyF12)
        Me.Controls.Add(Me.keyF1)
        Me.Controls.Add(Me.keyCtrl2)
        Me.Controls.Add(Me.keyMenu)
        Me.Controls.Add(Me.KeyWin2)
        Me.Controls.Add(Me.keyAltGr)
        Me.Controls.Add(Me.keyBar)
        Me.Controls.Add(Me.keyAlt)
        Me.Controls.Add(Me.keyWin)
        Me.Controls.Add(Me.keyMin)
        Me.Controls.Add(Me.keyTra)
        Me.Controls.Add(Me.keyPun)
        Me.Controls.Add(Me.keyN)
        Me.Controls.Add(Me.keyM)
        Me.Controls.Add(Me.keyVir)
        Me.Controls.Add(Me.keyB)
        Me.Controls.Add(Me.keyV)
        Me.Controls.Add(Me.keyX)
        Me.Controls.Add(Me.KeyZ)
        Me.Controls.Add(Me.keyC)
        Me.Controls.Add(Me.KeyAacc)
        Me.Controls.Add(Me.keyOacc)
        Me.Controls.Add(Me.keyL)
        Me.Controls.Add(Me.keyH)
        Me.Controls.Add(Me.keyJ)
        Me.Controls.Add(Me.keyK)
        Me.Controls.Add(Me.keyG)
        Me.Controls.Add(Me.keyF)
        Me.Controls.Add(Me.keyS)
        Me.Controls.Add(Me.keyA)
        Me.Controls.Add(Me.keyD)
        Me.Controls.Add(Me.keyCtrl)
        Me.Controls.Add(Me.keyUacc)
        Me.Controls.Add(Me.keyPiu)
        Me.Controls.Add(Me.keyEacc)
        Me.Controls.Add(Me.keyP)
        Me.Controls.Add(Me.keyO)
        Me.Controls.Add(Me.keyY)
        Me.Controls.Add(Me.keyU)
        Me.Controls.Add(Me.keyI)
        Me.Controls.Add(Me.keyT)
        Me.Controls.Add(Me.keyR)
        Me.Controls.Add(Me.keyW)
        Me.Controls.Add(Me.keyQ)
        Me.Controls.Add(Me.keyE)
        Me.Controls.Add(Me.KeyEsc)
        Me.Controls.Add(Me.keyIacc)
        Me.Controls.Add(Me.keyApi)
        Me.Controls.Add(Me.key0)
        Me.Controls.Add(Me.key9)
        Me.Controls.Add(Me.key6)
        Me.Controls.Add(Me.key7)
        Me.Controls.Add(Me.key8)
        Me.Controls.Add(Me.key5)
        Me.Controls.Add(Me.key4)
        Me.Controls.Add(Me.key2)
        Me.Controls.Add(Me.key1)
        Me.Controls.Add(Me.key3)
        Me.Controls.Add(Me.keySlh)
        Me.Controls.Add(Me.keyF3)
        Me.Controls.Add(Me.keyF2)
        Me.Controls.Add(Me.keyF4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximumSize = New System.Drawing.Size(640, 240)
        Me.MinimumSize = New System.Drawing.Size(640, 240)
        Me.Name = "frmRENVENIXTas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.tmrPls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents keySlh As System.Windows.Forms.Button
    Friend WithEvents key3 As System.Windows.Forms.Button
    Friend WithEvents key1 As System.Windows.Forms.Button
    Friend WithEvents key2 As System.Windows.Forms.Button
    Friend WithEvents key4 As System.Windows.Forms.Button
    Friend WithEvents key5 As System.Windows.Forms.Button
    Friend WithEvents key8 As System.Windows.Forms.Button
    Friend WithEvents key7 As System.Windows.Forms.Button
    Friend WithEvents key6 As System.Windows.Forms.Button
    Friend WithEvents key9 As System.Windows.Forms.Button
    Friend WithEvents key0 As System.Windows.Forms.Button
    Friend WithEvents keyApi As System.Windows.Forms.Button
    Friend WithEvents keyIacc As System.Windows.Forms.Button
    Friend WithEvents keyW As System.Windows.Forms.Button
    Friend WithEvents keyQ As System.Windows.Forms.Button
    Friend WithEvents KeyEsc As System.Windows.Forms.Button
    Friend WithEvents keyUacc As System.Windows.Forms.Button
    Friend WithEvents keyPiu As System.Windows.Forms.Button
    Friend WithEvents keyEacc As System.Windows.Forms.Button
    Friend WithEvents keyP As System.Windows.Forms.Button
    Friend WithEvents keyO As System.Windows.Forms.Button
    Friend WithEvents keyY As System.Windows.Forms.Button
    Friend WithEvents keyU As System.Windows.Forms.Button
    Friend WithEvents keyI As System.Windows.Forms.Button
    Friend WithEvents keyT As System.Windows.Forms.Button
    Friend WithEvents keyR As System.Windows.Forms.Button
    Friend WithEvents keyE As System.Windows.Forms.Button
    Friend WithEvents keyCtrl As System.Windows.Forms.Button
    Friend WithEvents KeyAacc As System.Windows.Forms.Button
    Friend WithEvents keyOacc As System.Windows.Forms.Button
    Friend WithEvents keyL As System.Windows.Forms.Button
    Friend WithEvents keyH As System.Windows.Forms.Button
    Friend WithEvents keyJ As System.Windows.Forms.Button
    Friend WithEvents keyK As System.Windows.Forms.Button
    Friend WithEvents keyG As System.Windows.Forms.Button
    Friend WithEvents keyF As System.Windows.Forms.Button
    Friend WithEvents keyS As System.Windows.Forms.Button
    Friend WithEvents keyA As System.Windows.Forms.Button
    Friend WithEvents keyD As System.Windows.Forms.Button
    Friend WithEvents keyTra As System.Windows.Forms.Button
    Friend WithEvents keyPun As System.Windows.Forms.Button
    Friend WithEvents keyN As System.Windows.Forms.Button
    Friend WithEvents keyM As System.Windows.Forms.Button
    Friend WithEvents keyVir As System.Windows.Forms.Button
    Friend WithEvents keyB As System.Windows.Forms.Button
    Friend WithEvents keyV As System.Windows.Forms.Button
    Friend WithEvents keyX As System.Windows.Forms.Button
    Friend WithEvents KeyZ As System.Windows.Forms.Button
    Friend WithEvents keyC As System.Windows.Forms.Button
    Friend WithEvents keyMin As System.Windows.Forms.Button
    Friend WithEvents keyWin As System.Windows.Forms.Button
    Friend WithEvents keyAlt As System.Windows.Forms.Button
    Friend WithEvents keyBar As System.Windows.Forms.Button
    Friend WithEvents keyAltGr As System.Windows.Forms.Button
    Friend WithEvents KeyWin2 As System.Windows.Forms.Button
    Friend WithEvents keyMenu As System.Windows.Forms.Button
    Friend WithEvents keyCtrl2 As System.Windows.Forms.Button
    Friend WithEvents keyF1 As System.Windows.Forms.Button
    Friend WithEvents keyF5 As System.Windows.Forms.Button
    Friend WithEvents keyF6 As System.Windows.Forms.Button
    Friend WithEvents keyF3 As System.Windows.Forms.Button
    Friend WithEvents keyF2 As System.Windows.Forms.Button
    Friend WithEvents keyF4 As System.Windows.Forms.Button
    Friend WithEvents keyF12 As System.Windows.Forms.Button
    Friend WithEvents keyF11 As System.Windows.Forms.Button
    Friend WithEvents keyF9 As System.Windows.Forms.Button
    Friend WithEvents keyF8 As System.Windows.Forms.Button
    Friend WithEvents keyF10 As System.Windows.Forms.Button
    Friend WithEvents keyF7 As System.Windows.Forms.Button
    Friend WithEvents tmrPls As System.Timers.Timer
    Friend WithEvents tbTes As System.Windows.Forms.TextBox
    Friend WithEvents keyOk As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyCan As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents KeySu As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyDes As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keySin As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyGiu As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyEnt As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyShft2 As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyBksp As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyTab As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyLock As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents keyShft As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents RenvenixButton1 As RENVENIX.RENVENIXButtons.RENVENIXButton
    Friend WithEvents RenvenixButton2 As RENVENIX.RENVENIXButtons.RENVENIXButton
End Class
