Imports System.Resources
Imports RENVENIX.RENVENIXRisorse
Imports SHDocVw
Imports mshtml

Namespace BrasaRel
Public Class RENVENIXTexBoxHtm
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl
    ''' <summary>
    ''' Stays Nothing until the first NavigateComplete2, and toolbar commands need it set.
    ''' </summary>
    Dim doc As HTMLDocument

    Dim stopTmr As Boolean
    Dim pthFilTmpSlv As String
    Dim pthFilNewSlv As String
    Dim strFiltmpSLv As String
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim rsLg As New ScegliRisorse

        renvenixTlb.ImageList = RenvenixIl

    End Sub


#Region " Codice generato da Progettazione Windows Form "

#End Region
#Region " Codice aggiunto dall'utente "

    Public Property Testo() As String

        Get
            ' On the page tab the loaded page is read again, so edits made on it are included; on
            ' the raw tab the markup cached from the raw edits is returned.
            If Not IsNothing(doc) And tabCtr.SelectedIndex = 0 Then Return doc.documentElement.innerHTML
            Return strFiltmpSLv

        End Get

        Set(ByVal Value As String)
            ' Once a page is loaded, the content is replaced in place instead of being written to
            ' file again.
            If Not IsNothing(doc) Then

                doc.documentElement.innerHTML = Value
                strFiltmpSLv = Value
                tabCtr.SelectedIndex = tabCtr.SelectedIndex
            Else
                pthFilTmpSlv = Application.StartupPath & "\filTmpNew.html"
                Application.DoEvents()

                ' The file is rewritten, so a file left by an earlier run does not add to Value.
                Dim m_Writer As New System.IO.StreamWriter(pthFilTmpSlv, False)
                strFiltmpSLv = Value
                m_Writer.Write(strFiltmpSLv) 'Writes the value of Strm to the stream
                m_Writer.Flush()
                m_Writer.Close()

                'Caricamento del contenuto HTML del file:
                Dim url As Object = Nothing
                Dim targetFrameName As Object
                Dim postData As Object
                Dim headers As Object
                Dim str As String = ""
                targetFrameName = str
                postData = str
                headers = str
                webBrw.Navigate(pthFilTmpSlv, url, targetFrameName, postData, headers)
                Cursor.Current = Cursors.Default
            End If

        End Set
    End Property

    Private Sub tabCtr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCtr.SelectedIndexChanged
        Try
            renvenixRtbHtm.Enabled = True
            Select Case tabCtr.SelectedIndex
                Case 0
                    ' Nothing also compares equal to "" in VB, so this skips the reload until
                    ' Testo has set a path.
                    If pthFilTmpSlv <> "" Then
                        SalvaFile(strFiltmpSLv)

                        Dim url As Object = Nothing
                        Dim targetFrameName As Object
                        Dim postData As Object
                        Dim headers As Object
                        Dim str As String = ""
                        targetFrameName = str
                        postData = str
                        headers = str
                        webBrw.Refresh()
                        webBrw.Navigate(pthFilTmpSlv, url, targetFrameName, postData, headers)
                        Cursor.Current = Cursors.Default
                        strFiltmpSLv = doc.documentElement.innerHTML
                    End If
                Case 1
                    If Not IsNothing(doc) Then
                        renvenixRtbHtm.Text = doc.documentElement.innerHTML

                    End If

                    renvenixRtbHtm.SaveFile(pthFilTmpSlv, RichTextBoxStreamType.PlainText)

            End Select
        Catch errPar As Exception
            ' On any error the raw markup box is disabled and shows the message, which is not taken
            ' as content; the next tab change enables it again.
            MsgBox(errPar.Message)
            renvenixRtbHtm.Enabled = False
            renvenixRtbHtm.Text = errPar.Message
        End Try


    End Sub

    Private Sub renvenixTlb_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles renvenixTlb.ButtonClick
        ' Commands are chosen by the button's ImageIndex (80 to 90, set in the designer), so
        ' changing a button image changes its command.
        If IsNothing(doc) Then Exit Sub
        Select Case e.Button.ImageIndex
            Case 80 : doc.execCommand("Bold")
            Case 81 : doc.execCommand("Italic")
            Case 82 : doc.execCommand("Underline")

            Case 83 : Dim f As New FontDialog
                If f.ShowDialog = DialogResult.OK Then doc.execCommand("Fontname", True, f.Font.FontFamily.Name)
            Case 84 : Dim c As New ColorDialog
                If c.ShowDialog = DialogResult.OK Then doc.execCommand("ForeColor", True, ColorTranslator.ToHtml(c.Color))

            Case 85 : doc.execCommand("JustifyLeft")
            Case 86 : doc.execCommand("JustifyRight")
            Case 87 : doc.execCommand("JustifyCenter")

            ' Passing True lets the browser show its own prompt for the address.
            Case 88 : doc.execCommand("CreateLink", True)
            Case 89 : doc.execCommand("Unlink")
            Case 90 : doc.execCommand("InsertImage", True)
        End Select
    End Sub
    Private Sub webBrw_NavigateComplete2(ByVal sender As Object, ByVal e As _
            AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles webBrw.NavigateComplete2

        'This is where the WebBrowser control becomes useful.
        'You must set the document in designMode to on for the 
        'control to work.
        doc = CType(webBrw.Document, mshtml.HTMLDocument)

        ' The page must be in design mode for the execCommand calls on the toolbar to edit it.
        doc.designMode = "on"

        strFiltmpSLv = doc.documentElement.innerHTML
        ' Saves the loaded page back to the file it came from, without prompting.
        webBrw.ExecWB(OLECMDID.OLECMDID_SAVE, OLECMDEXECOPT.OLECMDEXECOPT_DONTPROMPTUSER, Nothing, Nothing)

    End Sub
    Public Sub SalvaFile(ByVal stream As String)
        Dim m_Writer As New System.IO.StreamWriter(pthFilTmpSlv)

        m_Writer.Write(stream) 'Writes the value of Strm to the stream
        m_Writer.Flush()
        m_Writer.Close()

    End Sub

    ''' <summary>
    ''' Raw edits become the value Testo returns.
    ''' </summary>
    Private Sub renvenixRtbHtm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles renvenixRtbHtm.TextChanged
        If renvenixRtbHtm.Enabled Then strFiltmpSLv = renvenixRtbHtm.Text
    End Sub

    Public Sub cancellaFileTmp()
        Dim f As New IO.FileInfo(pthFilTmpSlv)
        If f.Exists Then
            f.Delete()
        End If
    End Sub

    Private Sub webBrw_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles webBrw.Enter

    End Sub

#End Region

End Class
End Namespace
