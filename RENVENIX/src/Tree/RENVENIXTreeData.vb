' A user control that shows a part as a tree rooted at the Radice key and moves the part's
' attached files between an archive folder on a file server and per-user local working folders.
' Setting Radice calls CreaAlbero, which arms a short timer. The timer's Tick builds the root
' RENVENIXTreeNode, fills its children and, in "MOD" mode, makes sure the archive folder exists.
' keyLav copies the file nodes from the archive to the local folder and marks the part "In
' Lavoro"; keyFinLav copies them back, deletes the working copies and marks it "Archiviato". The
' right-click menu attaches a new file as a child and archives it at once. Status reads and writes
' target the row of the root node's key in its strNomTabRea table, and the network file steps sit
' between Connetti and Disconnetti.
Imports System.IO

Namespace Tree
Public Class RENVENIXTreeData
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates tvDat, the timer, the buttons and the menus, so nothing below
    ''' may run before it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Raised from tvDat.AfterSelect with this control as sender, so handlers receive the control
    ''' rather than the inner TreeView.
    ''' </summary>
    Public Event NodeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
    ''' <summary>
    ''' The same cancel args object is passed on, so a handler that sets e.Cancel stops the TreeView
    ''' selection.
    ''' </summary>
    Public Event BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
    ''' <summary>
    ''' Raised by mnuClick with the freshly added child, which has StaMod "NEW", only when its key
    ''' is not yet present in the node's table.
    ''' </summary>
    Public Event AggiungiNuovoNodo(ByVal sender As RENVENIXTreeNode)
    ''' <summary>
    ''' Raised by the delete menu after the node's StaMod has been set to "DEL"; the node is still
    ''' in the tree at that moment.
    ''' </summary>
    Public Event EliminaNodo(ByVal sender As RENVENIXTreeNode)
    Private Const cstDisYCnt As Short = 10
    Private GiaLoa As Boolean
    Private sctDirUteSlv As Glb.sctDirUte
    Private sctAccDatSlv As Glb.sctAccDat
    Private sctAccDatRenvenixTlsSlv As Glb.sctAccDat
    Private NomTabPriSlv As String
    Private TabCnfNodSlv As String
    Private KeyRotSlv As String
    Private CnfSlv As Boolean
    Private PthLavSlv As String
    Private Const NomTabPthLav As String = "tabpthlav"
    Private staModSlv As String
    ''' <summary>
    ''' Shared by CreaFiltroEstensione, which sets its Filter, and mnuClick, which shows it; the
    ''' filter carries over from one use to the next.
    ''' </summary>
    Private filDiaAll As New OpenFileDialog
    ''' <summary>
    ''' tipFigSlv and nomDbSlv are recorded by CreaFiltroEstensione for the attach step in mnuClick.
    ''' </summary>
    Private tipFigSlv As String
    Private nomDbSlv As String
    ''' <summary>
    ''' Set to True in mnuClick right after AggiungiNuovoNodo is raised, and back to False once the
    ''' archive copy has been attempted.
    ''' </summary>
    Public SaltaAggiuntaSingolo As Boolean
    ''' <summary>
    ''' Passed as dwType to the WNet calls to mark the share as a disk resource.
    ''' </summary>
    Private Const RESOURCETYPE_DISK As Long = &H1
#End Region


    ''' <summary>
    ''' The timer tick enables the work buttons only on "MOD", and tvDat_MouseUp suppresses the menu
    ''' on "NEW" and "NEWARC"; the value is also handed to the root node.
    ''' </summary>
    Public Property StaMod() As String
        Get
            Return staModSlv
        End Get
        Set(ByVal Value As String)
            staModSlv = Value
        End Set
    End Property

    Public Property PathLavoro() As String
        Get
            Return PthLavSlv
        End Get
        Set(ByVal Value As String)
            PthLavSlv = Value
        End Set
    End Property

    Public Property sctDirUte() As Glb.sctDirUte
        Get
            Return sctDirUteSlv
        End Get
        Set(ByVal Value As Glb.sctDirUte)
            sctDirUteSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is ignored, so the previous settings stay in place; sctAccDatRenvenixTls below
    ''' follows the same rule.
    ''' </summary>
    Public Property sctAccDat() As Glb.sctAccDat
        Get
            Return sctAccDatSlv
        End Get
        Set(ByVal Value As Glb.sctAccDat)
            If Not IsNothing(Value) Then
                sctAccDatSlv = Value
            End If
        End Set
    End Property

    Public Property sctAccDatRenvenixTls() As Glb.sctAccDat
        Get
            Return sctAccDatRenvenixTlsSlv
        End Get
        Set(ByVal Value As Glb.sctAccDat)
            If Not IsNothing(Value) Then
                sctAccDatRenvenixTlsSlv = Value
            End If
        End Set
    End Property

    Public Property NomTabPri() As String
        Get
            Return (NomTabPriSlv)
        End Get
        Set(ByVal Value As String)
            NomTabPriSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty or unchanged values are ignored, so assigning the same key twice does not reload. Any
    ''' new key clears the tree and rebuilds it through CreaAlbero.
    ''' </summary>
    Public Property Radice() As String
        Get
            Return (KeyRotSlv)
        End Get
        Set(ByVal Value As String)
            If Value <> "" Then
                If KeyRotSlv <> Value Then
                    KeyRotSlv = Value
                    Me.CreaAlbero()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Name of the node configuration table; CreaFiltroEstensione reads extensions from it, and
    ''' each node created here receives it.
    ''' </summary>
    Public Property NomTabCnfNod() As String
        Get
            Return (TabCnfNodSlv)
        End Get
        Set(ByVal Value As String)
            TabCnfNodSlv = Value
        End Set
    End Property

    ''' <summary>
    ''' The timer tick reads this flag: True fills the root with ConfiguraFigli, False with
    ''' VisualizzaFigli.
    ''' </summary>
    Public Property Configura() As Boolean
        Get
            Return (CnfSlv)
        End Get
        Set(ByVal Value As Boolean)
            CnfSlv = Value
        End Set
    End Property


    ''' <summary>
    ''' This method only clears the tree, shows the progress indicator and arms a 10 ms timer. The
    ''' actual load runs in tmrFilDat_Tick after the current message has been handled.
    ''' </summary>
    Public Sub CreaAlbero()
        'Rimuove l'albero dei nodi
        tvDat.Nodes.Clear()
        Panel1.Visible = False
        tbElaCor.Visible = True
        Me.Cursor = Cursors.WaitCursor
        tmrFilDat.Interval = 10
        tmrFilDat.Enabled = True
        Panel1.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the tree: a root from KeyRotSlv and NomTabPriSlv, children filled according to
    ''' CnfSlv, everything expanded, and finally the root selected.
    ''' </summary>
    Private Sub tmrFilDat_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFilDat.Tick
        Dim tmpnod As RENVENIXTreeNode
        Dim imgTree As ImageList
        Dim Scetl As RENVENIX.RENVENIXRisorse.ScegliRisorse
        tvDat.Visible = False
        tbElaCor.Visible = True
        ' Disabling the timer first makes the load run once per CreaAlbero call instead of
        ' repeating every 10 ms.
        tmrFilDat.Enabled = False
        tmrFilDat.Stop()
        ' The root gets KeyRotSlv as both key and text. Later methods read its connection data,
        ' Key and strNomTabRea through tvDat.Nodes(0).
        tmpnod = New RENVENIXTreeNode(KeyRotSlv, KeyRotSlv, NomTabPriSlv, sctAccDatSlv, sctAccDatRenvenixTlsSlv, sctAccDatSlv, TabCnfNodSlv, StaMod, "")
        tvDat.Nodes.Add(tmpnod)
        tvDat.ImageList = Nothing
        Scetl = New RENVENIX.RENVENIXRisorse.ScegliRisorse
        imgTree = New ImageList
        If Not CnfSlv Then
            tmpnod.VisualizzaFigli()
        Else
            tmpnod.ConfiguraFigli()
        End If
        tmpnod.ExpandAll()
        If StaMod = "MOD" Then
            ' In modifica si puo' mettere in lavoro o archiviare; i pulsanti nascono disabilitati.
            keyLav.Enabled = True
            keyFinLav.Enabled = True
            ' An empty PthLav skips the folder check; keyLav reports the missing path when it is
            ' pressed.
            If sctAccDat.PthLav <> "" Then
                Connetti()
                Try
                    ' Archive folder is \\ + NomFilSrv + PthLav + \ + root key; for example server
                    ' srv, PthLav \arch and key P1 give \\srv\arch\P1, so PthLav has to begin with
                    ' a backslash.
                    Dim newMensita As DirectoryInfo = New DirectoryInfo("\\" & sctAccDat.NomFilSrv & sctAccDat.PthLav & "\" & KeyRotSlv)
                    If Not newMensita.Exists Then
                        newMensita.Create()
                        ' Refresh rereads the directory state, so Exists reflects the Create call
                        ' rather than the value cached when the object was built.
                        newMensita.Refresh()
                        If newMensita.Exists Then
                            With New RENVENIXDialog.Dialog
                                .RENVENIXMsgBox("Creazione path di archiviazione avvenuta con successo in \\" & sctAccDat.NomFilSrv & sctAccDat.PthLav & "\" & KeyRotSlv, False, RENVENIXDialog.Dialog.StyPul.Msg_Information, True, " ", Nothing, False, Nothing)
                            End With
                        Else
                            With New RENVENIXDialog.Dialog
                                .RENVENIXMsgBox("Impossibile creare il path di archiviazione in \\" & sctAccDat.NomFilSrv & sctAccDat.PthLav & "\" & KeyRotSlv, False, RENVENIXDialog.Dialog.StyPul.Msg_Information, True, " ", Nothing, False, Nothing)
                            End With
                        End If
                    End If
                    newMensita = Nothing
                Catch eccetto As Exception
                    With New RENVENIXDialog.Dialog
                        .RENVENIXMsgBox(eccetto.Message, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                    End With
                Finally
                    ' Runs whether or not the folder step failed, closing the share opened by
                    ' Connetti.
                    Disconnetti()
                End Try
            End If

        End If

        ' Selecting the root raises BeforeSelect and NodeSelect for the rebuilt tree.
        tvDat.SelectedNode = tmpnod
        tbElaCor.Visible = False
        tvDat.Visible = True
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Appends a disabled, text-only item to MnuPad; it gets no click handler.
    ''' </summary>
    Public Sub AddMen_Cnf(ByVal MnuPad As System.Windows.Forms.MenuItem, ByVal Text As String)
        Dim mnuTmp As New MenuItem
        With mnuTmp
            .Text = Text
            .Enabled = False
        End With
        MnuPad.MenuItems.Add(mnuTmp)
    End Sub

    Private Sub tvDat_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvDat.AfterSelect
        ' The whole control is disabled while NodeSelect handlers run, so user input during their
        ' work is ignored; the node is expanded before they see it.
        Me.Enabled = False
        e.Node.Expand()
        Dim tmpnod As RENVENIXTreeNode = e.Node
        RaiseEvent NodeSelect(Me, e)
        Me.Enabled = True

    End Sub

    Private Sub tvDat_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvDat.BeforeSelect
        ' The node is expanded before handlers decide, so a handler that sets e.Cancel leaves it
        ' expanded but unselected.
        e.Node.Expand()
        Dim tmpnod As RENVENIXTreeNode = e.Node
        RaiseEvent BeforeSelect(Me, e)
    End Sub

    ''' <summary>
    ''' Connects to \\NomFilSrv\share\PEZZI with WNetAddConnection2 so the UNC file operations that
    ''' follow can reach the server; callers pair each call with Disconnetti.
    ''' </summary>
    Private Sub Connetti()
        Dim NR As New WNet.NETRESOURCE
        Dim UID As String
        Dim PW As String

        Try
            NR.lpRemoteName = "\\" & sctAccDat.NomFilSrv & "\share\PEZZI"
            UID = "<user>"
            PW = "<password>"
            NR.dwType = RESOURCETYPE_DISK
            ' Flags 0 means the connection is not remembered in the user profile; it lasts until
            ' it is cancelled or the session ends.
            Dim i As Integer = WNet.WNetAddConnection2(NR, PW, UID, 0)
            If i = 0 Then

            End If
        Catch eccetto As Exception
            MsgBox(eccetto.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the connection on the same remote name that Connetti opened.
    ''' </summary>
    Private Sub Disconnetti()
        Dim i As Integer = WNet.WNetCancelConnection2("\\" & sctAccDat.NomFilSrv & "\share\PEZZI", 0, RESOURCETYPE_DISK)
        If i = 0 Then
        End If

    End Sub

    ''' <summary>
    ''' Puts the part into work, only when its status is "Archiviato". Each file node is copied from
    ''' the archive folder to the local path found in tabpthlav and its file properties are stored.
    ''' The part then becomes "In Lavoro" with the user, the PC and the last local path, and
    ''' datmeslav/orameslav are stamped.
    ''' </summary>
    Private Sub keyLav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyLav.Click
        Dim erroreAvvenutoMenotre As Boolean
        Dim i As Integer
        Dim tmpnodRoo As RENVENIXTreeNode
        Dim nomDirWks As String
        Dim sorFil, desFil As String

        ' StatoLavoroPezzo reads sta for the root key; Nothing or any other value leads to the
        ' message at the end.
        If StatoLavoroPezzo() = "Archiviato" Then
            tmpnodRoo = CType(Me.tvDat.Nodes.Item(0), RENVENIXTreeNode)
            Try
                Dim tmpnod As RENVENIXTreeNode
                tmpnod = tmpnodRoo
                Connetti()
                'COSTRUISCO IL PERCORSO DA USARE PER COPIARE I PEZZI IN *****
                If tmpnodRoo.sctAccDat.PthLav = "" Then
                    With New RENVENIXDialog.Dialog
                        .RENVENIXMsgBox("Impossibile eseguire la messa in lavoro. Specificare il path di archiviazione nella tabella opzcnf.", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                    End With
                    keyFinLav.Enabled = False
                    keyLav.Enabled = False
                    Exit Sub
                End If

                nomDirWks = "\\" & tmpnodRoo.sctAccDat.NomFilSrv & tmpnodRoo.sctAccDat.PthLav & "\" & _
                        tmpnodRoo.Key
                ' ExpandAll makes every node visible, so NextVisibleNode walks the whole tree
                ' depth first, visiting descendants at every level and not only direct children.
                tvDat.ExpandAll()
                ' i counts visited nodes including the root, and tvDat.GetNodeCount(True) counts
                ' all nodes in the tree. For a root with 3 files the count is 4, and i goes 2, 3,
                ' 4, giving one pass per file.
                i = 1
                Do
                    tmpnod = tmpnod.NextVisibleNode
                    ' Nothing can only occur on the first pass here, when the root has no
                    ' descendants, meaning there are no attached files.
                    If IsNothing(tmpnod) Then
                        With New RENVENIXDialog.Dialog
                            .RENVENIXMsgBox("Impossibile mettere in lavoro un pezzo senza file allegati", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                        End With
                        Exit Sub
                    End If
                    i = i + 1
                    With New RENVENIXDialog.Dialog
                        ' The lookup uses the node's table, PC and user, so all nodes of the same
                        ' type share one local folder.
                        Dim pthLoc As String = PathLavoroLocale(tmpnod)
                        If pthLoc = "" Then
                            With New RENVENIXDialog.Dialog
                                .RENVENIXMsgBox("Specificare il percorso locale del file nella tabella tabpthlav", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                            End With
                            Exit Sub
                        End If
                        ' Source and destination both use Key + Estensione; for example, key A12
                        ' with .dwg copies \\srv\arch\P1\A12.dwg to C:\work\A12.dwg.
                        sorFil = nomDirWks & "\" & tmpnod.Key & tmpnod.Estensione
                        desFil = pthLoc & "\" & tmpnod.Key & tmpnod.Estensione
                        If .RENVENIXCopy(sorFil, desFil, tmpnod.Key, False) Then
                            AggiornaProprietàFile(tmpnod, desFil)
                            ' The working file path is kept on the node so that keyFinLav knows
                            ' where to copy back from.
                            tmpnod.pthLavoroAttuale = desFil
                            ' Here True means the last copy succeeded. A failed copy sets False
                            ' and leaves the loop, so the status is not changed, although files
                            ' copied earlier remain in the local folder.
                            erroreAvvenutoMenotre = True
                        Else
                            erroreAvvenutoMenotre = False
                            Exit Do
                        End If
                    End With
                Loop Until i = tvDat.GetNodeCount(True)
                If erroreAvvenutoMenotre Then
                    'MODIFICO LO STATO DEL PEZZO IN LAVORO
                    AggiornaStatoPezzo("In Lavoro", tmpnodRoo.sctAccDat.NomUte, tmpnodRoo.sctAccDat.NomPc, tmpnod.pthLavoroAttuale, True)
                    AggiornaDataOra(tmpnodRoo, "datmeslav", "orameslav")
                End If
            Catch eccetto As Exception
                With New RENVENIXDialog.Dialog
                    .RENVENIXMsgBox(eccetto.Message, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                End With
            Finally
                Disconnetti()
            End Try
        Else
            With New RENVENIXDialog.Dialog
                .RENVENIXMsgBox("Impossibile eseguire la messa in lavoro. Il file non è stato archiviato o si trova già in lavoro.", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Ends work, only when the status is "In Lavoro". Each file node is copied from its working
    ''' path back into the archive folder, and the working copy is deleted on success. The part
    ''' becomes "Archiviato", with finish date and time, only if every node succeeded.
    ''' </summary>
    Private Sub keyFinLav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keyFinLav.Click
        Dim erroreAvvenutoMenotre As Boolean
        Dim i As Integer
        Dim tmpnodRoo As RENVENIXTreeNode
        Dim tmpnod As RENVENIXTreeNode
        Dim nomDirWks As String
        Dim sorFil As String
        Dim desFil As String
        Dim tuttiArchiviati As Boolean = True


        If StatoLavoroPezzo() = "In Lavoro" Then
            Try
                tmpnodRoo = CType(Me.tvDat.Nodes.Item(0), RENVENIXTreeNode)
                nomDirWks = "\\" & tmpnodRoo.sctAccDat.NomFilSrv & tmpnodRoo.sctAccDat.PthLav & "\" & _
                            tmpnodRoo.Key
                Connetti()
                tvDat.ExpandAll()
                i = 1
                tmpnod = tmpnodRoo

                Do
                    tmpnod = tmpnod.NextVisibleNode
                    ' pthLavoroAttuale holds a full file path when keyLav set it in this session.
                    ' When it is empty, the tabpthlav folder is used and Key + Estensione is
                    ' appended.
                    sorFil = tmpnod.pthLavoroAttuale
                    If tmpnod.pthLavoroAttuale = "" Then
                        ' At this point the property holds a folder, not a file, until a
                        ' successful copy below overwrites it with the archive path.
                        tmpnod.pthLavoroAttuale = PathLavoroLocale(tmpnod)
                        If tmpnod.pthLavoroAttuale <> "" Then sorFil = tmpnod.pthLavoroAttuale & "\" & tmpnod.Key & tmpnod.Estensione
                    End If
                    i = i + 1
                    With New RENVENIXDialog.Dialog
                        desFil = nomDirWks & "\" & tmpnod.Key & tmpnod.Estensione
                        If sorFil <> "" Then
                            If .RENVENIXCopy(sorFil, desFil, tmpnod.Key, False) Then
                                AggiornaProprietàFile(tmpnod, desFil)
                                tmpnod.pthLavoroAttuale = desFil
                                erroreAvvenutoMenotre = True
                                ' The working copy is deleted only after its copy into the archive
                                ' has succeeded.
                                CancellaSorgente(sorFil)
                            Else
                                erroreAvvenutoMenotre = False
                                'se il file risulta qualche altro utente che sta lavorando lo stesso pezzo e lascio il file dove è
                                Dim newfolder As FileInfo = New FileInfo(sorFil)
                                If newfolder.Exists Then
                                    Exit Do
                                Else
                                    'se non esiste controllo che chi chiede di archiviare è chi ha messo in lavoro il pezzo, allora
                                    'propongo all'utente di lasciare il path invariato
                                    If tmpnodRoo.sctAccDat.NomUte = Me.UtentePezzo And tmpnodRoo.sctAccDat.NomPc = Me.NomeStazionePezzo Then
                                        With New RENVENIXDialog.Dialog
                                            If .RENVENIXMsgBox("Mantenere il file archiviato in " & nomDirWks & " ? ", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical _
                                            , True, "Fine lavoro", Nothing, False, Nothing) = System.Windows.Forms.DialogResult.OK Then
                                                'MANTIENI IL PATH ORIGINALE E APRI.
                                                AggiornaProprietàFile(tmpnod, nomDirWks & "\" & tmpnod.Key & tmpnod.Estensione)
                                                tmpnod.pthLavoroAttuale = nomDirWks & "\" & tmpnod.Key & tmpnod.Estensione
                                                erroreAvvenutoMenotre = True
                                            End If
                                        End With
                                    End If
                                End If
                            End If

                        Else
                            With New RENVENIXDialog.Dialog
                                .RENVENIXMsgBox("Specificare il percorso locale del file nella tabella tabpthlav", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                            End With
                            erroreAvvenutoMenotre = False
                        End If


                    End With
                    ' tuttiArchiviati latches False on any failed node, so a success on a later
                    ' node cannot hide an earlier failure.
                    If Not erroreAvvenutoMenotre Then tuttiArchiviati = False
                Loop Until i = tvDat.GetNodeCount(True)
                ' The status becomes "Archiviato" only when every node's step succeeded.
                If erroreAvvenutoMenotre AndAlso tuttiArchiviati Then
                    'MODIFICO LO STATO DEL PEZZO IN ARCHIVIATO
                    AggiornaStatoPezzo("Archiviato", tmpnodRoo.sctAccDat.NomUte, tmpnodRoo.sctAccDat.NomPc, tmpnod.pthLavoroAttuale, True)
                    AggiornaDataOra(tmpnodRoo, "datfinlav", "orafinlav")
                    ' Both buttons are enabled again after a complete archive.
                    keyLav.Enabled = True
                    keyFinLav.Enabled = True
                End If

            Catch eccetto As Exception
                With New RENVENIXDialog.Dialog
                    .RENVENIXMsgBox(eccetto.Message, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                End With
            Finally
                Disconnetti()
            End Try
        Else
            With New RENVENIXDialog.Dialog
                .RENVENIXMsgBox("Impossibile eseguire l'archiviazione del pezzo. Il file non è stato messo in lavoro.", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
            End With
            Me.keyFinLav.Enabled = True
            Me.keyLav.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Packs the file's name, path, creation, last-write and last-access date and time, and size
    ''' into one '*'-separated string such as "A12.dwg*C:\\w\\A12.dwg*...*2048  byte*". The string
    ''' is written to sctprofil of the row in strNomTabPri whose idkey equals the node's Text.
    ''' FileInfo.Length throws FileNotFoundException when pth does not exist.
    ''' </summary>
    Private Sub AggiornaProprietàFile(ByVal nodo As RENVENIXTreeNode, ByVal pth As String)

        Dim newfile As FileInfo = New FileInfo(pth)
        Dim strqry As String
        strqry = newfile.Name & "*" & pth & "*" & newfile.CreationTime.ToLongDateString & "*" & newfile.CreationTime.ToShortTimeString & "*" & newfile.LastWriteTime.ToLongDateString & "*" & newfile.LastWriteTime.ToShortTimeString & _
        "*" & newfile.LastAccessTime.ToLongDateString & "*" & newfile.LastAccessTime.ToShortTimeString & "*" & newfile.Length & "  byte*"
        ' Backslashes are doubled before the update, as AggiornaStatoPezzo does for pthgen; SqlStr
        ' then doubles single quotes.
        strqry = strqry.Replace("\", "\\")
        AggiornaRecord(nodo.Text, "sctprofil", strqry, nodo.strNomTabPri, nodo.sctAccDat)
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value like l'albero becomes l''albero inside the quoted literals
    ''' built below; Nothing is returned unchanged and concatenates as an empty string.
    ''' </summary>
    Private Shared Function SqlStr(ByVal valore As String) As String
        If valore Is Nothing Then
            Return valore
        End If
        Return valore.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs UPDATE "NomDb".tabella SET campo='valore' WHERE tabella.idkey='idkeynod'. It returns
    ''' True whenever no exception occurs, even if no row matched. Table and column names are
    ''' inserted exactly as given.
    ''' </summary>
    Private Function AggiornaRecord(ByVal idkeynod As String, ByVal campo As String, ByVal valore As String, ByVal tabella As String, ByVal accDat As Glb.sctAccDat) As Boolean
        Dim Wrap As Renvenix.Dat.DBWrapper
        Dim strCmm As String
        ' The provider comes from this control's sctAccDatSlv, while the connection string comes
        ' from the accDat argument.
        Wrap = Renvenix.Dat.DBWrapper.GetADONETWrapper(Me.sctAccDatSlv.DatPro)
        Wrap.ConnectionString = accDat.CnnStr
        Try

            strCmm = "UPDATE " & """" & accDat.NomDb & """" & "." & tabella & " SET " & campo & "=" & "'" & SqlStr(valore) & "' WHERE " & tabella & ".idkey=" & "'" & SqlStr(idkeynod) & "'"
            Wrap.ExecuteNonQuery(strCmm)
            AggiornaRecord = True
        Catch eccetto As Exception
            With New RENVENIXDialog.Dialog
                .RENVENIXMsgBox(eccetto.Message, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
            End With
            AggiornaRecord = False
        End Try
        ' Disconnect and Dispose run after both the success and the error path.
        Wrap.Disconnect()
        Wrap.Dispose()
    End Function


    ''' <summary>
    ''' A missing file is skipped; a failed delete throws to the caller's Catch.
    ''' </summary>
    Private Sub CancellaSorgente(ByVal path As String)
        Dim Sorg As FileInfo = New FileInfo(path)
        If Sorg.Exists Then
            Sorg.Delete()
        End If
    End Sub

    ''' <summary>
    ''' Writes sta, nomute, pthgen and nomsta on the root's row of strNomTabRea. When selezionaPadre
    ''' is True, the root is selected again afterwards.
    ''' </summary>
    Private Sub AggiornaStatoPezzo(ByVal stato As String, ByVal utente As String, ByVal stazione As String, ByVal path As String, Optional ByVal selezionaPadre As Boolean = True)
        Dim Wrap As Renvenix.Dat.DBWrapper
        Dim NewNod As RENVENIXTreeNode
        Dim tmpstr As String
        Try
            tmpstr = String.Empty
            NewNod = CType(Me.tvDat.Nodes(0), RENVENIXTreeNode)
            Wrap = Renvenix.Dat.DBWrapper.GetADONETWrapper(NewNod.sctAccDat.DatPro)
            If NewNod.sctAccDat.DatPro = "OLEDB" Then
                Wrap.ConnectionString = NewNod.sctAccDat.CnnStr & tmpstr
            Else
                Wrap.ConnectionString = NewNod.sctAccDat.CnnStr
            End If
            ' Backslashes in the path are doubled before the value goes into the statement,
            ' matching AggiornaProprietàFile.
            path = path.Replace("\", "\\")
            Try
                Wrap.ExecuteNonQuery("UPDATE " & """" & NewNod.sctAccDat.NomDb & """" & "." & NewNod.strNomTabRea & " SET sta='" & SqlStr(stato) & "', nomute='" & SqlStr(utente) & "', pthgen='" & SqlStr(path) & "', nomsta='" & SqlStr(stazione) & "' WHERE " & NewNod.strNomTabRea & ".idkey=" & "'" & SqlStr(NewNod.Key) & "'")
            Finally
                Wrap.Disconnect()
                Wrap.Dispose()
            End Try
            If selezionaPadre Then
                ' Clearing SelectedNode first makes the reassignment raise the selection events
                ' even when the root was already selected.
                Me.tvDat.SelectedNode = Nothing
                Me.tvDat.SelectedNode = NewNod
            End If
        Catch eccetto As Exception
            With New RENVENIXDialog.Dialog
                .RENVENIXMsgBox(eccetto.Message, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Aggiorna stato pezzo", Nothing, False, Nothing)
            End With
        End Try
    End Sub
    ''' <summary>
    ''' Stamps campoData and campoOra on the root's row of strNomTabRea and can reselect the root in
    ''' the same way as AggiornaStatoPezzo.
    ''' </summary>
    Private Sub AggiornaDataOra(ByVal nodpadtmp As RENVENIXTreeNode, ByVal campoData As String, ByVal campoOra As String, Optional ByVal valoreDat As String = "", Optional ByVal valoreOra As String = "", Optional ByVal selezionaPadre As Boolean = True)
        Dim Wrap As Renvenix.Dat.DBWrapper
        Dim tmpstr As String
        Try
            tmpstr = String.Empty
            Wrap = Renvenix.Dat.DBWrapper.GetADONETWrapper(nodpadtmp.sctAccDat.DatPro)
            If nodpadtmp.sctAccDat.DatPro = "OLEDB" Then
                Wrap.ConnectionString = nodpadtmp.sctAccDat.CnnStr & tmpstr
            Else
                Wrap.ConnectionString = nodpadtmp.sctAccDat.CnnStr
            End If
            ' Empty values default to now, formatted as long date and short time strings of the
            ' current culture.
            If valoreDat = "" Then
                valoreDat = Date.Now.ToLongDateString
            End If
            If valoreOra = "" Then
                valoreOra = Date.Now.ToShortTimeString
            End If
            Wrap.ExecuteNonQuery("UPDATE " & """" & nodpadtmp.sctAccDat.NomDb & """" & "." & nodpadtmp.strNomTabRea & " SET " & campoData & "=" & "'" & SqlStr(valoreDat) & "', " & campoOra & "='" & SqlStr(valoreOra) & "' WHERE " & nodpadtmp.strNomTabRea & ".idkey=" & "'" & SqlStr(nodpadtmp.Key) & "'")
            Wrap.Disconnect()
            Wrap.Dispose()
            If selezionaPadre Then
                Me.tvDat.SelectedNode = Nothing
                Me.tvDat.SelectedNode = nodpadtmp
            End If
        Catch eccetto As Exception
            With New RENVENIXDialog.Dialog
                .RENVENIXMsgBox(eccetto.Message, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Aggiorna stato pezzo", Nothing, False, Nothing)
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Returns nomute for the root key, or Nothing when no row matches; keyFinLav compares it with
    ''' the current user.
    ''' </summary>
    Private Function UtentePezzo() As String
        Dim Conn As Renvenix.Dat.DBWrapper
        Dim rdr As IDataReader
        Dim tmpstr As String = String.Empty
        Dim tmpret As String = Nothing
        Dim tmpNod As RENVENIXTreeNode = CType(Me.tvDat.Nodes(0), RENVENIXTreeNode)

        Conn = Renvenix.Dat.DBWrapper.GetADONETWrapper(tmpNod.sctAccDat.DatPro)
        If sctAccDatSlv.DatPro = "OLEDB" Then
            Conn.ConnectionString = Me.sctAccDat.CnnStr & tmpstr
        Else
            Conn.ConnectionString = tmpNod.sctAccDat.CnnStr
        End If

        rdr = Conn.ExecuteReader("SELECT idkey, nomute FROM " & """" & tmpNod.sctAccDat.NomDb & """" & "." & tmpNod.strNomTabRea & " WHERE (" & tmpNod.strNomTabRea & ".idkey =" & "'" & SqlStr(tmpNod.Key) & "')")

        If Not IsNothing(rdr) Then
            If rdr.Read() Then
                tmpret = rdr("nomute")
            End If
            rdr.Dispose()
        End If
        Conn.Disconnect()
        Conn.Dispose()
        Return tmpret
    End Function

    ''' <summary>
    ''' Returns nomsta for the root key, or Nothing when no row matches; keyFinLav compares it with
    ''' the current PC.
    ''' </summary>
    Private Function NomeStazionePezzo() As String
        Dim Conn As Renvenix.Dat.DBWrapper
        Dim rdr As IDataReader
        Dim tmpstr As String = String.Empty
        Dim tmpret As String = Nothing
        Dim tmpNod As RENVENIXTreeNode = CType(Me.tvDat.Nodes(0), RENVENIXTreeNode)

        Conn = Renvenix.Dat.DBWrapper.GetADONETWrapper(tmpNod.sctAccDat.DatPro)
        If sctAccDatSlv.DatPro = "OLEDB" Then
            Conn.ConnectionString = Me.sctAccDat.CnnStr & tmpstr
        Else
            Conn.ConnectionString = tmpNod.sctAccDat.CnnStr
        End If

        rdr = Conn.ExecuteReader("SELECT idkey, nomsta FROM " & """" & tmpNod.sctAccDat.NomDb & """" & "." & tmpNod.strNomTabRea & " WHERE (" & tmpNod.strNomTabRea & ".idkey =" & "'" & SqlStr(tmpNod.Key) & "')")

        If Not IsNothing(rdr) Then
            If rdr.Read() Then
                tmpret = rdr("nomsta")
            End If
            rdr.Dispose()
        End If
        Conn.Disconnect()
        Conn.Dispose()
        Return tmpret
    End Function

    ''' <summary>
    ''' Returns sta for the root key, or Nothing when no row matches. The buttons and the context
    ''' menu compare it with "Archiviato" and "In Lavoro".
    ''' </summary>
    Private Function StatoLavoroPezzo() As String
        Dim Conn As Renvenix.Dat.DBWrapper
        Dim rdr As IDataReader
        Dim tmpstr As String = String.Empty
        Dim tmpret As String = Nothing
        Dim tmpNod As RENVENIXTreeNode = CType(Me.tvDat.Nodes(0), RENVENIXTreeNode)

        Conn = Renvenix.Dat.DBWrapper.GetADONETWrapper(tmpNod.sctAccDat.DatPro)
        If sctAccDatSlv.DatPro = "OLEDB" Then
            Conn.ConnectionString = Me.sctAccDat.CnnStr & tmpstr
        Else
            Conn.ConnectionString = tmpNod.sctAccDat.CnnStr
        End If

        rdr = Conn.ExecuteReader("SELECT idkey, sta FROM " & """" & tmpNod.sctAccDat.NomDb & """" & "." & tmpNod.strNomTabRea & " WHERE (" & tmpNod.strNomTabRea & ".idkey =" & "'" & SqlStr(tmpNod.Key) & "')")

        If Not IsNothing(rdr) Then
            If rdr.Read() Then
                tmpret = rdr("sta")
            End If
            rdr.Dispose()
        End If
        Conn.Disconnect()
        Conn.Dispose()
        Return tmpret
    End Function

    ''' <summary>
    ''' Looks up pthloc in tabpthlav for the node's strNomTabPri, PC and user; the first matching
    ''' row wins. Nothing is returned when there is no row, and callers' comparisons with "" treat
    ''' that as empty, since Nothing equals "" in VB string comparison.
    ''' </summary>
    Private Function PathLavoroLocale(ByVal nodtmp As RENVENIXTreeNode) As String
        'cerca il path di lavoro in tabella tabpthlav
        Dim Conn As Renvenix.Dat.DBWrapper
        Dim rdr As IDataReader
        Dim tmpstr As String = String.Empty
        Dim tmpret As String = Nothing

        Conn = Renvenix.Dat.DBWrapper.GetADONETWrapper(nodtmp.sctAccDat.DatPro)
        If nodtmp.sctAccDat.DatPro = "OLEDB" Then
            Conn.ConnectionString = nodtmp.sctAccDat.CnnStr & tmpstr
        Else
            Conn.ConnectionString = nodtmp.sctAccDat.CnnStr
        End If

        rdr = Conn.ExecuteReader("SELECT * FROM " & """" & nodtmp.sctAccDat.NomDb & """" & ".tabpthlav WHERE (tabpthlav.rifnod =" & "'" & _
        SqlStr(nodtmp.strNomTabPri) & "')AND tabpthlav.nomsta =" & "'" & SqlStr(nodtmp.sctAccDat.NomPc) & "'" & _
        " AND tabpthlav.nomute =" & "'" & SqlStr(nodtmp.sctAccDat.NomUte) & "'")

        If Not IsNothing(rdr) Then
            If rdr.Read() Then
                tmpret = rdr("pthloc")
            End If
            rdr.Dispose()
        End If
        Conn.Disconnect()
        Conn.Dispose()
        Return tmpret
    End Function


    ''' <summary>
    ''' On right-click, builds and shows the context menu. The child types allowed under the
    ''' selected node's TipoNodo come from tabgstnod.riffig and fill both mnuAll and mnuCol, with
    ''' each item wired to mnuClick.
    ''' </summary>
    Private Sub tvDat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvDat.MouseUp
        Dim MyRdServ As Renvenix.Dat.DBWrapper
        Dim rdr As IDataReader
        Dim nodcor As RENVENIXTreeNode
        If e.Button <> MouseButtons.Right Then
            Exit Sub
        End If
        ' Nodes in "NEW" or "NEWARC" mode get no menu.
        If StaMod = "NEW" Or StaMod = "NEWARC" Then
            Exit Sub
        End If
        If Me.tvDat.SelectedNode.Text = "" Then
            Exit Sub
        End If
        nodcor = Me.tvDat.SelectedNode
        MyRdServ = Nothing
        With nodcor
            ' A failed connection ends the handler without a message.
            If Not NADDB.Functions.Connetti(.sctAccDatGen, MyRdServ, False) Then

                Exit Sub
            End If
            rdr = MyRdServ.ExecuteReader("SELECT tabgstnod.riffig FROM " & """" & .sctAccDat.NomDb & """" & ".tabgstnod WHERE tabgstnod.rifpad =" & "'" & SqlStr(.TipoNodo) & "'")
        End With

        If IsNothing(rdr) Then
            NADDB.Functions.Disconnetti(MyRdServ)
            Exit Sub
        End If
        mnuAll.MenuItems.Clear()
        mnuCol.MenuItems.Clear()
        Do While rdr.Read
            If Not IsDBNull(rdr("riffig")) Then
                ' The item text is the child type; mnuClick reads it back from the sender's Text.
                mnuAll.MenuItems.Add(CStr(rdr("riffig")), New EventHandler(AddressOf mnuClick))
                mnuCol.MenuItems.Add(CStr(rdr("riffig")), New EventHandler(AddressOf mnuClick))
            End If
        Loop

        ' The menu is cleared and refilled on every right-click, so the three items appear once
        ' each.
        cmNod.MenuItems.Clear()
        cmNod.MenuItems.Add(mnuAll)
        cmNod.MenuItems.Add(mnuCol)
        cmNod.MenuItems.Add(mnuEli)

        ' Delete is offered only for leaves; a node with any descendants cannot be removed here.
        If nodcor.GetNodeCount(True) > 0 Then
            mnuEli.Enabled = False
        Else
            mnuEli.Enabled = True
        End If

        ' Attaching and deleting need status "Archiviato"; otherwise all three items are disabled.
        ' In the "Archiviato" branch, mnuEli keeps the leaf rule set above.
        If StatoLavoroPezzo() <> "Archiviato" Then
            mnuAll.Enabled = False
            mnuCol.Enabled = False
            mnuEli.Enabled = False
        Else
            mnuAll.Enabled = True
            mnuCol.Enabled = True
        End If
        Me.cmNod.Show(Me.tvDat, New Point(e.X, e.Y))
        rdr.Close()
        rdr.Dispose()
        NADDB.Functions.Disconnetti(MyRdServ)
    End Sub

    ''' <summary>
    ''' Reads the row of NomTabCnfNod whose nomtab equals the chosen child type. Its est column sets
    ''' the open dialog filter; for example, type Disegno with est .dwg gives "Disegno (.dwg) |
    ''' *.dwg". Its dbrif column, or the RenvenixTls database name when dbrif is absent, goes to
    ''' nomDbSlv.
    ''' </summary>
    Private Sub CreaFiltroEstensione(ByVal TipoFiglio As String)
        'connessione al DB su sql->def
        Dim MyRdServ As Renvenix.Dat.DBWrapper
        Dim nodcor As RENVENIXTreeNode = Me.tvDat.SelectedNode

        MyRdServ = Nothing
        NADDB.Functions.Connetti(nodcor.sctAccDatGen, MyRdServ, False)

        Dim c As IDataReader = MyRdServ.ExecuteReader("SELECT * FROM " & """" & nodcor.sctAccDat.NomDb & """" & "." & NomTabCnfNod & " WHERE (" & NomTabCnfNod & ".nomtab =" & "'" & SqlStr(TipoFiglio) & "')")
        If IsNothing(c) Then
            NADDB.Functions.Disconnetti(MyRdServ)
            Exit Sub
        End If
        Dim rigaTrovata As Boolean = c.Read
        ' When no row matches or est is null, the filter from the previous call stays in effect.
        If rigaTrovata Then
            If Not IsDBNull(c("est")) Then
                filDiaAll.Filter = TipoFiglio & " (" & CStr(c("est")) & ") " & "| *" & CStr(c("est"))
            End If

        End If
        tipFigSlv = TipoFiglio
        ' rigaTrovata prevents reading dbrif from a reader whose Read returned False.
        If rigaTrovata AndAlso Not IsDBNull(c("dbrif")) Then
            nomDbSlv = CStr(c("dbrif"))
        Else
            nomDbSlv = nodcor.sctAccDatRenvenixTls.NomDb
        End If

        c.Dispose()

        'chiudo la connessione del database
        NADDB.Functions.Disconnetti(MyRdServ)
    End Sub

    ''' <summary>
    ''' Returns True when a row with this idkey exists in the table named by the node's TipoNodo; a
    ''' failed connection returns False, the same as not found.
    ''' </summary>
    Private Function ControllaEsistenzaidkey(ByVal Idkey As String, ByVal nodTmp As RENVENIXTreeNode) As Boolean
        Dim MyRdServ As Renvenix.Dat.DBWrapper
        Dim res As Boolean = False
        MyRdServ = Nothing
        If Not NADDB.Functions.Connetti(nodTmp.sctAccDat, MyRdServ, False) Then
            Return False
        End If
        Dim c As IDataReader = MyRdServ.ExecuteReader("SELECT idkey FROM " & """" & nodTmp.sctAccDat.NomDb & """" & "." & nodTmp.TipoNodo & " WHERE (" & nodTmp.TipoNodo & ".idkey =" & "'" & SqlStr(Idkey) & "')")
        If Not IsNothing(c) Then
            res = c.Read
        End If
        c.Close()
        c.Dispose()
        NADDB.Functions.Disconnetti(MyRdServ)
        Return res

    End Function

    ''' <summary>
    ''' Attaches a file. The picked file's name without its extension becomes the new child's key,
    ''' and the child is added under the selected node with StaMod "NEW". If that key is new,
    ''' AggiungiNuovoNodo is raised, the file is copied straight into the archive folder and the
    ''' part is marked "Archiviato". The tree is then rebuilt.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The dialog filter, tipFigSlv and nomDbSlv come from the child type chosen.
        Me.CreaFiltroEstensione(CType(sender, MenuItem).Text)
        filDiaAll.CheckFileExists = True
        If filDiaAll.ShowDialog() = DialogResult.OK Then
            Dim tmpnod As RENVENIXTreeNode
            Dim nodcor As RENVENIXTreeNode = Me.tvDat.SelectedNode
            Dim FilNam As String
            Dim nomNode As String

            ' FilNam is the text after the last backslash and nomNode the text before the last
            ' dot; for example C:\in\A12.v2.dwg gives A12.v2.dwg and A12.v2.
            FilNam = Mid(filDiaAll.FileName, InStrRev(filDiaAll.FileName, "\") + 1)
            nomNode = Mid(FilNam, 1, InStrRev(FilNam, ".") - 1)

            tmpnod = New RENVENIXTreeNode(nodcor.Key, nomNode, tipFigSlv, sctAccDatSlv, sctAccDatRenvenixTlsSlv, sctAccDatSlv, TabCnfNodSlv, "NEW", "")

            nodcor.Nodes.Add(tmpnod)
            nodcor.Expand()
            Me.tvDat.SelectedNode = tmpnod

            ' If the key already exists, the node is still added to the tree but only a message is
            ' shown; the rebuild below drops it.
            If Not Me.ControllaEsistenzaidkey(nomNode, tmpnod) Then
                RaiseEvent AggiungiNuovoNodo(tmpnod)
                'METTO IN LAVORO IL PEZZO
                Me.SaltaAggiuntaSingolo = True
                With New RENVENIXDialog.Dialog
                    Dim tmpnodRoo As RENVENIXTreeNode = CType(Me.tvDat.Nodes.Item(0), RENVENIXTreeNode)
                    'COSTRUISCO IL PERCORSO DA USARE PER COPIARE I PEZZI IN *****
                    If tmpnodRoo.sctAccDat.PthLav = "" Then
                        With New RENVENIXDialog.Dialog
                            .RENVENIXMsgBox("Impossibile eseguire la messa in lavoro. Specificare il path di archiviazione nella tabella opzcnf.", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                        End With
                        keyFinLav.Enabled = False
                        keyLav.Enabled = False
                        ' This Exit Sub skips the rebuild, so the unsaved child remains in the
                        ' tree.
                        Exit Sub
                    End If

                    Dim nomDirWks As String = "\\" & tmpnodRoo.sctAccDat.NomFilSrv & tmpnodRoo.sctAccDat.PthLav & "\" & _
                            tmpnodRoo.Key
                    Connetti()
                    Dim sorFil, desFil As String
                    sorFil = filDiaAll.FileName
                    ' The archive copy keeps the original file name, extension included, under the
                    ' root's archive folder.
                    desFil = nomDirWks & "\" & FilNam
                    Dim copiaRiuscita As Boolean
                    With New RENVENIXDialog.Dialog
                        copiaRiuscita = .RENVENIXCopy(sorFil, desFil, nomNode, False)
                    End With
                    If copiaRiuscita Then
                        tmpnod.pthLavoroAttuale = desFil
                        AggiornaProprietàFile(tmpnod, tmpnod.pthLavoroAttuale)
                        'MODIFICO LO STATO DEL PEZZO IN ARCHIVIATO
                        AggiornaStatoPezzo("Archiviato", tmpnodRoo.sctAccDat.NomUte, tmpnodRoo.sctAccDat.NomPc, nomDirWks, False)
                        AggiornaDataOra(tmpnodRoo, "datfinlav", "orafinlav")
                    End If
                    Me.SaltaAggiuntaSingolo = False
                    Disconnetti()
                End With
            Else
                With New RENVENIXDialog.Dialog
                    .RENVENIXMsgBox("Il nodo " & nomNode & " è già stato allegato.", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione !", Nothing, False, Nothing)
                End With
            End If

            ' CreaAlbero discards this node together with the rest of the tree and reloads
            ' everything from the database.
            tmpnod.StaMod = "MOD"
            Me.CreaAlbero()
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected leaf "DEL", then reselects it so NodeSelect handlers see the new state,
    ''' and raises EliminaNodo; the node is not removed from tvDat here.
    ''' </summary>
    Private Sub MenuElimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEli.Click
        Dim nodcor As RENVENIXTreeNode = Me.tvDat.SelectedNode
        nodcor.StaMod = "DEL"
        Me.tvDat.ExpandAll()
        Me.tvDat.SelectedNode = Nothing
        Me.tvDat.SelectedNode = nodcor
        RaiseEvent EliminaNodo(nodcor)
    End Sub

End Class
End Namespace
