Namespace BrasaRel
Partial Class RENVENIXTexBoxRtf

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

    Friend WithEvents renvenixTlb As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents RenvenixIl As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents rtb As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata servendosi di Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RENVENIXTexBoxRtf))
        Me.renvenixTlb = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.RenvenixIl = New System.Windows.Forms.ImageList(Me.components)
        Me.rtb = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'renvenixTlb
        '
        Me.renvenixTlb.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.renvenixTlb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.renvenixTlb.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton11, Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton12, Me.ToolBarButton6, Me.ToolBarButton8, Me.ToolBarButton7, Me.ToolBarButton10, Me.ToolBarButton13, Me.ToolBarButton9})
        Me.renvenixTlb.DropDownArrows = True
        Me.renvenixTlb.Location = New System.Drawing.Point(0, 0)
        Me.renvenixTlb.Name = "renvenixTlb"
        Me.renvenixTlb.ShowToolTips = True
        Me.renvenixTlb.Size = New System.Drawing.Size(736, 30)
        Me.renvenixTlb.TabIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.ImageKey = "83.ico"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageKey = "84.ico"
        Me.ToolBarButton5.Name = "ToolBarButton5"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Pushed = True
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageKey = "80.ico"
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton1.ToolTipText = "e12"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageKey = "81.ico"
        Me.ToolBarButton2.Name = "ToolBarButton2"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageKey = "82.ico"
        Me.ToolBarButton3.Name = "ToolBarButton3"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageKey = "85.ico"
        Me.ToolBarButton6.Name = "ToolBarButton6"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageKey = "87.ico"
        Me.ToolBarButton8.Name = "ToolBarButton8"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageKey = "86.ico"
        Me.ToolBarButton7.Name = "ToolBarButton7"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Enabled = False
        Me.ToolBarButton13.ImageKey = "90.ico"
        Me.ToolBarButton13.Name = "ToolBarButton13"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageKey = "17.ico"
        Me.ToolBarButton9.Name = "ToolBarButton9"
        '
        'RenvenixIl
        '
        Me.RenvenixIl.ImageStream = CType(resources.GetObject("RenvenixIl.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.RenvenixIl.TransparentColor = System.Drawing.Color.Transparent
        Me.RenvenixIl.Images.SetKeyName(0, "17.ico")
        Me.RenvenixIl.Images.SetKeyName(1, "80.ico")
        Me.RenvenixIl.Images.SetKeyName(2, "81.ico")
        Me.RenvenixIl.Images.SetKeyName(3, "82.ico")
        Me.RenvenixIl.Images.SetKeyName(4, "83.ico")
        Me.RenvenixIl.Images.SetKeyName(5, "84.ico")
        Me.RenvenixIl.Images.SetKeyName(6, "85.ico")
        Me.RenvenixIl.Images.SetKeyName(7, "86.ico")
        Me.RenvenixIl.Images.SetKeyName(8, "87.ico")
        Me.RenvenixIl.Images.SetKeyName(9, "90.ico")
        '
        'rtb
        '
        Me.rtb.AutoWordSelection = True
        Me.rtb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb.Location = New System.Drawing.Point(0, 30)
        Me.rtb.Name = "rtb"
        Me.rtb.Size = New System.Drawing.Size(736, 176)
        Me.rtb.TabIndex = 1
        Me.rtb.Text = ""
        '
        'RENVENIXTexBoxRtf
        '
        Me.Controls.Add(Me.rtb)
        Me.Controls.Add(Me.renvenixTlb)
        Me.Name = "RENVENIXTexBoxRtf"
        Me.Size = New System.Drawing.Size(736, 206)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
