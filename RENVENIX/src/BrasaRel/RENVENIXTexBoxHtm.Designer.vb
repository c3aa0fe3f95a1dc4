Namespace BrasaRel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RENVENIXTexBoxHtm
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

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

    Friend WithEvents renvenixTlb As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabCtr As System.Windows.Forms.TabControl
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RenvenixIl As System.Windows.Forms.ImageList
    Friend WithEvents tabPagTxt As System.Windows.Forms.TabPage
    Friend WithEvents tabPagHtm As System.Windows.Forms.TabPage
    Friend WithEvents renvenixRtbHtm As System.Windows.Forms.RichTextBox
    Friend WithEvents webBrw As AxSHDocVw.AxWebBrowser
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXTexBoxHtm))
        Me.renvenixTlb = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.tabCtr = New System.Windows.Forms.TabControl
        Me.tabPagTxt = New System.Windows.Forms.TabPage
        Me.webBrw = New AxSHDocVw.AxWebBrowser
        Me.tabPagHtm = New System.Windows.Forms.TabPage
        Me.renvenixRtbHtm = New System.Windows.Forms.RichTextBox
        Me.RenvenixIl = New System.Windows.Forms.ImageList(Me.components)
        Me.tabCtr.SuspendLayout()
        Me.tabPagTxt.SuspendLayout()
        CType(Me.webBrw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPagHtm.SuspendLayout()
        Me.SuspendLayout()
        '
        'renvenixTlb
        '
        Me.renvenixTlb.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton6, Me.ToolBarButton8, Me.ToolBarButton7, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11})
        Me.renvenixTlb.DropDownArrows = True
        Me.renvenixTlb.Location = New System.Drawing.Point(0, 0)
        Me.renvenixTlb.Name = "renvenixTlb"
        Me.renvenixTlb.ShowToolTips = True
        Me.renvenixTlb.Size = New System.Drawing.Size(736, 28)
        Me.renvenixTlb.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 80
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton1.ToolTipText = "e12"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 81
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 82
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 85
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 87
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 86
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 83
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 84
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 88
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 89
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 90
        '
        'tabCtr
        '
        Me.tabCtr.Controls.Add(Me.tabPagTxt)
        Me.tabCtr.Controls.Add(Me.tabPagHtm)
        Me.tabCtr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtr.Location = New System.Drawing.Point(0, 28)
        Me.tabCtr.Name = "tabCtr"
        Me.tabCtr.SelectedIndex = 0
        Me.tabCtr.Size = New System.Drawing.Size(736, 178)
        Me.tabCtr.TabIndex = 2
        '
        'tabPagTxt
        '
        Me.tabPagTxt.Controls.Add(Me.webBrw)
        Me.tabPagTxt.Location = New System.Drawing.Point(4, 22)
        Me.tabPagTxt.Name = "tabPagTxt"
        Me.tabPagTxt.Size = New System.Drawing.Size(728, 152)
        Me.tabPagTxt.TabIndex = 0
        Me.tabPagTxt.Text = "Testo"
        '
        'webBrw
        '
        Me.webBrw.ContainingControl = Me
        Me.webBrw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webBrw.Enabled = True
        Me.webBrw.Location = New System.Drawing.Point(0, 0)
        Me.webBrw.OcxState = CType(resources.GetObject("webBrw.OcxState"), System.Windows.Forms.AxHost.State)
        Me.webBrw.Size = New System.Drawing.Size(728, 152)
        Me.webBrw.TabIndex = 0
        '
        'tabPagHtm
        '
        Me.tabPagHtm.Controls.Add(Me.renvenixRtbHtm)
        Me.tabPagHtm.Location = New System.Drawing.Point(4, 22)
        Me.tabPagHtm.Name = "tabPagHtm"
        Me.tabPagHtm.Size = New System.Drawing.Size(728, 152)
        Me.tabPagHtm.TabIndex = 1
        Me.tabPagHtm.Text = "Html"
        Me.tabPagHtm.Visible = False
        '
        'renvenixRtbHtm
        '
        Me.renvenixRtbHtm.BackColor = System.Drawing.SystemColors.Window
        Me.renvenixRtbHtm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.renvenixRtbHtm.Location = New System.Drawing.Point(0, 0)
        Me.renvenixRtbHtm.Name = "renvenixRtbHtm"
        Me.renvenixRtbHtm.Size = New System.Drawing.Size(728, 152)
        Me.renvenixRtbHtm.TabIndex = 1
        Me.renvenixRtbHtm.Text = ""
        '
        'RenvenixIl
        '
        Me.RenvenixIl.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.RenvenixIl.ImageSize = New System.Drawing.Size(32, 32)
        Me.RenvenixIl.TransparentColor = System.Drawing.Color.Transparent
        '
        'RENVENIXTexBoxHtm
        '
        Me.Controls.Add(Me.tabCtr)
        Me.Controls.Add(Me.renvenixTlb)
        Me.Name = "RENVENIXTexBoxHtm"
        Me.Size = New System.Drawing.Size(736, 206)
        Me.tabCtr.ResumeLayout(False)
        Me.tabPagTxt.ResumeLayout(False)
        CType(Me.webBrw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPagHtm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
End Namespace
