Namespace BrasaRel
Partial Class RENVENIXCrVie
    Inherits CrystalDecisions.Windows.Forms.CrystalReportViewer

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

    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RenvenixIl As System.Windows.Forms.ImageList
    Friend WithEvents renvenixTlb As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RENVENIXCrVie))
        Me.renvenixTlb = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.RenvenixIl = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'renvenixTlb
        '
        Me.renvenixTlb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.renvenixTlb.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12})
        Me.renvenixTlb.DropDownArrows = True
        Me.renvenixTlb.Location = New System.Drawing.Point(146, 28)
        Me.renvenixTlb.Name = "renvenixTlb"
        Me.renvenixTlb.ShowToolTips = True
        Me.renvenixTlb.Size = New System.Drawing.Size(606, 44)
        Me.renvenixTlb.TabIndex = 4
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageKey = "Prima.ico"
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Text = "Prima"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageKey = "Prec.ico"
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Text = "Prec"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageKey = "Succ.ico"
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Text = "Succ"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageKey = "Ultima.ico"
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Text = "Ultima"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageKey = "Chiudi.ico"
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Text = "Chiudi"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageKey = "Stampa.ico"
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Text = "Stampa"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageKey = "Esporta.ico"
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Text = "Esporta"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageKey = "+.ico"
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Text = "+"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageKey = "-.ico"
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Text = "-"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageKey = "Rep-Pre.ico"
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Text = "Rep-Pre"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageKey = "Rep-Suc.ico"
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Text = "Rep-Suc"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.ImageKey = "Info.ico"
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Text = "Info"
        '
        'RenvenixIl
        '
        Me.RenvenixIl.ImageStream = CType(resources.GetObject("RenvenixIl.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.RenvenixIl.TransparentColor = System.Drawing.Color.Transparent
        Me.RenvenixIl.Images.SetKeyName(0, "-.ico")
        Me.RenvenixIl.Images.SetKeyName(1, "+.ico")
        Me.RenvenixIl.Images.SetKeyName(2, "Chiudi.ico")
        Me.RenvenixIl.Images.SetKeyName(3, "Esporta.ico")
        Me.RenvenixIl.Images.SetKeyName(4, "Info.ico")
        Me.RenvenixIl.Images.SetKeyName(5, "Prec.ico")
        Me.RenvenixIl.Images.SetKeyName(6, "Prima.ico")
        Me.RenvenixIl.Images.SetKeyName(7, "Rep-Pre.ico")
        Me.RenvenixIl.Images.SetKeyName(8, "Rep-Suc.ico")
        Me.RenvenixIl.Images.SetKeyName(9, "Stampa.ico")
        Me.RenvenixIl.Images.SetKeyName(10, "Succ.ico")
        Me.RenvenixIl.Images.SetKeyName(11, "Ultima.ico")
        '
        'RENVENIXCrVie
        '
        Me.Controls.Add(Me.renvenixTlb)
        Me.Name = "RENVENIXCrVie"
        Me.Size = New System.Drawing.Size(752, 544)
        Me.Controls.SetChildIndex(Me.renvenixTlb, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
