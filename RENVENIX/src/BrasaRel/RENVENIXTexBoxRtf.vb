' A rich-text editor control: a RichTextBox paired with a toolbar whose clicks change the
' selection's style, font, color or alignment, or open a separate editing dialog. Content goes in
' and out as RTF through TestoFormattato, or as ASCII bytes of that RTF through TestoByte. A
' plain-text copy in txtSlv is refreshed on every TestoFormattato set and every text change, and
' Testo returns it. SoloLettura hides the toolbar in read-only mode, and AbilitaModifica shows or
' hides its last button. Clicked links open only for a fixed set of web and mail schemes.
Imports RENVENIX.RENVENIXConstTable
Imports System.Data.OleDb
Imports Microsoft.mshtml
Imports RENVENIXDataWrapper.DBWrapper
Namespace BrasaRel
''' <summary>
''' Wraps a RichTextBox with a formatting toolbar. Toolbar buttons are told apart only by their
''' ImageKey, so each key in the designer must match a Case in renvenixTlb_ButtonClick.
''' </summary>
Public Class RENVENIXTexBoxRtf
    Inherits RENVENIXUserControl

    Public Sub New()
        MyBase.New()


        InitializeComponent()

        ' This must come after InitializeComponent, which creates renvenixTlb. The designer sets
        ' no ImageList, so without this line no button shows an icon.
        renvenixTlb.ImageList = RenvenixIl
    End Sub

    Private stopTmr As Boolean
    Private pthFilTmpSlv As String
    Private pthFilNewSlv As String
    ''' <summary>
    ''' Plain-text copy returned by Testo. A value written through Testo is kept only until the next
    ''' TextChanged replaces it with the control's real text.
    ''' </summary>
    Private txtSlv As String
    Private strFiltmpSLv As String
    Public Property TestoFormattato() As String
        Get
            Return Me.rtb.Rtf
        End Get

        Set(ByVal Value As String)
            ' The plain text is captured here and, as the user types, in rtb_TextChanged.
            Me.rtb.Rtf = Value
            txtSlv = Me.rtb.Text
        End Set
    End Property

    Public Property SoloLettura() As Boolean
        Get
            Return Me.rtb.ReadOnly
        End Get

        Set(ByVal Value As Boolean)
            Me.rtb.ReadOnly = Value
            ' Read-only hides the whole toolbar, so no formatting can be applied. The back color
            ' is forced to white because a read-only RichTextBox otherwise takes the grey control
            ' color. Turning read-only off does not restore the old back color.
            If Value Then
                Me.renvenixTlb.Visible = False
                Me.rtb.BackColor = Color.White
            Else
                Me.renvenixTlb.Visible = True

            End If
        End Set
    End Property

    Public Property TestoByte() As Byte()
        Get
            ' ASCIIEncoding turns every character above 127 into '?', so the bytes match the RTF
            ' only when the RTF string is pure ASCII.
            Dim enc As New System.Text.ASCIIEncoding
            Return enc.GetBytes(Me.rtb.Rtf)

        End Get

        Set(ByVal Value As Byte())
            Dim enc As New System.Text.ASCIIEncoding
            ' Going through TestoFormattato rather than rtb.Rtf also refreshes txtSlv. A byte
            ' array that does not decode to valid RTF makes the Rtf setter throw.
            Me.TestoFormattato = enc.GetString(Value)
        End Set
    End Property

    Public Property MaxLenght() As Integer
        Get
            Return Me.rtb.MaxLength
        End Get

        Set(ByVal Value As Integer)
            Me.rtb.MaxLength = Value
        End Set
    End Property

    Public Property Testo() As String
        Get
            Return Me.txtSlv
        End Get

        Set(ByVal Value As String)
            ' Only the stored copy changes; the text shown in rtb is left as it is.
            Me.txtSlv = Value
        End Set
    End Property

    Public Property AbilitaModifica() As Boolean
        Get
            ' The button is found by position, so it must stay last in the designer's list. An
            ' empty toolbar makes Count - 1 equal -1, and the index throws.
            Return Me.renvenixTlb.Buttons(Me.renvenixTlb.Buttons.Count - 1).Visible
        End Get

        Set(ByVal Value As Boolean)
            Me.renvenixTlb.Buttons(Me.renvenixTlb.Buttons.Count - 1).Visible = Value
        End Set
    End Property
    Private Sub renvenixTlb_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles renvenixTlb.ButtonClick
        ' SelectionFont is Nothing when the selection mixes several fonts. The three style cases
        ' then exit without changing anything.
        Dim FontCorrente As Drawing.Font = Me.rtb.SelectionFont
        Dim fntStyle As Drawing.FontStyle
        Select Case e.Button.ImageKey
