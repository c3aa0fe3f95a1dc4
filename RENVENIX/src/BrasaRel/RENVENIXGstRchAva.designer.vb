Namespace BrasaRel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RENVENIXGstRchAva
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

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

    Friend WithEvents chkCmp As System.Windows.Forms.CheckBox
    Friend WithEvents panCtrRch As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkCmp = New System.Windows.Forms.CheckBox
        Me.panCtrRch = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'chkCmp
        '
        Me.chkCmp.BackColor = System.Drawing.SystemColors.Control
        Me.chkCmp.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkCmp.Location = New System.Drawing.Point(1, 1)
        Me.chkCmp.Name = "chkCmp"
        Me.chkCmp.Size = New System.Drawing.Size(348, 24)
        Me.chkCmp.TabIndex = 0
        '
        'panCtrRch
        '
        Me.panCtrRch.Dock = System.Windows.Forms.DockStyle.Top
        Me.panCtrRch.DockPadding.Left = 12
        Me.panCtrRch.Location = New System.Drawing.Point(1, 25)
        Me.panCtrRch.Name = "panCtrRch"
        Me.panCtrRch.Size = New System.Drawing.Size(348, 8)
        Me.panCtrRch.TabIndex = 1
        '
        'RENVENIXGstRchAva
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.panCtrRch)
        Me.Controls.Add(Me.chkCmp)
        Me.DockPadding.All = 1
        Me.Name = "RENVENIXGstRchAva"
        Me.Size = New System.Drawing.Size(350, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
