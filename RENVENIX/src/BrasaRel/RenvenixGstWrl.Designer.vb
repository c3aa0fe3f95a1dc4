Option Explicit On

Namespace BrasaRel
	Partial Class RenvenixGstWrl
		Inherits RENVENIXUserControl

		Public Sub New()
			InitializeComponent()
		End Sub

		'UserControl overrides dispose to clean up the component list.
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
            MyBase.Dispose(disposing)
		End Sub
		'Required by the Windows Form Designer
		Private components As System.ComponentModel.IContainer
		Friend WithEvents panCol As System.Windows.Forms.Panel
		Friend WithEvents Panel1 As System.Windows.Forms.Panel
		Friend WithEvents pbCol As System.Windows.Forms.PictureBox
		Friend WithEvents labMinVal As System.Windows.Forms.Label
		Friend WithEvents labMaxVal As System.Windows.Forms.Label
		Friend WithEvents AxUcp As AxAXUCPLib.AxUcp
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RenvenixGstWrl))
            Me.panCol = New System.Windows.Forms.Panel
            Me.labMinVal = New System.Windows.Forms.Label
            Me.labMaxVal = New System.Windows.Forms.Label
            Me.pbCol = New System.Windows.Forms.PictureBox
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.AxUcp = New AxAXUCPLib.AxUcp
            Me.panCol.SuspendLayout()
            Me.Panel1.SuspendLayout()
            CType(Me.AxUcp, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'panCol
            '
            Me.panCol.BackColor = System.Drawing.Color.Black
            Me.panCol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.panCol.Controls.Add(Me.labMinVal)
            Me.panCol.Controls.Add(Me.labMaxVal)
            Me.panCol.Controls.Add(Me.pbCol)
            Me.panCol.Dock = System.Windows.Forms.DockStyle.Left
            Me.panCol.Location = New System.Drawing.Point(0, 0)
            Me.panCol.Name = "panCol"
            Me.panCol.Size = New System.Drawing.Size(64, 600)
            Me.panCol.TabIndex = 2
            '
            'labMinVal
            '
            Me.labMinVal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.labMinVal.ForeColor = System.Drawing.Color.Lime
            Me.labMinVal.Location = New System.Drawing.Point(24, 576)
            Me.labMinVal.Name = "labMinVal"
            Me.labMinVal.Size = New System.Drawing.Size(32, 24)
            Me.labMinVal.TabIndex = 3
            Me.labMinVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'labMaxVal
            '
            Me.labMaxVal.ForeColor = System.Drawing.Color.Lime
            Me.labMaxVal.Location = New System.Drawing.Point(24, 8)
            Me.labMaxVal.Name = "labMaxVal"
            Me.labMaxVal.Size = New System.Drawing.Size(32, 24)
            Me.labMaxVal.TabIndex = 2
            Me.labMaxVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'pbCol
            '
            Me.pbCol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.pbCol.Image = CType(resources.GetObject("pbCol.Image"), System.Drawing.Image)
            Me.pbCol.Location = New System.Drawing.Point(0, 0)
            Me.pbCol.Name = "pbCol"
            Me.pbCol.Size = New System.Drawing.Size(20, 602)
            Me.pbCol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.pbCol.TabIndex = 1
            Me.pbCol.TabStop = False
            '
            'Panel1
            '
            Me.Panel1.Controls.Add(Me.AxUcp)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel1.Location = New System.Drawing.Point(64, 0)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(592, 600)
            Me.Panel1.TabIndex = 3
            '
            'AxUcp
            '
            Me.AxUcp.ContainingControl = Me
            Me.AxUcp.Dock = System.Windows.Forms.DockStyle.Fill
            Me.AxUcp.Location = New System.Drawing.Point(0, 0)
            Me.AxUcp.Name = "AxUcp"
            Me.AxUcp.OcxState = CType(resources.GetObject("AxUcp.OcxState"), System.Windows.Forms.AxHost.State)
            Me.AxUcp.Size = New System.Drawing.Size(592, 600)
            Me.AxUcp.TabIndex = 0
            '
            'RenvenixGstWrl
            '
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.panCol)
            Me.Name = "RenvenixGstWrl"
            Me.Size = New System.Drawing.Size(656, 600)
            Me.panCol.ResumeLayout(False)
            Me.Panel1.ResumeLayout(False)
            CType(Me.AxUcp, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
	End Class

End Namespace
