Namespace BrasaRel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RENVENIXSctFil
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

    'UserControl1 esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents tbOraCre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents labDimArc As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents tbPthAtt As System.Windows.Forms.TextBox
    Friend WithEvents dtpUltMod As System.Windows.Forms.DateTimePicker
    Public WithEvents tbDim As System.Windows.Forms.TextBox
    Friend WithEvents labUltModArc As System.Windows.Forms.Label
    Public WithEvents tbOraUltMod As System.Windows.Forms.TextBox
    Public WithEvents tbOraUltAcc As System.Windows.Forms.TextBox
    Friend WithEvents labUltAccArc As System.Windows.Forms.Label
    Friend WithEvents dtpCre As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpUltAcc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents tbPer As System.Windows.Forms.TextBox
    Friend WithEvents labNomFil As System.Windows.Forms.Label
    Friend WithEvents gbProFil As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbOraCre = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.labDimArc = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbPthAtt = New System.Windows.Forms.TextBox
        Me.dtpUltMod = New System.Windows.Forms.DateTimePicker
        Me.tbDim = New System.Windows.Forms.TextBox
        Me.labUltModArc = New System.Windows.Forms.Label
        Me.tbOraUltMod = New System.Windows.Forms.TextBox
        Me.tbOraUltAcc = New System.Windows.Forms.TextBox
        Me.labUltAccArc = New System.Windows.Forms.Label
        Me.dtpCre = New System.Windows.Forms.DateTimePicker
        Me.dtpUltAcc = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.gbProFil = New System.Windows.Forms.GroupBox
        Me.labNomFil = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbPer = New System.Windows.Forms.TextBox
        Me.gbProFil.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(272, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Ora"
        '
        'tbOraCre
        '
        Me.tbOraCre.Enabled = False
        Me.tbOraCre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOraCre.Location = New System.Drawing.Point(312, 80)
        Me.tbOraCre.Name = "tbOraCre"
        Me.tbOraCre.Size = New System.Drawing.Size(48, 20)
        Me.tbOraCre.TabIndex = 22
        Me.tbOraCre.Text = ""
        Me.tbOraCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Percorso :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Data Creazione"
        '
        'labDimArc
        '
        Me.labDimArc.AutoSize = True
        Me.labDimArc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDimArc.Location = New System.Drawing.Point(8, 176)
        Me.labDimArc.Name = "labDimArc"
        Me.labDimArc.Size = New System.Drawing.Size(67, 16)
        Me.labDimArc.TabIndex = 13
        Me.labDimArc.Text = "Dimensioni :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(272, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Ora"
        '
        'tbPthAtt
        '
        Me.tbPthAtt.Enabled = False
        Me.tbPthAtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPthAtt.Location = New System.Drawing.Point(96, 48)
        Me.tbPthAtt.Name = "tbPthAtt"
        Me.tbPthAtt.Size = New System.Drawing.Size(416, 20)
        Me.tbPthAtt.TabIndex = 16
        Me.tbPthAtt.Text = ""
        '
        'dtpUltMod
        '
        Me.dtpUltMod.Location = New System.Drawing.Point(96, 112)
        Me.dtpUltMod.Name = "dtpUltMod"
        Me.dtpUltMod.Size = New System.Drawing.Size(168, 20)
        Me.dtpUltMod.TabIndex = 17
        Me.dtpUltMod.Value = New Date(2007, 6, 27, 14, 34, 56, 109)
        '
        'tbDim
        '
        Me.tbDim.Enabled = False
        Me.tbDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDim.Location = New System.Drawing.Point(96, 176)
        Me.tbDim.Name = "tbDim"
        Me.tbDim.Size = New System.Drawing.Size(120, 20)
        Me.tbDim.TabIndex = 14
        Me.tbDim.Text = ""
        Me.tbDim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labUltModArc
        '
        Me.labUltModArc.AutoSize = True
        Me.labUltModArc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUltModArc.Location = New System.Drawing.Point(8, 112)
        Me.labUltModArc.Name = "labUltModArc"
        Me.labUltModArc.Size = New System.Drawing.Size(85, 16)
        Me.labUltModArc.TabIndex = 9
        Me.labUltModArc.Text = "Ultima  Modifica"
        '
        'tbOraUltMod
        '
        Me.tbOraUltMod.Enabled = False
        Me.tbOraUltMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOraUltMod.Location = New System.Drawing.Point(312, 112)
        Me.tbOraUltMod.Name = "tbOraUltMod"
        Me.tbOraUltMod.Size = New System.Drawing.Size(48, 20)
        Me.tbOraUltMod.TabIndex = 10
        Me.tbOraUltMod.Text = ""
        Me.tbOraUltMod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbOraUltAcc
        '
        Me.tbOraUltAcc.Enabled = False
        Me.tbOraUltAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOraUltAcc.Location = New System.Drawing.Point(312, 144)
        Me.tbOraUltAcc.Name = "tbOraUltAcc"
        Me.tbOraUltAcc.Size = New System.Drawing.Size(48, 20)
        Me.tbOraUltAcc.TabIndex = 12
        Me.tbOraUltAcc.Text = ""
        Me.tbOraUltAcc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labUltAccArc
        '
        Me.labUltAccArc.AutoSize = True
        Me.labUltAccArc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUltAccArc.Location = New System.Drawing.Point(8, 144)
        Me.labUltAccArc.Name = "labUltAccArc"
        Me.labUltAccArc.Size = New System.Drawing.Size(82, 16)
        Me.labUltAccArc.TabIndex = 11
        Me.labUltAccArc.Text = "Ultimo Accesso"
        '
        'dtpCre
        '
        Me.dtpCre.Location = New System.Drawing.Point(96, 80)
        Me.dtpCre.Name = "dtpCre"
        Me.dtpCre.Size = New System.Drawing.Size(168, 20)
        Me.dtpCre.TabIndex = 24
        Me.dtpCre.Value = New Date(2007, 6, 27, 14, 34, 56, 125)
        '
        'dtpUltAcc
        '
        Me.dtpUltAcc.Location = New System.Drawing.Point(96, 144)
        Me.dtpUltAcc.Name = "dtpUltAcc"
        Me.dtpUltAcc.Size = New System.Drawing.Size(168, 20)
        Me.dtpUltAcc.TabIndex = 20
        Me.dtpUltAcc.Value = New Date(2007, 6, 27, 14, 34, 56, 140)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(272, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Ora"
        '
        'gbProFil
        '
        Me.gbProFil.Controls.Add(Me.labNomFil)
        Me.gbProFil.Controls.Add(Me.Label6)
        Me.gbProFil.Controls.Add(Me.tbPer)
        Me.gbProFil.Controls.Add(Me.Label2)
        Me.gbProFil.Controls.Add(Me.tbOraCre)
        Me.gbProFil.Controls.Add(Me.Label1)
        Me.gbProFil.Controls.Add(Me.Label5)
        Me.gbProFil.Controls.Add(Me.labDimArc)
        Me.gbProFil.Controls.Add(Me.Label3)
        Me.gbProFil.Controls.Add(Me.tbPthAtt)
        Me.gbProFil.Controls.Add(Me.dtpUltMod)
        Me.gbProFil.Controls.Add(Me.tbDim)
        Me.gbProFil.Controls.Add(Me.labUltModArc)
        Me.gbProFil.Controls.Add(Me.tbOraUltMod)
        Me.gbProFil.Controls.Add(Me.tbOraUltAcc)
        Me.gbProFil.Controls.Add(Me.labUltAccArc)
        Me.gbProFil.Controls.Add(Me.dtpCre)
        Me.gbProFil.Controls.Add(Me.dtpUltAcc)
        Me.gbProFil.Controls.Add(Me.Label4)
        Me.gbProFil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbProFil.Enabled = False
        Me.gbProFil.Location = New System.Drawing.Point(0, 0)
        Me.gbProFil.Name = "gbProFil"
        Me.gbProFil.Size = New System.Drawing.Size(520, 208)
        Me.gbProFil.TabIndex = 25
        Me.gbProFil.TabStop = False
        '
        'labNomFil
        '
        Me.labNomFil.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNomFil.Location = New System.Drawing.Point(8, 16)
        Me.labNomFil.Name = "labNomFil"
        Me.labNomFil.Size = New System.Drawing.Size(472, 24)
        Me.labNomFil.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(248, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 16)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Permessi :"
        '
        'tbPer
        '
        Me.tbPer.Enabled = False
        Me.tbPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPer.Location = New System.Drawing.Point(312, 176)
        Me.tbPer.Name = "tbPer"
        Me.tbPer.Size = New System.Drawing.Size(120, 20)
        Me.tbPer.TabIndex = 26
        Me.tbPer.Text = ""
        Me.tbPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RENVENIXSctFil
        '
        Me.Controls.Add(Me.gbProFil)
        Me.Name = "RENVENIXSctFil"
        Me.Size = New System.Drawing.Size(520, 208)
        Me.gbProFil.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