#Region "Grassetto"
            ' Each style case rebuilds the FontStyle from the other two flags and then adds or
            ' drops its own. For example, with a bold-underlined selection, a click on this button
            ' finds Bold set, so fntStyle becomes Underline, and the new font is Regular Or
            ' Underline: bold goes and underline stays.
            Case "80.ico"
                If FontCorrente Is Nothing Then Exit Select
                ' The button is marked pushed before the branch and is released only when the
                ' style is being removed.
                e.Button.Pushed = True
                If Not Me.rtb.SelectionFont.Bold Then
                    ' A new FontStyle is 0, the same as Regular, so the Or steps below start from
                    ' no flags.
                    fntStyle = New Drawing.FontStyle
                    If FontCorrente.Italic Then ' se il font inserito è corsivo
                        fntStyle = Drawing.FontStyle.Italic
                    End If
                    If FontCorrente.Underline Then
                        fntStyle = fntStyle Or Drawing.FontStyle.Underline
                    End If
                    Me.rtb.SelectionFont = New Drawing.Font(FontCorrente.Name, FontCorrente.Size, Drawing.FontStyle.Bold Or fntStyle)
                Else
                    fntStyle = New Drawing.FontStyle
                    If FontCorrente.Italic Then
                        fntStyle = Drawing.FontStyle.Italic
                    End If
                    If FontCorrente.Underline Then
                        fntStyle = fntStyle Or Drawing.FontStyle.Underline
                    End If
                    Me.rtb.SelectionFont = New Drawing.Font(FontCorrente.Name, FontCorrente.Size, Drawing.FontStyle.Regular Or fntStyle)
                    e.Button.Pushed = False
                End If
#End Region

#Region "Corsivo"
            ' Same toggle as bold, keeping Bold and Underline and switching Italic.
            Case "81.ico"
                If FontCorrente Is Nothing Then Exit Select
                e.Button.Pushed = True
                If Not Me.rtb.SelectionFont.Italic Then
                    fntStyle = New Drawing.FontStyle
                    If FontCorrente.Bold Then
                        fntStyle = Drawing.FontStyle.Bold
                    End If
                    If FontCorrente.Underline Then
                        fntStyle = fntStyle Or Drawing.FontStyle.Underline
                    End If
                    Me.rtb.SelectionFont = New Drawing.Font(FontCorrente.Name, FontCorrente.Size, Drawing.FontStyle.Italic Or fntStyle)
                Else
                    e.Button.Pushed = False
                    fntStyle = New Drawing.FontStyle
                    If FontCorrente.Bold Then
                        fntStyle = Drawing.FontStyle.Bold
                    End If
                    If FontCorrente.Underline Then
                        fntStyle = fntStyle Or Drawing.FontStyle.Underline
                    End If
                    Me.rtb.SelectionFont = New Drawing.Font(FontCorrente.Name, FontCorrente.Size, Drawing.FontStyle.Regular Or fntStyle)
                End If
#End Region

#Region " Sottolineato"
            ' Same toggle, keeping Italic and Bold and switching Underline.
            Case "82.ico"
                If FontCorrente Is Nothing Then Exit Select
                e.Button.Pushed = True
                If Not Me.rtb.SelectionFont.Underline Then
                    fntStyle = New Drawing.FontStyle
                    If FontCorrente.Italic Then
                        fntStyle = Drawing.FontStyle.Italic
                    End If
                    If FontCorrente.Bold Then
                        fntStyle = fntStyle Or Drawing.FontStyle.Bold
                    End If
                    Me.rtb.SelectionFont = New Drawing.Font(FontCorrente.Name, FontCorrente.Size, Drawing.FontStyle.Underline Or fntStyle)
                Else
                    e.Button.Pushed = False
                    fntStyle = New Drawing.FontStyle
                    If FontCorrente.Italic Then
                        fntStyle = Drawing.FontStyle.Italic
                    End If
                    If FontCorrente.Bold Then
                        fntStyle = fntStyle Or Drawing.FontStyle.Bold
                    End If
                    Me.rtb.SelectionFont = New Drawing.Font(FontCorrente.Name, FontCorrente.Size, Drawing.FontStyle.Regular Or fntStyle)
                End If
