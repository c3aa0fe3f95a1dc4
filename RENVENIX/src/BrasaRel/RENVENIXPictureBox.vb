' A user control that picks an image file, previews it, copies it into a store folder and can
' delete it or open it in a full-screen viewer. Picking a file with keyOpn, or setting
' nomFilImgTmp, fills the temporary path and calls ApriImg for the preview, and CaricaImg later
' copies that file into pthDir. The fields pthFilTmpSlv, pthFilImgSlv and pthDirSlv are shared by
' all these steps, so pthDir must be set before a file is opened, or ApriImg only shows an error
' message. connetti and disconnetti map pthDir as a network disk with the credentials set through
' usr and pwd.
Option Strict Off
Option Explicit On 

Imports System.Runtime.InteropServices
Namespace BrasaRel
Partial Public Class RENVENIXPictureBox
    Inherits RENVENIX.BrasaRel.RENVENIXUserControl

#Region " Windows Form Designer generated code "
    Dim tipLabSlv As TipLab
    ''' <summary>
    ''' This value goes into dwType in connetti, so the connection requested is a disk share.
    ''' </summary>
    Const RESOURCETYPE_DISK As Long = &H1
    Dim filSlv As String
    ''' <summary>
    ''' This is the path of the file in the store. It is compared with pthFilTmpSlv in CaricaImg to
    ''' decide whether a copy is needed, and it is the file that keyNes deletes.
    ''' </summary>
    Dim pthFilImgSlv As String
    Dim usrSlv As String
    Dim pwdSlv As String
    ''' <summary>
    ''' This is the full path of the picked or named file. It is the source for the preview, for the
    ''' copy in CaricaImg and for the viewer.
    ''' </summary>
    Dim pthFilTmpSlv As String
    Dim pthDirSlv As String
    Dim pthDirTmpSlv As String
    Dim pthFilNewSlv As String
    ''' <summary>
    ''' This is set by connetti and cleared by disconnetti.
    ''' </summary>
    Dim connesso As Boolean
    ''' <summary>
    ''' This holds the image shown in pbDat, so it can be disposed before another file is loaded or
    ''' its file is deleted.
    ''' </summary>
    Private Img As Image
    Public Enum TipLab
        lab_Ori = 0
        lab_Ver = 1
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "proprieta"
    Public Property TextAllignLab() As System.Drawing.ContentAlignment
        Get
            Return labDat.TextAlign
        End Get
        Set(ByVal Value As System.Drawing.ContentAlignment)
            labDat.TextAlign = Value
        End Set
    End Property
    Public Property Testo() As String
        Get
            Return tbDat.Text
        End Get
        Set(ByVal Value As String)
            tbDat.Text = Value
        End Set
    End Property
    Public Property Testolabel() As String
        Get
            Return labDat.Text
        End Get
        Set(ByVal Value As String)
            labDat.Text = Value
        End Set
    End Property
    Public Property VisiblePath() As Boolean
        Get
            Return tbDat.Visible
        End Get
        Set(ByVal Value As Boolean)
            tbDat.Visible = Value
        End Set
    End Property
    Public Property DimWLab() As Integer
        Get
            Return labDat.Width
        End Get
        Set(ByVal Value As Integer)
            ' The width applies only in the horizontal layout, where the content is pushed right
            ' by the label width plus 10. A width of 80 gives a left padding of 90.
            If tipLabSlv = TipLab.lab_Ori Then
                labDat.Width = Value
                Me.DockPadding.Left = labDat.Width + 10
            End If
        End Set
    End Property

    Public Property nomFilImgTmp() As String
        Get
            ' This returns the file name, so "\\srv\img\a.png" gives "a.png".
            Return IO.Path.GetFileName(pthFilTmpSlv)
        End Get
        Set(ByVal Value As String)
            ' If nothing was browsed, the temporary folder falls back to the store folder, so a
            ' bare name refers to a file already in pthDir.
            If pthDirTmpSlv = "" Then pthDirTmpSlv = pthDirSlv
            If Value <> "" Then
                pthFilTmpSlv = pthDirTmpSlv & IO.Path.DirectorySeparatorChar & Value
                ApriImg(pthFilTmpSlv)
            Else
                pthFilTmpSlv = ""
            End If
            ' If no store path is set, it takes the temporary path. CaricaImg then sees the two
            ' paths as equal and copies nothing.
            If pthFilImgSlv = "" Then
                pthFilImgSlv = pthFilTmpSlv
            End If
        End Set
    End Property

    Public Property pthFilImg() As String
        Get
            Return pthFilImgSlv
        End Get
        Set(ByVal Value As String)
            pthFilImgSlv = Value
        End Set
    End Property
    Public Property pthFilImgNew() As String
        Get
            Return pthFilNewSlv
        End Get
        Set(ByVal Value As String)
            pthFilNewSlv = Value
        End Set
    End Property

    Public Property pthDir() As String
        Get
            Return pthDirSlv
        End Get
        Set(ByVal Value As String)
            pthDirSlv = Value
        End Set
    End Property
    WriteOnly Property usr() As String
        Set(ByVal Value As String)
            usrSlv = Value
        End Set
    End Property
    WriteOnly Property pwd() As String
        Set(ByVal Value As String)
            pwdSlv = Value
        End Set
    End Property
    Public Property DimHLab() As Integer
        Get
            Return labDat.Height
        End Get
        Set(ByVal Value As Integer)
            ' The height applies only in the vertical layout, where the top padding equals the
            ' label height.
            If tipLabSlv = TipLab.lab_Ver Then
                labDat.Height = Value
                DockPadding.Top = labDat.Height
            End If
        End Set
    End Property

    Public Property EnableTb() As Boolean
        Get
            Return tbDat.Enabled
        End Get
        Set(ByVal Value As Boolean)
            tbDat.Enabled = Value
            ' The open and delete buttons follow the text box, so a disabled control cannot pick
            ' or delete files.
            If Not Value Then
                keyOpn.Enabled = False
                keyNes.Enabled = False
                tbDat.Enabled = False
                tbDat.BackColor = Color.Gainsboro
            Else
                keyOpn.Enabled = True
                keyNes.Enabled = True
                tbDat.Enabled = True

            End If

        End Set
    End Property

    Public Property Filtro() As String
        Get
            Return filSlv
        End Get
        Set(ByVal Value As String)
            filSlv = Value
            If Not IsNothing(filSlv) Then
                'Se il tipo del file è ico  fisso le dim a 32x32
                If LCase(Mid(filSlv, filSlv.Length - 2)) = "ico" Then
                    Me.Height = 36 + tbDat.Height
                    pbDat.SizeMode = PictureBoxSizeMode.CenterImage
                End If
            End If
        End Set
    End Property
    Public Property PosizioneLabel() As TipLab
        Get
            Return tipLabSlv
        End Get
        Set(ByVal Value As TipLab)
            ' In both layouts the label sits at 0,0. DockPadding reserves its space on the left or
            ' at the top, so docked content does not cover it.
            tipLabSlv = Value
            With labDat
                Select Case tipLabSlv

                    Case TipLab.lab_Ori 'lab Orizzontale
                        DockPadding.Top = 0
                        DockPadding.Left = labDat.Width + 10
                        labDat.Top = 0
                        labDat.Left = 0
                    Case TipLab.lab_Ver 'lab Verticale
                        DockPadding.Top = labDat.Height
                        DockPadding.Left = 0
                        labDat.Top = 0
                        labDat.Left = 0
                End Select
            End With
        End Set
    End Property

