' Builds and shows the application's dialogs on top of frmDia: message boxes, a progress box,
' prompts for a date, a text or a combo choice, a login form, a password-change form and a
' file-copy confirmation. Each public function creates a fresh frmDia and adds its own child
' controls. It then sets Style, AltezzaFiglio, Icona and the title, calls ShowDialog (Show for the
' progress box) and turns the DialogResult into its return value. The private handlers are
' attached with AddHandler and find their form again through sender.Parent or ParentForm. They
' locate sibling controls by the names assigned here, so those names must stay in step between
' builder and handler.
Namespace RENVENIXDialog
Public Class Dialog
#Region " Const "
  ''' <summary>
  ''' Vertical gap in pixels: used as the form's top dock padding, as the space between stacked
  ''' fields and as the extra height added to measured text.
  ''' </summary>
  Private Const disCntY As Integer = 15
  ''' <summary>
  ''' Horizontal margin in pixels: child controls start this far from the left edge, and the literal
  ''' 48 subtracted from form widths equals twice this value. It also serves as the minimum height
  ''' of the text fields and as the first argument to scegliIcona.
  ''' </summary>
  Private Const disCntX As Integer = 24
#End Region

  Public Sub New()
  End Sub

#Region " Funz."

  ''' <summary>
  ''' Button and icon styles accepted by RENVENIXMsgBox. This enum is separate from frmDia.StyPul,
  ''' and RENVENIXMsgBox passes the value straight to frmDia.Style, so only the numbers carry
  ''' across.
  ''' </summary>
  Enum StyPul
    Msg_OnlyOk = 1
    Msg_OkAnnulla = 2
    Msg_Critical = 3
    Msg_Exclamation = 4
    Msg_Information = 5
    Msg_YesNo = 6
    Msg_YesNoCancel = 7
    Msg_RetryCancel = 8
    Msg_AbortRetryIgnore = 9
    Msg_Question = 10
    Msg_Custom1Button = 11
    Msg_Custom2Button = 12
    Msg_Custom3Button = 13
  End Enum

  ''' <summary>
  ''' Opens a modeless box with a centred caption and a progress bar whose Maximum is ValoreMax, and
  ''' returns at once. The bar is named proBar and stored in the form's Tag, which is the way to
  ''' reach it later, because the form itself is not returned.
  ''' </summary>
  Public Function RENVENIXMsgBoxLoad(ByVal Owner As System.Windows.Forms.Form, _
                                        ByVal Testo As String, _
                                        Optional ByVal ValoreMax As Integer = 100, _
                                        Optional ByVal Titolo As String = " ", _
                                        Optional ByVal Icona As Bitmap = Nothing, _
                                        Optional ByVal Font As Font = Nothing) As System.Windows.Forms.DialogResult
    Dim Dia As New frmDia
    Dim lab As Label

    Dim mpr As New ProgressBar
    lab = New Label
    With lab
      .Name = "labTxt"
      ' Caption at y 55 and bar 40 px lower at y 95. Both span the form width minus a 24 px margin
      ' on each side.
      .Top = 55
      .Left = disCntX
      .Width = Dia.Width - 48
      .TextAlign = ContentAlignment.MiddleCenter
      .Text = Testo
    End With
    With mpr
      .Name = "proBar"
      .Top = lab.Top + 40
      .Left = disCntX
      .Width = Dia.Width - 48
      .Maximum = ValoreMax
    End With
    With Dia
      .Owner = Owner
      .DockPadding.Top = disCntY
      .Style = frmDia.StyPul.Msg_Load
      .Text = Titolo
      .StartPosition = FormStartPosition.CenterScreen
      .keyOk.TabIndex = 0
      .Icona = Icona
      .Tag = mpr
    End With
    ' Height handed to frmDia for the child area: caption height plus bar height plus one 15 px
    ' gap.
    Dia.AltezzaFiglio = lab.Height + mpr.Height + disCntY

    Dia.Controls.Add(lab)
    Dia.Controls.Add(mpr)
    ' Show, not ShowDialog, so control returns to the caller while the box stays on screen.
    Dia.Show()

    Return RENVENIXMsgBoxLoad

  End Function


  ''' <summary>
  ''' Works like RENVENIXMsgBox, but under style Msg_Custom, with the button descriptions in
  ''' sctButTmp passed to frmDia.sctBut. With Larghezza 0 the form is sized to the measured text;
  ''' any other value forces that width. Returns the DialogResult of the modal form.
  ''' </summary>
  Public Function RENVENIXMsgBoxCustom(ByVal Testo As String, ByVal sctButTmp() As frmDia.sctButDia, _
                             ByVal Titolo As String, Optional ByVal Larghezza As Integer = 0, _
                             Optional ByVal Icona As Bitmap = Nothing, _
                             Optional ByVal Font As Font = Nothing) As System.Windows.Forms.DialogResult

    Dim Dia As New frmDia
    Dim t As Integer
    Dim u As Integer
    Dim w As Integer
    Dim TestoMsg As String
    Dim tbMsg As New System.Windows.Forms.TextBox
    Dim GrfTb As Graphics
    Dim SizeF2 As SizeF
    ' A borderless, read-only, multiline TextBox serves as the message area. With WordWrap off,
    ' each line keeps its full width, and the measurement below depends on that.
    With tbMsg
      .Name = "tbMsg"
      .AutoSize = True
      .ReadOnly = True
      .BorderStyle = BorderStyle.None
      .WordWrap = False
      .Multiline = True
      .Top = disCntY
      .AcceptsReturn = False
      .Font = Font
      .Dock = DockStyle.Fill
      .TextAlign = HorizontalAlignment.Center
    End With
    With Dia
      .DockPadding.Top = disCntY
      .Text = Titolo
      .StartPosition = FormStartPosition.CenterScreen
      .keyOk.TabIndex = 0
      .Style = frmDia.StyPul.Msg_Custom
      .sctBut = sctButTmp
      .Icona = Icona
    End With
    ' Attached before the text is assigned, so the handler already runs for the Text assignment
    ' below.
    AddHandler tbMsg.TextChanged, AddressOf tbMsg_TestoChanged

    ' Builds TestoMsg from Testo by adding a line feed after every carriage return, since a
    ' multiline TextBox breaks lines on CR LF. Trace for "Err" CR "Riprova": InStr finds the CR at
    ' 4, so Mid(1,4) = "Err" CR is appended with an LF and w moves to 5. The next InStr returns 0,
    ' so the remainder "Riprova" is appended and the loop ends. Empty text gives an empty result.
    TestoMsg = String.Empty
    w = 1
    Do
      u = InStr(w, Testo, vbCr, CompareMethod.Text)
      If u <> 0 Then
        TestoMsg = TestoMsg & Mid(Testo, w, u - w + 1) & vbLf
        w = u + 1
      Else
        TestoMsg = TestoMsg & Mid(Testo, w, Testo.Length)
      End If
    Loop Until u = 0
    tbMsg.Text = TestoMsg
    ' Measures the converted text in the box's own font, then pads the width by 24 and the height
    ' by 15. For a 200 × 30 measurement the box becomes 224 × 45, AltezzaFiglio becomes 60 and the
    ' form width 248.
    GrfTb = tbMsg.CreateGraphics
    SizeF2 = New SizeF
    SizeF2 = GrfTb.MeasureString(tbMsg.Text, tbMsg.Font)
    ' The Graphics from CreateGraphics is disposed as soon as the size has been read.
    GrfTb.Dispose()
    tbMsg.Width = SizeF2.Width + disCntX
    tbMsg.Height = SizeF2.Height + disCntY

    Dia.AltezzaFiglio = tbMsg.Height + disCntY
    ' For styles Msg_YesNoCancel and Msg_AbortRetryIgnore the form keeps its own width instead of
    ' taking the width of the text.
    If Dia.Style <> frmDia.StyPul.Msg_YesNoCancel And Dia.Style <> frmDia.StyPul.Msg_AbortRetryIgnore Then
      If Larghezza = 0 Then
        Dia.Width = tbMsg.Width + disCntX
      Else
        Dia.Width = Larghezza
      End If
    End If
    Dia.Controls.Add(tbMsg)
    Return Dia.ShowDialog
  End Function

  ''' <summary>
  ''' Shows a modal message box sized to its text, with buttons and icon chosen by Style, and
  ''' returns the DialogResult. With Sndmail set and Style Msg_Critical, it also adds a 32 px
  ''' picture that opens a pre-filled mail report.
  ''' </summary>
  Public Function RENVENIXMsgBox(ByVal Testo As String, _
                            Optional ByVal Sndmail As Boolean = False, _
                            Optional ByVal Style As StyPul = StyPul.Msg_OkAnnulla, _
                            Optional ByVal stileXp As Boolean = True, _
                            Optional ByVal Titolo As String = " ", _
                            Optional ByVal Icona As Bitmap = Nothing, _
                            Optional ByVal Animazione As Boolean = False, _
                            Optional ByVal Font As Font = Nothing) As System.Windows.Forms.DialogResult

    Dim Dia As New frmDia
    Dim t As Integer
    Dim u As Integer
    Dim w As Integer
    Dim TestoMsg As String
    Dim tbMsg As New System.Windows.Forms.TextBox
    Dim pbSendEmail As PictureBox
    Dim GrfTb As Graphics
    Dim SizeF2 As SizeF
    With tbMsg
      .Name = "tbMsg"
      .AutoSize = True
      .ReadOnly = True
      .BorderStyle = BorderStyle.None
      .WordWrap = False
      .Multiline = True
      .Top = disCntY
      .AcceptsReturn = False
      .Font = Font
      .Dock = DockStyle.Fill
      .TextAlign = HorizontalAlignment.Center
    End With
    With Dia
      .DockPadding.Top = disCntY
      .Text = Titolo
      .StartPosition = FormStartPosition.CenterScreen
      .keyOk.TabIndex = 0
      .Style = Style
      .Icona = Icona
    End With
    AddHandler tbMsg.TextChanged, AddressOf tbMsg_TestoChanged

    ' Same line-break conversion as in RENVENIXMsgBoxCustom.
    TestoMsg = String.Empty
    w = 1
    Do
      u = InStr(w, Testo, vbCr, CompareMethod.Text)
      If u <> 0 Then
        TestoMsg = TestoMsg & Mid(Testo, w, u - w + 1) & vbLf
        w = u + 1
      Else
        TestoMsg = TestoMsg & Mid(Testo, w, Testo.Length)
      End If
    Loop Until u = 0
    tbMsg.Text = TestoMsg
    ' Same sizing as in RENVENIXMsgBoxCustom.
    GrfTb = tbMsg.CreateGraphics
    SizeF2 = New SizeF
    SizeF2 = GrfTb.MeasureString(tbMsg.Text, tbMsg.Font)
    GrfTb.Dispose()
    tbMsg.Width = SizeF2.Width + disCntX
    tbMsg.Height = SizeF2.Height + disCntY

    Dia.AltezzaFiglio = tbMsg.Height + disCntY
    ' Same width rule as RENVENIXMsgBoxCustom, but with no way to force a width.
    If Dia.Style <> frmDia.StyPul.Msg_YesNoCancel And Dia.Style <> frmDia.StyPul.Msg_AbortRetryIgnore Then
      Dia.Width = tbMsg.Width + disCntX
    End If
    Dia.Controls.Add(tbMsg)
    ' The mail picture is added only for critical messages with Sndmail on. It sits on the OK
    ' button's row, 24 px from the right edge of the form, which has already been sized by this
    ' point.
    If Sndmail And Style = Dialog.StyPul.Msg_Critical Then
      pbSendEmail = New PictureBox
      With pbSendEmail
        Dim Risorse As New RENVENIXRisorse.ScegliRisorse
        .Width = 32
        .Height = 32
        .Top = Dia.keyOk.Top
        .Left = Dia.Width - .Width - disCntX
        .Anchor = AnchorStyles.None
        .Image = Risorse.scegliIcona(disCntX, "nodat.dat", 32, 32)
      End With
      Dia.Controls.Add(pbSendEmail)
      ' pbSndEmail_Click finds the message through the name tbMsg set above.
      AddHandler pbSendEmail.Click, AddressOf pbSndEmail_Click
    End If

    Return Dia.ShowDialog
  End Function

  ''' <summary>
  ''' Walks the lines of the box and keeps the longest one. On a tie the first line stays, because
  ''' only a strictly longer line replaces it.
  ''' </summary>
  Private Sub tbMsg_TestoChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim t As Integer
    Dim MaxStr As String = String.Empty
    Dim LenMaxSTr As Integer
    Dim tb As TextBox
    Dim lab As System.Windows.Forms.Label
    tb = CType(sender, TextBox)
    LenMaxSTr = 0
    For t = 0 To tb.Lines.Length - 1
      If tb.Lines(t).Length > LenMaxSTr Then
        LenMaxSTr = tb.Lines(t).Length
        MaxStr = tb.Lines(t)
      End If
    Next
    lab = New Label
    lab.Text = MaxStr
    lab.AutoSize = True
    lab.Visible = False
  End Sub

  ''' <summary>
  ''' Builds a mailto URI whose body holds the shown message plus run-time details: time, product,
  ''' culture, company, version, machine, working set, OS and runtime versions. It hands the URI to
  ''' Process.Start. Line breaks are written as %0d%0a, the percent-encoded CR LF used in mailto
  ''' bodies.
  ''' </summary>
  Private Sub pbSndEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim frmDia As frmDia
    Dim Email As String
    Dim Messaggio As String = String.Empty
    Dim MessaggioNew As String = String.Empty
    Dim MessaggioOrig As String
    Dim t As Integer
    Dim w As Integer
    Dim pBox As PictureBox
    Dim PosNewCapo As Integer
    pBox = CType(sender, PictureBox)
    ' The picture's Parent is the frmDia it was added to in RENVENIXMsgBox.
    frmDia = CType(pBox.Parent, frmDia)

    ' Reads the text of the control named tbMsg; if several controls carried that name, the last
    ' one would win.
    For t = 0 To frmDia.Controls.Count - 1
      If frmDia.Controls.Item(t).Name = "tbMsg" Then
        Messaggio = frmDia.Controls.Item(t).Text
      End If
    Next

    MessaggioOrig = "Data e ora : " & Date.Now & "%0d%0a%0d%0a" & _
          "Prodotto : " & Application.ProductName & "%0d%0a" & _
          "Lingua : " & Application.CurrentCulture.ToString & "%0d%0a" & _
          "Società : " & Application.CompanyName & "%0d%0a" & _
          "Versione : " & Application.ProductVersion & "%0d%0a%0d%0a" & _
          "Macchina : " & Environment.MachineName & "%0d%0a" & _
          "Memoria fisica di processo : " & Environment.WorkingSet & "%0d%0a%0d%0a" & _
          "Sistema Operativo : " & Environment.OSVersion.ToString & "%0d%0a" & _
          "OSVersion Major : " & Environment.OSVersion.Version.Major & "%0d%0a" & _
          "OSVersion Minor : " & Environment.OSVersion.Version.Minor & "%0d%0a" & _
          "OSVersion Build : " & Environment.OSVersion.Version.Build & "%0d%0a" & _
          "OSVersion Revision : " & Environment.OSVersion.Version.Revision & "%0d%0a%0d%0a" & _
          "Framework : " & Environment.Version.ToString

    ' Replaces each CR LF in the message with %0d%0a. Trace for "A" CR LF "B": InStr finds the CR
    ' LF at 2, so "A" is appended with %0d%0a, and w moves to 4 to skip both characters. The next
    ' search fails and "B" is appended, giving "A%0d%0aB".
    w = 1
    Do
      PosNewCapo = InStr(w, Messaggio, vbCrLf, CompareMethod.Text)
      If PosNewCapo <> 0 Then
        MessaggioNew = MessaggioNew & Mid(Messaggio, w, PosNewCapo - w) & "%0d%0a"
        w = PosNewCapo + 2
      Else
        MessaggioNew = MessaggioNew & Mid(Messaggio, w, Messaggio.Length)
      End If
    Loop Until PosNewCapo = 0

    ' Body order: the details block, three encoded blank lines, an Errore heading, then the
    ' encoded message.
    Messaggio = MessaggioOrig & "%0d%0a%0d%0a%0d%0aErrore : %0d%0a" & MessaggioNew
    Process.Start("mailto:Segnalazioni@helpdesk.example?subject=SegnalazioneErrore&body=" & Messaggio)
  End Sub

#Region " Funz."

  ''' <summary>
  ''' Asks for a date with a DateTimePicker beside a label, starting from today. On OK it returns
  ''' the picked date with the time part dropped. On any other result it returns Nothing, which for
  ''' a Date is Date.MinValue, so callers compare against that to detect a cancel.
  ''' </summary>
  Public Function RENVENIXDiaDat(ByVal TestoRichiesto As String, ByVal Titolo As String) As Date
    Dim lab As New System.Windows.Forms.Label
    Dim dtp As System.Windows.Forms.DateTimePicker
    Dim Dia As New frmDia
    Dtp = New System.Windows.Forms.DateTimePicker
    With lab
      .Text = TestoRichiesto
      .AutoSize = True
      .Top = 60
      .Left = 10
      .TextAlign = ContentAlignment.BottomRight
    End With
    With Dtp
      .Value = Date.Today
      .Top = 60
      ' The picker starts 10 px to the right of the label's end, so its position follows the
      ' label's auto-sized width.
      .Left = lab.Left + lab.Width + 10
    End With
    With Dia
      .Style = frmDia.StyPul.Msg_OkAnnulla
      .AltezzaFiglio = Dtp.Height + 34 + disCntY
      .Text = Titolo
      .StartPosition = FormStartPosition.CenterScreen
      .Controls.Add(lab)
      .Controls.Add(Dtp)
    End With

    If Dia.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Return Dtp.Value.Date
    Else
      Return Nothing
    End If
  End Function

