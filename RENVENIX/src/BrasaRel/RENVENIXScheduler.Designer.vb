Namespace BrasaRel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RENVENIXScheduler
    Inherits RENVENIXUserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RENVENIXScheduler))
        Me.imgLis = New System.Windows.Forms.ImageList(Me.components)
        Me.menuTendina = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'imgLis
        '
        Me.imgLis.ImageStream = CType(resources.GetObject("imgLis.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLis.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLis.Images.SetKeyName(0, "ANCORA.gif")
        Me.imgLis.Images.SetKeyName(1, "")
        '
        'menuTendina
        '
        Me.menuTendina.Name = "cms"
        resources.ApplyResources(Me.menuTendina, "menuTendina")
        '
        'RENVENIXScheduler
        '
        Me.Name = "RENVENIXScheduler"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents menuTendina As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents imgLis As System.Windows.Forms.ImageList

End Class
End Namespace