#End Region
    Private Sub keyOpn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOpn.Click
        ' Utilizzo la FILE DIALOG per navigare sul server online
        opnFilDia.Filter = filSlv
        'Solo file esistenti
        opnFilDia.CheckFileExists = True
        ' fai vedere a video se è andato a buon fine e restituiscigli il PATH COMPLETO
        If opnFilDia.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the temporary path and folder change here. The store path stays as it was until
            ' CaricaImg copies the file.
            pthFilTmpSlv = opnFilDia.FileName
            ' Name and folder are taken with IO.Path, which knows the separator of the system the
            ' dialog runs on ("\" on Windows, "/" under Mono on Linux).
            tbDat.Text = IO.Path.GetFileName(opnFilDia.FileName)
            pthDirTmpSlv = IO.Path.GetDirectoryName(opnFilDia.FileName)
            ApriImg(pthFilTmpSlv)
            ' The delete button stays off until CaricaImg succeeds and turns it back on.
            keyNes.Enabled = False
        End If
    End Sub

    Private Sub ApriImg(ByVal pthFil As String)
        If pthFil <> "" Then
            ' A store folder must be set even just to preview. A missing file produces no message
            ' and leaves the previous preview in place.
            If pthDirSlv <> "" Then

                If IO.File.Exists(pthFil) Then
                    tbDat.Text = IO.Path.GetFileName(pthFil)
                    labErr.Visible = False
                    pbDat.Visible = True
                    pbDat.BringToFront()

                    ' Err is cleared so the check below sees only errors from the lines in
                    ' between. Resume Next stays in force until the method ends.
                    On Error Resume Next
                    Err.Clear()
                    ' The image shown before is disposed, which releases its file.
                    pbDat.Image = Nothing
                    If Img IsNot Nothing Then Img.Dispose()
                    Img = Image.FromFile(pthFil)
                    If Err.Number <> 0 Then
                        pbDat.Visible = False
                        ' After a failed load, Img still refers to the image disposed above.
                        ' Clearing it keeps a later Dispose or the double-click check from using
                        ' that object.
                        Img = Nothing
                        labErr.Text = "Anteprima non disponibile."
                        labErr.Visible = True
                        labErr.BringToFront()
                    Else
                        ' Stretching is used when the image is larger in either dimension. In a
                        ' 100x100 box, a 120x80 image is stretched and an 80x80 image is centred.
                        If pbDat.Height < Img.Height Or pbDat.Width < Img.Width Then
                            pbDat.SizeMode = PictureBoxSizeMode.StretchImage
                        Else
                            pbDat.SizeMode = PictureBoxSizeMode.CenterImage
                        End If
                        pbDat.Image = Img
                        labErr.Visible = False
                        pbDat.Visible = True

                    End If
                    If connesso Then

                    End If
                End If
            Else
                Dim F As New RENVENIXDialog.Dialog
                F.RENVENIXMsgBox("Specificare un percorso valido", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
            End If
        End If
    End Sub
    Public Sub connetti(Optional ByVal forzaconnessione As Boolean = False)

        ' The connection is made only when the store folder text appears inside the temporary
        ' path, unless forzaconnessione skips that test.
        If InStr(pthFilTmpSlv, pthDirSlv) > 0 Or forzaconnessione Then

            Try
                Dim lpNetResource As WNet.NETRESOURCE
                Dim ErrorValue As Int32

                'Instance the Structure NETRESOURCE and populate it.
                lpNetResource = New WNet.NETRESOURCE
                lpNetResource.lpRemoteName = pthDirSlv
                lpNetResource.dwType = RESOURCETYPE_DISK

                'Call the Shared Function WNetAddConnection2
                'If sucessfull returns 0 - On errors it returns different value
                ErrorValue = WNet.WNetAddConnection2(lpNetResource, pwdSlv, usrSlv, 0)

                connesso = True

            Catch ex As Exception
                Dim F As New RENVENIXDialog.Dialog
                F.RENVENIXMsgBox(ex.Message, False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
            End Try

        End If
    End Sub
    Public Sub disconnetti()
        Try
            Dim ErrorValue As Int32
            ErrorValue = WNet.WNetCancelConnection2(pthDirSlv, 0, 1)
            connesso = False
        Catch ex As Exception
            Dim F As New RENVENIXDialog.Dialog
            F.RENVENIXMsgBox(ex.Message, False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
        End Try
    End Sub
    Private Sub keyNes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyNes.Click
        ' Deletion acts on the store path, not on the temporary file.
        If IO.File.Exists(pthFilImgSlv) Then
            Dim F As New RENVENIXDialog.Dialog
            If F.RENVENIXMsgBox("Eliminare il file ?", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_OkAnnulla, True, "Elimina", Nothing, False, Nothing) = DialogResult.OK Then
                ' The image is taken off the box and disposed before the delete, because the
                ' loaded image keeps its file open.
                pbDat.Image = Nothing
                If Img IsNot Nothing Then Img.Dispose()
                IO.File.Delete(pthFilImgSlv)
                Application.DoEvents()
                ' reset per la rimozione dell'immagine
                pthFilImgSlv = ""
                ' Going through the nomFilImgTmp setter clears pthFilTmpSlv. Since pthFilImgSlv
                ' was emptied on the line before, the setter copies that empty value back.
                nomFilImgTmp = ""
                tbDat.Text = ""
                If pbDat.Visible Then
                    labErr.Visible = True
                    pbDat.Visible = False
                    labErr.BringToFront()
                End If
            End If
        End If
        If connesso Then

        End If
    End Sub

    Private Sub tbDat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDat.TextChanged
        ' The full name is mirrored into the tooltip. An empty text leaves the previous tooltip in
        ' place.
        If tbDat.Text <> "" Then
            tltIta.SetToolTip(tbDat, tbDat.Text)
        End If
    End Sub

    Private Sub RENVENIXPictureBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A value put into Testo before the control loads is cleared here.
        tbDat.Text = ""
    End Sub

    Public Function CaricaImg() As Boolean
        Try
            ' Nothing is copied, and False is returned, when the temporary file is already the
            ' stored one or does not exist. True comes only after a completed copy.
            If pthFilImgSlv <> pthFilTmpSlv Then
                If IO.File.Exists(pthFilTmpSlv) Then
                    ' The store folder is created on demand, so the copy does not fail when it is
                    ' missing.
                    If Not System.IO.Directory.Exists(pthDirSlv) Then System.IO.Directory.CreateDirectory(pthDirSlv)
                    'Aggiorna la path dell'img con quella del file temporaneo
                    pthFilImgSlv = pthDirSlv & IO.Path.DirectorySeparatorChar & IO.Path.GetFileName(pthFilTmpSlv)
                    ' pthFilImg is already updated at this point, so it keeps the new path even if
                    ' the copy throws. Without pthFilImgNew the copy goes to pthFilImg, in the store.
                    If pthFilNewSlv = "" Then
                        IO.File.Copy(pthFilTmpSlv, pthFilImgSlv, True)
                    Else
                        IO.File.Copy(pthFilTmpSlv, pthFilNewSlv, True)
                    End If
                    keyNes.Enabled = True
                    Return True
                End If
            End If
        Catch ex As Exception
            Dim F As New RENVENIXDialog.Dialog
            F.RENVENIXMsgBox(ex.Message, False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)

        End Try
        Return False
    End Function

    Private Sub keyAntImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyAntImg.Click
        Try
            Dim fsp As System.Diagnostics.Process
            Dim pth As String = String.Empty
            ' copio il file in una dir temporanea
            If InStr(pthFilTmpSlv, pthDirSlv) > 0 Then
                If IO.File.Exists(pthFilTmpSlv) Then
                    ' The startup path is cut just before "\bin". For "C:\app\bin\Debug", InStr
                    ' returns 7, which keeps "C:\app" and gives "C:\app\ImgTmp\ImgTmp\".
                    pth = Mid(Application.StartupPath, 1, InStr(Application.StartupPath, "\bin") - 1) & "\ImgTmp\ImgTmp\"
                    System.IO.Directory.CreateDirectory(pth)
                    IO.File.Copy(pthFilTmpSlv, pth & nomFilImgTmp, True)
                    ' The viewer is given the copied file, not only its folder.
                    pth = pth & nomFilImgTmp
                End If
            Else
                pth = pthFilTmpSlv
            End If
            fsp = New System.Diagnostics.Process()
            ' The file is shown through rundll32, which calls the full-screen entry of shimgvw.dll
            ' with the path appended.
            fsp.StartInfo.FileName = "rundll32.exe"
            fsp.StartInfo.Arguments = "C:\WINDOWS\System32\shimgvw.dll,ImageView_Fullscreen " & pth
            fsp.StartInfo.Verb = "open"
            fsp.Start()
        Catch ex As Exception
            Dim F As New RENVENIXDialog.Dialog
            F.RENVENIXMsgBox(ex.Message, False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
        End Try

    End Sub
    Private Sub pbDat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDat.DoubleClick
        ' The viewer opens only when an image has been loaded and a temporary path is set.
        If Not IsNothing(Img) And pthFilTmpSlv <> "" Then
            keyAntImg_Click(sender, e)
        End If
    End Sub

End Class
End Namespace
