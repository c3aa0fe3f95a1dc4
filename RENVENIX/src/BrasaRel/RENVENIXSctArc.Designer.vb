Namespace BrasaRel
Partial Class RENVENIXSctArc
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents tbNomSta As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents tbNomUte As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents tbSta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpfinlav As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpmeslav As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents tbPth As System.Windows.Forms.TextBox
    Friend WithEvents dtpCre As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents tbOraCre As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents tbOraMesLav As System.Windows.Forms.TextBox
    Public WithEvents tbOraFinLav As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbOraCre = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbOraMesLav = New System.Windows.Forms.TextBox
        Me.tbOraFinLav = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbNomSta = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbNomUte = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbSta = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpfinlav = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpmeslav = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbPth = New System.Windows.Forms.TextBox
        Me.dtpCre = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tbOraCre)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tbOraMesLav)
        Me.GroupBox1.Controls.Add(Me.tbOraFinLav)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.tbNomSta)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.tbNomUte)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.tbSta)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpfinlav)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpmeslav)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tbPth)
        Me.GroupBox1.Controls.Add(Me.dtpCre)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 144)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(520, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 16)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Ora"
        '
        'tbOraCre
        '
        Me.tbOraCre.Enabled = False
        Me.tbOraCre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOraCre.Location = New System.Drawing.Point(544, 52)
        Me.tbOraCre.Name = "tbOraCre"
        Me.tbOraCre.Size = New System.Drawing.Size(48, 20)
        Me.tbOraCre.TabIndex = 71
        Me.tbOraCre.Text = ""
        Me.tbOraCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(520, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 16)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Ora"
        '
        'tbOraMesLav
        '
        Me.tbOraMesLav.Enabled = False
        Me.tbOraMesLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOraMesLav.Location = New System.Drawing.Point(544, 84)
        Me.tbOraMesLav.Name = "tbOraMesLav"
        Me.tbOraMesLav.Size = New System.Drawing.Size(48, 20)
        Me.tbOraMesLav.TabIndex = 67
        Me.tbOraMesLav.Text = ""
        Me.tbOraMesLav.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbOraFinLav
        '
        Me.tbOraFinLav.Enabled = False
        Me.tbOraFinLav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOraFinLav.Location = New System.Drawing.Point(544, 116)
        Me.tbOraFinLav.Name = "tbOraFinLav"
        Me.tbOraFinLav.Size = New System.Drawing.Size(48, 20)
        Me.tbOraFinLav.TabIndex = 68
        Me.tbOraFinLav.Text = ""
        Me.tbOraFinLav.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(520, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 16)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Ora"
        '
        'tbNomSta
        '
        Me.tbNomSta.Enabled = False
        Me.tbNomSta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNomSta.Location = New System.Drawing.Point(64, 116)
        Me.tbNomSta.Name = "tbNomSta"
        Me.tbNomSta.Size = New System.Drawing.Size(144, 20)
        Me.tbNomSta.TabIndex = 66
        Me.tbNomSta.Text = ""
        Me.tbNomSta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Stazione"
        '
        'tbNomUte
        '
        Me.tbNomUte.Enabled = False
        Me.tbNomUte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNomUte.Location = New System.Drawing.Point(64, 84)
        Me.tbNomUte.Name = "tbNomUte"
        Me.tbNomUte.Size = New System.Drawing.Size(144, 20)
        Me.tbNomUte.TabIndex = 64
        Me.tbNomUte.Text = ""
        Me.tbNomUte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 16)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "Utente"
        '
        'tbSta
        '
        Me.tbSta.Enabled = False
        Me.tbSta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSta.ForeColor = System.Drawing.Color.Red
        Me.tbSta.Location = New System.Drawing.Point(64, 52)
        Me.tbSta.Name = "tbSta"
        Me.tbSta.Size = New System.Drawing.Size(144, 20)
        Me.tbSta.TabIndex = 62
        Me.tbSta.Text = "Archiviato"
        Me.tbSta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 16)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Stato"
        '
        'dtpfinlav
        '
        Me.dtpfinlav.Location = New System.Drawing.Point(336, 116)
        Me.dtpfinlav.Name = "dtpfinlav"
        Me.dtpfinlav.Size = New System.Drawing.Size(168, 20)
        Me.dtpfinlav.TabIndex = 60
        Me.dtpfinlav.Value = New Date(2007, 6, 27, 14, 34, 56, 125)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(240, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 16)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Ultima fine lavoro"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(216, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Ultima messa in lavoro"
        '
        'dtpmeslav
        '
        Me.dtpmeslav.Location = New System.Drawing.Point(336, 84)
        Me.dtpmeslav.Name = "dtpmeslav"
        Me.dtpmeslav.Size = New System.Drawing.Size(168, 20)
        Me.dtpmeslav.TabIndex = 56
        Me.dtpmeslav.Value = New Date(2007, 6, 27, 14, 34, 56, 125)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Percorso :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(248, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 16)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Data Creazione"
        '
        'tbPth
        '
        Me.tbPth.Enabled = False
        Me.tbPth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPth.Location = New System.Drawing.Point(64, 16)
        Me.tbPth.Name = "tbPth"
        Me.tbPth.Size = New System.Drawing.Size(528, 20)
        Me.tbPth.TabIndex = 47
        Me.tbPth.Text = ""
        '
        'dtpCre
        '
        Me.dtpCre.Location = New System.Drawing.Point(336, 52)
        Me.dtpCre.Name = "dtpCre"
        Me.dtpCre.Size = New System.Drawing.Size(168, 20)
        Me.dtpCre.TabIndex = 51
        Me.dtpCre.Value = New Date(2007, 6, 27, 14, 34, 56, 125)
        '
        'RENVENIXSctArc
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "RENVENIXSctArc"
        Me.Size = New System.Drawing.Size(600, 144)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
