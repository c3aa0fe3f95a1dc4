Namespace BrasaRel
Partial Public Class RENVENIXFlashPlayer
    Inherits BrasaRel.RENVENIXUserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents renvenixSwf As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents panSwf As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RENVENIXFlashPlayer))
        Me.renvenixSwf = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.panSwf = New System.Windows.Forms.Panel
        CType(Me.renvenixSwf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSwf.SuspendLayout()
        Me.SuspendLayout()
        '
        'renvenixSwf
        '
        Me.renvenixSwf.ContainingControl = Me
        Me.renvenixSwf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.renvenixSwf.Enabled = True
        Me.renvenixSwf.Location = New System.Drawing.Point(0, 0)
        Me.renvenixSwf.Name = "renvenixSwf"
        Me.renvenixSwf.OcxState = CType(resources.GetObject("renvenixSwf.OcxState"), System.Windows.Forms.AxHost.State)
        Me.renvenixSwf.Size = New System.Drawing.Size(396, 396)
        Me.renvenixSwf.TabIndex = 2
        '
        'panSwf
        '
        Me.panSwf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panSwf.Controls.Add(Me.renvenixSwf)
        Me.panSwf.Location = New System.Drawing.Point(0, 0)
        Me.panSwf.Name = "panSwf"
        Me.panSwf.Size = New System.Drawing.Size(400, 400)
        Me.panSwf.TabIndex = 8
        '
        'RENVENIXFlashPlayer
        '
        Me.Controls.Add(Me.panSwf)
        Me.Name = "RENVENIXFlashPlayer"
        Me.Size = New System.Drawing.Size(400, 400)
        CType(Me.renvenixSwf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSwf.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
