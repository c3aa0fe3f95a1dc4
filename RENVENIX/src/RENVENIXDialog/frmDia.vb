' A dialog form whose buttons, captions and DialogResult values are set up in Load according to
' Style, with extra buttons disposed when a style doesn't use them. An optional icon enlarges the
' top padding and the height, and the paint handlers draw it over a background strip.
' ValoreCorrentePb drives a ProgressBar held in Tag and keeps a label named "labTxt" showing a
' percentage. Style, Icona and sctBut take effect in Load, so they must be set before the form
' loads. Tag must hold the ProgressBar before ValoreCorrentePb is assigned.
Imports System
Imports System.Drawing
Imports RENVENIX.RENVENIXRisorse
Imports RENVENIX.RENVENIXRisorse.ScegliRisorse

Namespace RENVENIXDialog
Public Class frmDia

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Height of the top strip where the background and icon are drawn; each icon assignment also
    ''' adds it to DockPadding.Top.
    ''' </summary>
    Private Const dockTop As Integer = 40
    Private TipPulSlv As StyPul
    Private IcoSlv As Bitmap
    ''' <summary>
    ''' Extra height that OnControlAdded gives the form for the next added control only, after which
    ''' it is reset to 0.
    ''' </summary>
    Private AltSlv As Integer
    ''' <summary>
    ''' Cached "labTxt" label, found on the first progress update; txtLab keeps its original text as
    ''' the prefix for the percentage.
    ''' </summary>
    Private labPbTmp As Label
    Private txtLab As String
    Private pbValSlv As Integer
    Private perSlv As Boolean
    ''' <summary>
    ''' Button descriptions read only by the Msg_Custom style; entries past the third are ignored.
    ''' </summary>
    Private sctButSlv() As sctButDia

    Enum StyPul
        Msg_Load = 0
        Msg_OnlyOk
        Msg_OkAnnulla
        Msg_Critical
        Msg_Exclamation
        Msg_Information
        Msg_YesNo
        Msg_YesNoCancel
        Msg_RetryCancel
        Msg_AbortRetryIgnore
        Msg_Question
        Msg_Custom
    End Enum
    Structure sctButDia
        Dim TestoButton As String
        Dim DialogResult As DialogResult
        Dim IcoButton As TipoIco
        Dim WidthButton As Integer
    End Structure
    Property Style() As StyPul
        Get
            Return TipPulSlv
        End Get
        Set(ByVal Value As StyPul)
            TipPulSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' Set this just before adding a child control so the form grows by that amount once.
    ''' </summary>
    Property AltezzaFiglio() As Integer
        Get
            Return AltSlv
        End Get
        Set(ByVal Value As Integer)
            AltSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' Each non-Nothing assignment adds 40 to the top padding and then adds the whole padding to
    ''' the height. From padding 0, one assignment gives padding 40 and height +40; a second gives
    ''' padding 80 and height +80 more. Assigning Nothing doesn't shrink the form, and Load assigns
    ''' a default only while the icon is Nothing.
    ''' </summary>
    Property Icona() As Bitmap
        Get
            Return IcoSlv
        End Get
        Set(ByVal Value As Bitmap)
            IcoSlv = Value
            If Not IsNothing(IcoSlv) Then
                Me.DockPadding.Top += dockTop
                Me.Height += Me.DockPadding.Top
            End If
        End Set
    End Property
    Property sctBut() As sctButDia()
        Get
            Return sctButSlv
        End Get
        Set(ByVal Value As sctButDia())
            sctButSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' When False, the label keeps its original text and no percentage is appended.
    ''' </summary>
    WriteOnly Property mostraPercentuale() As Boolean
        Set(ByVal Value As Boolean)
            perSlv = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is always stored, but the bar and label are touched only when Tag holds a
    ''' ProgressBar.
    ''' </summary>
    Property ValoreCorrentePb() As Integer
        Get
            Return pbValSlv
        End Get
        Set(ByVal Value As Integer)
            Dim pb As ProgressBar
            pbValSlv = Value
            If Not IsNothing(Me.Tag) Then
                pb = Me.Tag
                ' Reaching or passing Maximum closes the form instead of setting the bar, so the
                ' bar keeps its previous value.
                If pbValSlv >= pb.Maximum Then
                    Me.Close()
                Else
                    pb.Value = pbValSlv
                End If
                If Not IsNothing(labPbTmp) Then
                    If perSlv Then
                        ' With Maximum 100 and a value of 45, the label shows its original text
                        ' followed by "45% Completato".
                        labPbTmp.Text = txtLab & "" & pb.Value.ToString & "% Completato"
                    End If
                Else
                    ' The first update with a bar only locates and caches the label, so the
                    ' percentage text starts from the second update. If several controls match,
                    ' the last one wins.
                    Dim k As Integer
                    For k = 0 To Me.Controls.Count - 1
                        If Me.Controls.Item(k).Name = "labTxt" Then
                            labPbTmp = Me.Controls.Item(k)
                            txtLab = labPbTmp.Text
                        End If
                    Next
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every style starts from the three buttons keyOk, keyNO and keyCan. Disposing a button
    ''' removes it from Controls, so the Contains checks keep a second disposal from running.
    ''' Default icons come from scegliIcona and go through the Icona property, so they also grow the
    ''' form.
    ''' </summary>
    Private Sub frmDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim srcImg As New ScegliRisorse

        keyOk.AltezzaImg = 16
        keyOk.LarghezzaImg = 16
        keyCan.AltezzaImg = 16
        keyCan.LarghezzaImg = 16
        keyNO.AltezzaImg = 16
        keyNO.LarghezzaImg = 16
        ' The picture box is shown here and hidden again by its own Paint handler after the first
        ' paint.
        pbBckGnd.Visible = True
        Select Case TipPulSlv

            Case StyPul.Msg_Load
                If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                If Me.Controls.Contains(keyOk) Then keyOk.Dispose()
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(44, "nodat.dat", 32, 32)
            Case StyPul.Msg_OnlyOk
                If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                ' Centres the single button: a form 300 wide with a button 80 wide gives Left =
                ' 150 - 40 = 110.
                keyOk.Left = Me.Width \ 2 - keyOk.Width \ 2
                keyOk.DialogResult = Windows.Forms.DialogResult.OK
            Case StyPul.Msg_OkAnnulla
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(10, "nodat.dat", 32, 32)
                keyOk.DialogResult = Windows.Forms.DialogResult.OK
                keyCan.DialogResult = Windows.Forms.DialogResult.Cancel

            Case StyPul.Msg_Critical
                If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                keyOk.Left = Me.Width \ 2 - keyOk.Width \ 2
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(10, "nodat.dat", 32, 32)
                keyOk.DialogResult = Windows.Forms.DialogResult.OK
            Case StyPul.Msg_Exclamation
                If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                keyOk.Left = Me.Width \ 2 - keyOk.Width \ 2
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(10, "nodat.dat", 32, 32)
                keyOk.DialogResult = Windows.Forms.DialogResult.OK
            Case StyPul.Msg_Information
                If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                keyOk.Left = Me.Width \ 2 - keyOk.Width \ 2
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(13, "nodat.dat", 32, 32)
                keyOk.DialogResult = Windows.Forms.DialogResult.OK
            Case StyPul.Msg_YesNo, StyPul.Msg_Question
                keyOk.Text = "&Si"
                ' keyNO takes over keyCan's position before keyCan is disposed, so the two buttons
                ' sit at the outer positions.
                keyNO.Left = keyCan.Left
                If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                keyOk.DialogResult = Windows.Forms.DialogResult.Yes
                keyCan.DialogResult = Windows.Forms.DialogResult.No
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(22, "nodat.dat", 32, 32)
            Case StyPul.Msg_YesNoCancel
                keyOk.Text = "&Si"
                keyNO.Text = "&No"
                keyCan.Text = "&Annulla"
                keyOk.DialogResult = Windows.Forms.DialogResult.Yes
                keyNO.DialogResult = Windows.Forms.DialogResult.No
                keyCan.DialogResult = Windows.Forms.DialogResult.Cancel
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(22, "nodat.dat", 32, 32)
            Case StyPul.Msg_RetryCancel
                If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                keyOk.Text = "&Riprova"
                keyCan.Text = "&Tralascia"
                keyOk.DialogResult = Windows.Forms.DialogResult.Retry
                keyCan.DialogResult = Windows.Forms.DialogResult.Cancel
            Case StyPul.Msg_AbortRetryIgnore
                keyOk.Text = "&Riprova"
                keyNO.Text = "&Ignora"
                keyCan.Text = "&Tralascia"
                keyOk.DialogResult = Windows.Forms.DialogResult.Retry
                keyNO.DialogResult = Windows.Forms.DialogResult.Ignore
                keyCan.DialogResult = Windows.Forms.DialogResult.Abort
                If IsNothing(Icona) Then Icona = srcImg.scegliIcona(10, "nodat.dat", 32, 32)
            Case StyPul.Msg_Custom
                ' A count of 1 keeps only keyOk, and 2 keeps keyOk and keyNO. Any other count,
                ' zero included, falls to Case Else, which reads entries 0 through 2.
                Select Case sctButSlv.Length
                    Case 1
                        keyOk.Text = sctButSlv(0).TestoButton
                        keyOk.Immagine = sctButSlv(0).IcoButton
                        keyOk.DialogResult = sctButSlv(0).DialogResult
                        keyOk.Width = sctButSlv(0).WidthButton
                        If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                        If Me.Controls.Contains(keyNO) Then keyNO.Dispose()
                        keyOk.Left = Me.Width \ 2 - keyOk.Width \ 2
                    Case 2
                        keyOk.Text = sctButSlv(0).TestoButton
                        keyOk.Immagine = sctButSlv(0).IcoButton
                        keyOk.Width = sctButSlv(0).WidthButton
                        keyNO.Text = sctButSlv(1).TestoButton
                        keyNO.Immagine = sctButSlv(1).IcoButton
                        keyNO.Width = sctButSlv(1).WidthButton
                        keyNO.Left = keyCan.Left
                        If Me.Controls.Contains(keyCan) Then keyCan.Dispose()
                        keyOk.DialogResult = sctButSlv(0).DialogResult
                        keyNO.DialogResult = sctButSlv(1).DialogResult
                        If IsNothing(Icona) Then Icona = srcImg.scegliIcona(22, "nodat.dat", 32, 32)
                    Case Else
                        keyOk.Text = sctButSlv(0).TestoButton
                        keyOk.Immagine = sctButSlv(0).IcoButton
                        keyOk.DialogResult = sctButSlv(0).DialogResult
                        keyOk.Width = sctButSlv(0).WidthButton
                        keyNO.Text = sctButSlv(1).TestoButton
                        keyNO.Immagine = sctButSlv(1).IcoButton
                        keyNO.DialogResult = sctButSlv(1).DialogResult
                        keyNO.Width = sctButSlv(1).WidthButton
                        keyCan.Text = sctButSlv(2).TestoButton
                        keyCan.Immagine = sctButSlv(2).IcoButton
                        keyCan.DialogResult = sctButSlv(2).DialogResult
                        keyCan.Width = sctButSlv(2).WidthButton
                        ' keyNO is centred and keyCan is placed from the right edge using twice
                        ' keyOk's left margin. With Width 300, keyCan.Width 80 and keyOk.Left 10,
                        ' keyCan.Left = 300 - 80 - 20 = 200.
                        keyNO.Left = Me.Width \ 2 - keyNO.Width \ 2
                        keyCan.Left = Me.Width - keyCan.Width - keyOk.Left * 2
                        If IsNothing(Icona) Then Icona = srcImg.scegliIcona(10, "nodat.dat", 32, 32)
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Draws only when an icon is set. The background is stretched over the full width and dockTop
    ''' high, and the icon is drawn at (20,3) at 34x34. On Error Resume Next lets a failure skip the
    ''' drawing instead of raising an error.
    ''' </summary>
    Private Sub frmDia_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If Not IsNothing(IcoSlv) Then
            On Error Resume Next
            Dim srcImg As New ScegliRisorse
            Dim g As Graphics
            If Err.Number = 0 Then
                ' Drawing goes through CreateGraphics rather than e.Graphics, so the Graphics
                ' object is disposed here.
                g = Me.CreateGraphics
                g.DrawImage(srcImg.scegliImg(ScegliRisorse.TipoImg.Bckgnd), 0, 0, Me.Width, dockTop)
                g.DrawImage(IcoSlv, 20, 3, 34, 34)
                g.Dispose()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Controls added by InitializeComponent arrive while AltSlv is still 0, so only later
    ''' additions can grow the form.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        Me.Height += AltezzaFiglio
        AltSlv = 0
    End Sub

    ''' <summary>
    ''' Repeats the form's top-strip drawing when the picture box paints, then hides the box, so
    ''' this happens only on its first paint.
    ''' </summary>
    Private Sub pbBckGnd_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbBckGnd.Paint
        If Not IsNothing(IcoSlv) Then
            On Error Resume Next
            Dim srcImg As New ScegliRisorse
            Dim g As Graphics
            If Err.Number = 0 Then
                g = Me.CreateGraphics
                g.DrawImage(srcImg.scegliImg(ScegliRisorse.TipoImg.Bckgnd), 0, 0, Me.Width, dockTop)
                g.DrawImage(IcoSlv, 20, 3, 34, 34)
                g.Dispose()
            End If
        End If
        pbBckGnd.Visible = False
    End Sub
End Class
End Namespace