#End Region

#Region " Funz. RENVENIXDiaTb "


  ''' <summary>
  ''' Prompts for one text value through a RENVENIXTextBoxExt that carries its own label, seeded
  ''' with TestoIniziale. Returns Nothing when the dialog ends with Cancel, and the field's text for
  ''' any other result.
  ''' </summary>
  Public Function RENVENIXDiaTb(ByVal TestoRichiesto As String, _
                   ByVal Titolo As String, _
                   ByVal TestoIniziale As String, _
                   ByVal Touch As Boolean, _
                   ByVal Tipo As BrasaRel.RENVENIXTextBoxExt.TipObj, _
                   ByVal ColoreTesto As String, _
                   Optional ByVal stileXp As Boolean = True, _
                   Optional ByVal FontTb As Font = Nothing, _
                   Optional ByVal Numerolinee As Integer = 0, _
                   Optional ByVal FontLab As Font = Nothing, _
                   Optional ByVal numerica As Boolean = False, _
                   Optional ByVal Icona As Bitmap = Nothing) As String
    Dim Dia As New frmDia
    Dim txt As New BrasaRel.RENVENIXTextBoxExt
    With txt
      .ColFntTb = ColoreTesto
      .FntTb = FontTb
      .FntLab = FontLab
      .Testolabel = TestoRichiesto
      .Testo = TestoIniziale
      .Left = disCntX
      .Top = 55
      ' The field spans the form width minus 24 px on each side. The label takes a third of that
      ' by integer division, e.g. 300 \ 3 = 100.
      .Width = Dia.Width - 48
      .DimWLab = .Width \ 3
      .Touch = Touch
      .Tipo = Tipo
      .NumLine = Numerolinee
      .Numerica = numerica
    End With

    With Dia
      .Style = frmDia.StyPul.Msg_OkAnnulla
      .Icona = Icona
      .AltezzaFiglio = txt.Height + 34 + disCntY
      .Text = Titolo
      .StartPosition = FormStartPosition.CenterScreen
      .Controls.Add(txt)
    End With
    ' Enter in the field sets the form's DialogResult to OK, which ends the ShowDialog below just
    ' like pressing OK.
    AddHandler txt.keyEnterPress, AddressOf ntbDat_KeyEnterDown
    txt.TabIndex = 0
    If Dia.ShowDialog = Windows.Forms.DialogResult.Cancel Then
      Return Nothing
    End If

    Return txt.Testo
  End Function

  ''' <summary>
  ''' The sender is the inner TextBox of a RENVENIXTextBoxExt, so its Parent is the wrapper. Setting
  ''' DialogResult on the modal form closes it with OK.
  ''' </summary>
  Private Sub ntbDat_KeyEnterDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Dim tb As System.Windows.Forms.TextBox
    Dim NTxtb As BrasaRel.RENVENIXTextBoxExt
    tb = CType(sender, System.Windows.Forms.TextBox)
    NTxtb = CType(tb.Parent, BrasaRel.RENVENIXTextBoxExt)
    NTxtb.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
  End Sub

#End Region

#Region " Funx. RENVENIXDiaCb "

  ''' <summary>
  ''' Prompts for a choice from a RENVENIXComboBox bound to DataSet. It shows the CampiSceltaVis
  ''' columns and returns the selected ValueMember value through SelVal, or Nothing on Cancel. The
  ''' edit, filter and new buttons appear only with VisualizzaPulsanti. The form is sized around the
  ''' combo directly rather than through AltezzaFiglio.
  ''' </summary>
  Public Function RENVENIXDiaCb(ByVal TestoRichiesto As String, ByVal Titolo As String, _
                           ByVal CampiSceltaVis As String, _
                           ByVal ValueMember As String, _
                           ByVal DataSet As DataSet, _
                           ByVal sctFrm As Glb.sctFrmGstEdi, _
                           ByVal sctDat As Glb.sctAccDat, _
                           ByVal sctUte As Glb.sctDirUte, _
                           Optional ByVal VisualizzaPulsanti As Boolean = False, _
                           Optional ByVal stileXp As Boolean = True, _
                           Optional ByVal AltezzaControllo As Integer = 24, _
                           Optional ByVal LarghezzaControllo As Integer = 400, _
                           Optional ByVal Font As Font = Nothing, _
                           Optional ByVal visImg As Boolean = False) As String
    Dim Dia As New frmDia
    Dim Cb As New BrasaRel.RENVENIXComboBox

    With Cb
      .Font = Font
      .Testolabel = TestoRichiesto
      .Left = disCntX
      .Top = 55
      .DimWLab = 80
      .Width = LarghezzaControllo
      ' The drop-down width leaves room for the 80 px label and 30 px more: with the default 400
      ' it is 290.
      .DropDownW = LarghezzaControllo - .DimWLab - 30
      If Not VisualizzaPulsanti Then
        .keyEdiVisible = False
        .keyFilVisible = False
        .keyNewVisible = False
      Else
        .keyEdiVisible = True
        .keyFilVisible = True
        .keyNewVisible = True
      End If

      Dim HCb As Integer
      ' The combo is made taller only when AltezzaControllo exceeds its current height by more
      ' than 25 px. For example, with a current height of 21, AltezzaControllo 100 gives HCb 54
      ' and height 100, while the default 24 gives -22 and height 24.
      HCb = AltezzaControllo - .Height - 25
      If HCb > 0 Then
        .VisImg = True
        .Height = AltezzaControllo
      Else
        .VisImg = False
        .Height = disCntX
      End If
      ' VisImg ends as the visImg argument whichever branch ran; the branch above decides only
      ' Height.
      .VisImg = visImg
      .dsEle = DataSet
      .sctAccDat = sctDat
      .sctAccDatEle = sctDat
      .ColumnsDisplayMembers = CampiSceltaVis
      .ColumnWidth = .Width.ToString
      .CmpSceltaVis = CampiSceltaVis
      .ValueMemberCb = ValueMember
      .sctFrm = sctFrm
    End With
    With Dia
      ' The form height is the combo height plus 30 plus the bottom dock padding; the width is the
      ' combo width plus 48.
      .Height = Cb.Height + 30 + .DockPadding.Bottom
      .Width = Cb.Width + 48
      .Text = Titolo
      .StartPosition = FormStartPosition.CenterScreen
      .Style = frmDia.StyPul.Msg_OkAnnulla
      .Controls.Add(Cb)
    End With

    If Dia.ShowDialog = Windows.Forms.DialogResult.Cancel Then
      Return Nothing
    End If
    Return Cb.SelVal

  End Function

#End Region

#Region " Funx. RENVENIXInsPwd "

  ''' <summary>
  ''' Login prompt that returns True only when the typed user name and password match NomeUtente and
  ''' Password. Each expected value rides in its field's Tag, where keyOkpwd_Click compares it. A
  ''' mismatch keeps the dialog open, so False comes only from leaving the dialog another way.
  ''' </summary>
  Public Function RENVENIXInsPwd(ByVal NomeUtente As String, ByVal Password As String, _
                            ByVal ColoreTesto As String, _
                            Optional ByVal stileXp As Boolean = True, _
                            Optional ByVal TestoRichiesto1 As String = "NomeUtente", _
                             Optional ByVal TestoRichiesto2 As String = "Password", _
                             Optional ByVal Titolo As String = "Inserire Password", _
                             Optional ByVal Touch As Boolean = False, _
                             Optional ByVal FontTb As Font = Nothing, _
                             Optional ByVal FontLab As Font = Nothing) As Boolean
    Dim Dia As New frmDia
    Dim txtUte As New BrasaRel.RENVENIXTextBoxExt
    Dim txtPwd As New BrasaRel.RENVENIXTextBoxExt
    With txtUte
      ' keyOkpwd_Click looks this field up by the name tbUte.
      .Name = "tbUte"
      .Tipo = BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
      .Left = disCntX
      .Top = 55
      .Width = 305
      .Testolabel = TestoRichiesto1
      .ColFntTb = ColoreTesto
      .Tag = NomeUtente
      .DimWLab = .Width \ 3
      .Touch = Touch
      ' With no font given, the field and its label use the form's font.
      If IsNothing(FontTb) Then
        .FntTb = Dia.Font
      Else
        .FntTb = FontTb
      End If
      If IsNothing(FontLab) Then
        .FntLab = Dia.Font
      Else : .FntLab = FontLab
      End If
      ' The height follows the font only when the font is taller than 24 px: a 30 px font gives a
      ' 32 px field, and anything up to 24 gives 24.
      If .FntTb.Height > disCntX Then
        .Height = FontTb.Height + 2
      Else : .Height = disCntX
      End If
    End With
    ' AltezzaFiglio is set again after the second field, and that later value is the one the form
    ' keeps.
    Dia.AltezzaFiglio = txtUte.Height + 30
    Dia.Controls.Add(txtUte)
    With txtPwd
      .Name = "tbPwd"
      .Tipo = BrasaRel.RENVENIXTextBoxExt.TipObj.TB_OnlyTouch
      .Left = disCntX
      ' Stacked under the first field with a 15 px gap: 55 + 24 + 15 = 94 at the default height.
      .Top = txtUte.Top + txtUte.Height + disCntY
      .Width = 305
      .Testolabel = TestoRichiesto2
      .ColFntTb = ColoreTesto
      ' The password field masks its input, and its Tag holds the expected password.
      .PasswordChar = "*"
      .Tag = Password
      .DimWLab = .Width \ 3
      .Touch = Touch

      If IsNothing(FontTb) Then
        .FntTb = Dia.Font
      Else
        .FntTb = FontTb
      End If
      If IsNothing(FontLab) Then
        .FntLab = Dia.Font
      Else : .FntLab = FontLab
      End If
      If .FntTb.Height > disCntX Then
        .Height = FontTb.Height + 2
      Else : .Height = disCntX
      End If
    End With
    Dia.AltezzaFiglio = txtPwd.Height + disCntY + 20
    Dia.Controls.Add(txtPwd)
    With Dia
      Dim Risorse As New RENVENIXRisorse.ScegliRisorse
      .keyOk.DialogResult = Windows.Forms.DialogResult.OK
      ' Form width 305 + 48 = 353: the field plus a 24 px margin on each side.
      .Width = txtPwd.Width + 48
      .StartPosition = FormStartPosition.CenterScreen
      .Text = Titolo
      .Style = frmDia.StyPul.Msg_OkAnnulla
      .Icona = Risorse.scegliIcona(28, "nodat.dat", 32, 32)

    End With
    AddHandler Dia.keyOk.Click, AddressOf keyOkpwd_Click
    ' frmDia_Load gives keyOk the OK of its style; keyOkpwd_Click sets OK itself, because under Mono a button
    ' with OK closes the dialog before its Click can keep it open after a wrong entry.
    AddHandler Dia.Load, Sub() Dia.keyOk.DialogResult = Windows.Forms.DialogResult.None

    If Dia.ShowDialog = Windows.Forms.DialogResult.OK Then
      Return True
    End If
    Return False

  End Function

  ''' <summary>
  ''' Reads the typed and expected values from the controls named tbUte and tbPwd, names that must
  ''' match those set in RENVENIXInsPwd. Both pairs must be equal for OK. A mismatch sets None,
  ''' which keeps the dialog open for another attempt.
  ''' </summary>
  Private Sub keyOkpwd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim t As Integer
    Dim ConfPassword As String = String.Empty, ConfNomeUte As String = String.Empty
    Dim NomeUte As String = String.Empty, Password As String = String.Empty
    Dim nbut As RENVENIXButtons.RENVENIXButton
    Dim Dia As frmDia
    Dim txt As BrasaRel.RENVENIXTextBoxExt
    nbut = CType(sender, RENVENIXButtons.RENVENIXButton)
    ' The OK button's Parent is the frmDia itself, which gives access to its Controls and
    ' DialogResult.
    Dia = CType(nbut.Parent, frmDia)

    For t = 0 To Dia.Controls.Count - 1
      If Dia.Controls.Item(t).Name = "tbUte" Then
        txt = CType(Dia.Controls.Item(t), BrasaRel.RENVENIXTextBoxExt)
        ConfNomeUte = CStr(txt.Tag)
        NomeUte = txt.Testo
      End If
      If Dia.Controls.Item(t).Name = "tbPwd" Then
        txt = CType(Dia.Controls.Item(t), BrasaRel.RENVENIXTextBoxExt)
        ConfPassword = CStr(txt.Tag)
        Password = txt.Testo
      End If
    Next
    If NomeUte = ConfNomeUte And Password = ConfPassword Then
      Dia.DialogResult = System.Windows.Forms.DialogResult.OK
      Exit Sub
    Else
      Dim MsgBox As New Dialog
      ' A nested critical message box reports the mismatch; the login form then stays open.
      MsgBox.RENVENIXMsgBox("Nome utente o password errati", , Dialog.StyPul.Msg_Critical, , "Attenzione !")
      Dia.DialogResult = System.Windows.Forms.DialogResult.None
    End If

  End Sub

#End Region

#Region " Funx. RENVENIXCngPwd "

  ''' <summary>
  ''' Apre dialogo per cambiare password ad un utente.
  ''' </summary>
  ''' <param name="Titolo">Titolo della finestra</param>
  ''' <param name="VecchiaPassword">Testo originale della password</param>
  ''' <param name="ColoreTesto">Colore del testo nella textbox</param>
  ''' <param name="Touch">Imposta il controllo per i dispositivi touch</param>
  ''' <param name="FontTb">Imposta il font della Textbox</param>
  ''' <param name="FontLab">Imposta il font della Label</param>
  Public Function RENVENIXCngPwd(ByVal Titolo As String, ByVal VecchiaPassword As String, _
                            ByVal ColoreTesto As String, _
                            Optional ByVal stileXp As Boolean = True, _
                            Optional ByVal Touch As Boolean = False, _
                            Optional ByVal FontTb As Font = Nothing, _
                            Optional ByVal FontLab As Font = Nothing) As String
    ' Builds three masked fields: old, new and confirmation. OK stays disabled until the old field
    ' matches VecchiaPassword, which is kept in keyOk.Tag. It then succeeds only when the new and
    ' confirmation fields are equal. Returns the confirmed new password on OK, otherwise Nothing.
    Dim txtOldPwd As New BrasaRel.RENVENIXTextBoxExt

    Dim txtNewPwd As New BrasaRel.RENVENIXTextBoxExt

    Dim txtConPwd As New BrasaRel.RENVENIXTextBoxExt

    Dim Dia As New frmDia
    With txtOldPwd
      .NumLine = 1
      .ColFntTb = ColoreTesto
      If IsNothing(FontTb) Then
        .FntTb = Dia.Font
      Else
        .FntTb = FontTb
      End If
      If IsNothing(FontLab) Then
        .FntLab = Dia.Font
      Else : .FntLab = FontLab
      End If
      ' keyOk_Click searches for the names nOldPwd, nNewPwd and nConPwd.
      .Name = "nOldPwd"
      .Left = disCntX
      .Top = 55
      .Width = 272
      .Testolabel = "Vecchia :"
      .DimWLab = .Width \ 3
      .Touch = Touch
      .PasswordChar = "*"
      ' Same height rule as in RENVENIXInsPwd: 24 px, or the font height plus 2 when the font is
      ' taller than 24.
      If .FntTb.Height > disCntX Then
        .Height = FontTb.Height + 2
      Else : .Height = disCntX
      End If

      Dia.AltezzaFiglio = txtOldPwd.Height + 30
    End With
    ' Each change in the old-password field checks it again against keyOk.Tag; see
    ' ntbOldPwd_TextChange.
    AddHandler txtOldPwd.TestoChange, AddressOf ntbOldPwd_TextChange
    Dia.Controls.Add(txtOldPwd)
    With txtNewPwd
      .NumLine = 1
      .ColFntTb = ColoreTesto
      If IsNothing(FontTb) Then
        .FntTb = Dia.Font
      Else
        .FntTb = FontTb
      End If
      If IsNothing(FontLab) Then
        .FntLab = Dia.Font
      Else : .FntLab = FontLab
      End If
      .Name = "nNewPwd"
      .Left = disCntX
      .Top = txtOldPwd.Top + txtOldPwd.Height + disCntY
      .Width = 272
      .Testolabel = "Nuova :"
      .DimWLab = .Width \ 3
      .Touch = Touch
      .PasswordChar = "*"
      If .FntTb.Height > disCntX Then
        .Height = FontTb.Height + 2
      Else : .Height = disCntX
      End If

      Dia.AltezzaFiglio = txtNewPwd.Height + 30
    End With
    Dia.Controls.Add(txtNewPwd)

    With txtConPwd
      .NumLine = 1
      .ColFntTb = ColoreTesto
      If IsNothing(FontTb) Then
        .FntTb = Dia.Font
      Else
        .FntTb = FontTb
      End If
      If IsNothing(FontLab) Then
        .FntLab = Dia.Font
      Else : .FntLab = FontLab
      End If
      .Name = "nConPwd"
      .Left = disCntX
      .Top = txtNewPwd.Top + txtNewPwd.Height + disCntY
      .Width = 272
      .Testolabel = "Conferma :"
      .DimWLab = .Width \ 3
      .Touch = Touch
      .PasswordChar = "*"

    End With

    ' The last AltezzaFiglio assignment wins, so the value comes from the confirmation field.
    Dia.AltezzaFiglio = txtConPwd.Height + 30
    Dia.Controls.Add(txtConPwd)

    With Dia
      Dim Risorse As New RENVENIXRisorse.ScegliRisorse
      .Width = 320
      .StartPosition = FormStartPosition.CenterScreen
      ' The old password is kept in the OK button's Tag, where ntbOldPwd_TextChange compares
      ' against it.
      .keyOk.Tag = VecchiaPassword
      .Text = Titolo
      ' Disabled at the start, so OK cannot be pressed until the old password has been typed
      ' correctly.
      .keyOk.Enabled = False
      .Style = frmDia.StyPul.Msg_OkAnnulla
      .Icona = Risorse.scegliIcona(28, "nodat.dat", 32, 32)
    End With

    AddHandler Dia.keyOk.Click, AddressOf keyOk_Click
    ' As in RENVENIXInsPwd: keyOk_Click sets OK itself, once the confirmation matches.
    AddHandler Dia.Load, Sub() Dia.keyOk.DialogResult = Windows.Forms.DialogResult.None

    If Dia.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Return txtConPwd.Testo
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Handles OK on the change-password form. It reads the new field and compares the confirmation
  ''' field against it in the same pass over Controls. This works because nNewPwd is added before
  ''' nConPwd and so comes first in the collection; in the other order NuovaPassword would still be
  ''' empty at the comparison. Equal texts set OK, which closes the form. Otherwise an error box is
  ''' shown and None keeps the form open.
  ''' </summary>
  Private Sub keyOk_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim t As Integer
    Dim NuovaPassword As String = String.Empty
    Dim nbut As RENVENIXButtons.RENVENIXButton
    Dim Dia As frmDia
    nbut = CType(sender, RENVENIXButtons.RENVENIXButton)
    Dia = CType(nbut.Parent, frmDia)

    For t = 0 To Dia.Controls.Count - 1
      If Dia.Controls.Item(t).Name = "nNewPwd" Then
        Dim txt As BrasaRel.RENVENIXTextBoxExt
        txt = CType(Dia.Controls.Item(t), BrasaRel.RENVENIXTextBoxExt)
        NuovaPassword = txt.Testo
      End If
      If Dia.Controls.Item(t).Name = "nConPwd" Then
        Dim txt As BrasaRel.RENVENIXTextBoxExt
        txt = CType(Dia.Controls.Item(t), BrasaRel.RENVENIXTextBoxExt)
        ' String.Equals compares ordinally, so case and every character must match.
        If txt.Testo.Equals(NuovaPassword) Then
          Dia.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
          Dim Risorse As New RENVENIXRisorse.ScegliRisorse
          Dim MsgBox As New Dialog
          MsgBox.RENVENIXMsgBox("La conferma della password non è esatta", , Dialog.StyPul.Msg_Critical, , "Okkio", , True)
          Dia.DialogResult = System.Windows.Forms.DialogResult.None
        End If
      End If
    Next

  End Sub


  ''' <summary>
  ''' Runs on each change of the old-password field. The sender is the inner TextBox: its Parent is
  ''' the RENVENIXTextBoxExt, and that control's ParentForm is the frmDia. OK is enabled only while
  ''' the text equals keyOk.Tag. String.Equals with an object is true only for a String with the
  ''' same characters, so a Nothing tag never enables OK.
  ''' </summary>
  Private Sub ntbOldPwd_TextChange(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim ntb As System.Windows.Forms.TextBox
    Dim cNBtb As BrasaRel.RENVENIXTextBoxExt
    Dim Dia As frmDia
    ntb = CType(sender, System.Windows.Forms.TextBox)
    cNBtb = CType(ntb.Parent, BrasaRel.RENVENIXTextBoxExt)
    Dia = CType(cNBtb.ParentForm, frmDia)

    If ntb.Text.Equals(Dia.keyOk.Tag) Then
      Dia.keyOk.Enabled = True
    Else
      Dia.keyOk.Enabled = False
    End If

  End Sub

#End Region

#Region " Funz. RENVENIXCopy "

  ''' <summary>
  ''' Copies PthSorTmp to PthDesTmp and reports each outcome in a message box. A missing source
  ''' returns False. A destination with the same last-write time and length counts as unchanged: the
  ''' source is deleted if CancellaSorgente is set, and the function returns False without copying.
  ''' Any other existing destination is shown beside the source in frmGstFil; OK overwrites, No
  ''' returns True without copying, and Cancel or any other result returns False. A new destination
  ''' is copied directly, and success is judged by whether it exists afterwards.
  ''' </summary>
  Public Function RENVENIXCopy(ByVal PthSorTmp As String, ByVal PthDesTmp As String, _
                          ByVal Titolo As String, ByVal CancellaSorgente As Boolean) As Boolean
    Dim FilDes As New System.IO.FileInfo(PthDesTmp)
    Dim FilSor As New System.IO.FileInfo(PthSorTmp)
    Dim MsgBox As New Dialog
    If FilSor.Exists Then
      If FilDes.Exists Then
        ' Equal write time and size are taken as unchanged content; the files are not compared
        ' byte by byte.
        If FilDes.LastWriteTime.Equals(FilSor.LastWriteTime) And FilDes.Length.Equals(FilSor.Length) Then
          If CancellaSorgente Then
            FilSor.Delete()
          End If
          MsgBox.RENVENIXMsgBox("File non modificato !", , StyPul.Msg_Information)
          Exit Function
        End If
        Dim frmFil As New frmGstFil
        ' Each attribute that differs is highlighted in LightCyan in both columns.
        If Date.Compare(FilDes.LastAccessTime, FilSor.LastAccessTime) <> 0 Then
          frmFil.tbUltAccDes.BackColor = Color.LightCyan
          frmFil.tbUltAccSor.BackColor = Color.LightCyan
        End If
        If FilDes.Length <> FilSor.Length Then
          frmFil.tbDimDes.BackColor = Color.LightCyan
          frmFil.tbDimSor.BackColor = Color.LightCyan
        End If
        If Date.Compare(FilDes.LastWriteTime, FilSor.LastWriteTime) <> 0 Then
          frmFil.tbUltModSor.BackColor = Color.LightCyan
          frmFil.tbUltModDes.BackColor = Color.LightCyan
        End If
        With frmFil
          .tbUltAccDes.Text = CStr(FilDes.LastAccessTime)
          .tbUltAccSor.Text = CStr(FilSor.LastAccessTime)
          .tbUltModSor.Text = CStr(FilSor.LastWriteTime)
          .tbUltModDes.Text = CStr(FilDes.LastWriteTime)
          .tbFilDes.Text = FilDes.FullName
          .tbFilSor.Text = FilSor.FullName
          .tbFilDes.Text = FilDes.FullName
          .labEst.Text = UCase(FilDes.Extension)
          .tbDimSor.Text = CStr(FilSor.Length) & " Byte"
          .tbDimDes.Text = CStr(FilDes.Length) & " Byte"
          .labTit.Text = Titolo
          .tbUltAccDes.ReadOnly = False
          .tbUltAccSor.ReadOnly = False
          .tbUltModSor.ReadOnly = False
          .tbUltModDes.ReadOnly = False
          .tbDimSor.ReadOnly = False
          .tbDimDes.ReadOnly = False
          .tbFilDes.ReadOnly = False
          .tbFilSor.ReadOnly = False
          .KeyManVec.TabIndex = 0
        End With
        Select Case frmFil.ShowDialog
          Case Windows.Forms.DialogResult.OK
            If FilSor.Exists Then
              ' Overwrites the destination. FileInfo caches file state, so Refresh is needed
              ' before Exists reflects the copy.
              FilSor.CopyTo(FilDes.FullName, True)
              Application.DoEvents()
              FilDes.Refresh()
              If FilDes.Exists Then
                Dim MsgCopiato As New Dialog
                MsgCopiato.RENVENIXMsgBox("File copiato in " & FilDes.FullName & "!", , StyPul.Msg_Information)
                RENVENIXCopy = True
                Exit Function
              End If
              Dim MsgErrore As New Dialog
              MsgErrore.RENVENIXMsgBox("Errore durante la copia " & FilDes.FullName & "!", , StyPul.Msg_Critical)
              RENVENIXCopy = False
              Exit Function
            End If
            Dim MsgNonTrovato As New Dialog
            MsgNonTrovato.RENVENIXMsgBox("Impossibile trovare il file " & FilSor.Name, , StyPul.Msg_OnlyOk, , "Attenzione")
            RENVENIXCopy = False
            Exit Function
          Case Windows.Forms.DialogResult.Cancel
            RENVENIXCopy = False
            Exit Function
          Case Windows.Forms.DialogResult.No
            RENVENIXCopy = True
            Exit Function
          Case Else
            Exit Function
        End Select
      End If
      ' From here on, errors are ignored for the rest of the function, so a failing CopyTo does
      ' not throw. The Exists check after Refresh decides between the success and the error
      ' message.
      On Error Resume Next
      FilSor.CopyTo(FilDes.FullName)
      Application.DoEvents()
      FilDes.Refresh()
      If FilDes.Exists Then
        MsgBox.RENVENIXMsgBox("File copiato in " & FilDes.FullName & "!", , StyPul.Msg_Information)
        Return True
      End If
      Dim MsgErrCopia As New Dialog
      MsgErrCopia.RENVENIXMsgBox("Errore durante la copia " & FilDes.FullName & "!", , StyPul.Msg_Critical)
      Return False
    End If
    ' Reached only when the source does not exist.
    MsgBox.RENVENIXMsgBox("Impossibile trovare il file " & FilSor.FullName, , StyPul.Msg_Critical, , "Attenzione !")
    RENVENIXCopy = False
  End Function

#End Region

#End Region

End Class
End Namespace