#End Region

#Region " Scelta Font"
            Case "83.ico"
                ' The dialog opens on its own default font, not the selection's. On OK the chosen
                ' font replaces name, size and style all at once.
                Dim dlgFont As New Windows.Forms.FontDialog
                If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.rtb.SelectionFont = dlgFont.Font

                End If
#End Region

#Region "Scelta Colore"
            Case "84.ico"
                Dim dlgCol As New Windows.Forms.ColorDialog
                If dlgCol.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.rtb.SelectionColor = dlgCol.Color
                End If
#End Region

#Region "Allineamento sinistro"
            Case "85.ico"
                ' SelectionAlignment applies to every paragraph the selection touches, not only to
                ' the selected characters.
                Me.rtb.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
#End Region

#Region "Allineamento destro"
            Case "86.ico"
                Me.rtb.SelectionAlignment = Windows.Forms.HorizontalAlignment.Right
#End Region

#Region "Allineamento Centrale"
            Case "87.ico"
                Me.rtb.SelectionAlignment = Windows.Forms.HorizontalAlignment.Center
#End Region

#Region "Stampa diretta"
            Case "90.ico"
#End Region

#Region " Stampa Anteprima"
            Case "17.ico"
                ' The button stays pushed while the modal dialog is open. Content goes in and back
                ' through TestoFormattato, so txtSlv follows, and Cancel leaves the control
                ' untouched.
                e.Button.Pushed = True
                Dim frmEdiRtf As New RENVENIX.RENVENIXDialog.frmEdiRtf
                frmEdiRtf.TestoRtf = TestoFormattato
                If frmEdiRtf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    TestoFormattato = frmEdiRtf.TestoRtf
                    Application.DoEvents()
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                frmEdiRtf.Dispose()
                e.Button.Pushed = False

#End Region

        End Select
        FontCorrente = Nothing
    End Sub
    ''' <summary>
    ''' Works on whatever RichTextBox is passed in, not necessarily this control's rtb. The image
    ''' travels through the clipboard, so it replaces anything the user had copied. A missing or
    ''' unreadable file makes the Bitmap constructor throw before the clipboard is touched.
    ''' </summary>
    Public Sub InserisciImmagine(ByVal rtb As RichTextBox, ByVal imgPath As String)
        Using img As New Bitmap(imgPath)
            ' Passing True keeps the data on the clipboard after the bitmap is disposed at End
            ' Using.
            Clipboard.SetDataObject(img, True)
            rtb.Paste()
        End Using
    End Sub


    Private Sub rtb_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtb.SelectionChanged
        ' When an embedded object such as a pasted image is selected, the cursor becomes an arrow;
        ' it is an I-beam for ordinary text.
        If Me.rtb.SelectionType = Windows.Forms.RichTextBoxSelectionTypes.Object Then

            Me.rtb.Cursor = Windows.Forms.Cursors.Arrow
        Else
            Me.rtb.Cursor = Windows.Forms.Cursors.IBeam

        End If
    End Sub


    Private Sub rtb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtb.LinkClicked
        Dim linkUri As Uri = Nothing
        ' A link opens only if it parses as an absolute URI with one of the listed schemes.
        ' Anything else, for example a relative path or a file URI, is ignored silently.
        If Uri.TryCreate(e.LinkText, UriKind.Absolute, linkUri) AndAlso IsWebLinkScheme(linkUri.Scheme) Then
            System.Diagnostics.Process.Start(linkUri.AbsoluteUri)
        End If
    End Sub

    Private Shared Function IsWebLinkScheme(ByVal scheme As String) As Boolean
        ' The comparison ignores case, so "HTTP" and "http" both pass.
        Return String.Equals(scheme, Uri.UriSchemeHttp, StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(scheme, Uri.UriSchemeHttps, StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(scheme, Uri.UriSchemeFtp, StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(scheme, Uri.UriSchemeMailto, StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(scheme, Uri.UriSchemeNews, StringComparison.OrdinalIgnoreCase) _
            OrElse String.Equals(scheme, Uri.UriSchemeNntp, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub rtb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtb.TextChanged
        ' TextChanged fires for user typing and for programmatic Rtf sets alike, so txtSlv tracks
        ' every change.
        txtSlv = Me.rtb.Text

    End Sub
End Class
End Namespace
