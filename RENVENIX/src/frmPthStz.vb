' Shows a tree of network stations for the user to pick from. On load it walks the WinNT directory
' provider, adding a node for each domain and, under it, a node for each computer account found
' there. Each computer name is resolved through DNS, and the result picks its icon. The selected
' node's text is exposed through selectedStz. The OK button only warns when nothing is selected,
' and Cancel closes the form.
Imports System.Runtime.InteropServices

Public Class frmPthStz

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere del codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#Region "Declarations"

    Const ERROR_SUCCESS As Integer = 0
    Const ERROR_MORE_DATA As Integer = 234
    Const SV_TYPE_SERVER As Long = &H2
    Const SIZE_SI_101 As Integer = 24

    ''' <summary>
    ''' Auto lets the runtime choose ANSI or Unicode marshalling for the two string arguments.
    ''' </summary>
    Declare Auto Function NetServerEnum Lib "netapi32.dll" ( _
        ByVal servername As String, _
        ByVal level As Long, _
        ByRef buffer As Long, _
        ByVal prefmaxlen As Long, _
        ByRef entriesread As Long, _
        ByRef totalentries As Long, _
        ByVal servertype As Long, _
        ByVal domain As String, _
        ByRef resumehandle As Long _
    ) As Long

    Private Declare Function NetApiBufferFree Lib "netapi32.dll" ( _
        ByVal BufPtr As Object _
    ) As Long

    Private Declare Sub RtlMoveMemory Lib "KERNEL32" ( _
        ByVal hpvDest As Object, _
        ByVal hpvSource As Long, _
        ByVal cbCopy As Long _
    )

    Private Declare Function lstrcpyW Lib "KERNEL32" ( _
        ByVal lpszDest As String, _
        ByVal lpszSrc As Long _
    ) As Long

    ''' <summary>
    ''' Lays out the six members of a netapi32 level-101 server record, with the name and comment
    ''' pointers held as integers rather than strings.
    ''' </summary>
    Structure SERVER_INFO_101
        Dim dwPlatformId As Long
        Dim lpszServerName As Long
        Dim dwVersionMajor As Long
        Dim dwVersionMinor As Long
        Dim dwType As Long
        Dim lpszComment As Long
    End Structure

#End Region

    ''' <summary>
    ''' Returns the text of whichever node is selected, domain or computer alike, so the value alone
    ''' does not tell the two apart; returns an empty string when nothing is selected.
    ''' </summary>
    Public ReadOnly Property selectedStz() As String
        Get
            If Not IsNothing(tv.SelectedNode) Then
                Return tv.SelectedNode.Text()
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Private Sub frmPthStz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Root As New DirectoryServices.DirectoryEntry : Dim objTcp As New Net.Sockets.TcpClient
        Dim renvenixRsr As New RENVENIX.RENVENIXRisorse.ScegliRisorse
        Dim currentDom As DirectoryServices.DirectoryEntry
        Dim tr As TreeNode
        Dim dom As TreeNode

        ' The image indices used below (26 for domains, 74 and 75 for computers) are positions in
        ' this ImageList, so reordering its images changes the icons.
        tv.ImageList = il

        Try
            Root.Path = "WinNT:"
            ' Children of the WinNT: root whose schema class is not Domain get no node, but they
            ' are still disposed at the end of each pass.
            For Each currentDom In Root.Children
                tr = New TreeNode(currentDom.Name)
                Select Case currentDom.SchemaClassName
                    Case "Domain"
                        dom = New TreeNode(currentDom.Name)
                        tv.Nodes.AddRange(New TreeNode() {dom})
                        dom.ImageIndex = 26
                        dom.SelectedImageIndex = 26
                        Dim NetEntry As New DirectoryServices.DirectoryEntry
                        NetEntry.Path = "WinNT://" & currentDom.Name
                        Dim currentResource As DirectoryServices.DirectoryEntry
                        Dim comp As TreeNode
                        ' Only Computer entries under a domain become nodes; entries of any other
                        ' schema class are enumerated and disposed without one.
                        For Each currentResource In NetEntry.Children
                            comp = New TreeNode(currentResource.Name)
                            Select Case currentResource.SchemaClassName
                                Case "Computer"
                                    Dim sBuffer As String = Space(32)
                                    Dim sIP As String : sIP = GetIp(comp.Text)
                                    Dim dwAddress As UInt32
                                    Dim lngPort As Short
                                    ' An empty string from GetIp means DNS gave no address. The
                                    ' icon follows the DNS result alone: 74 when an address came
                                    ' back, 75 when not.
                                    If sIP <> "" Then
                                        dwAddress = convertIPtoLOng(sIP)
                                        Dim lngFile As Integer = IcmpCreateFile
                                        pIPo.TTL = 25
                                        lngPort = 2700
                                        IcmpSendEcho(lngFile, dwAddress, sBuffer, Len(sBuffer), pIPo, pIPe, Len(pIPe) + 8, lngPort)
                                        IcmpCloseHandle(lngFile)
                                        comp.ImageIndex = 74
                                        comp.SelectedImageIndex = 74
                                    Else
                                        comp.ImageIndex = 75
                                        comp.SelectedImageIndex = 75
                                    End If
                                    dom.Nodes.Add(comp)
                            End Select
                            ' Each entry is disposed as soon as its node has been built, rather
                            ' than when the whole walk ends.
                            currentResource.Dispose()
                        Next
                        NetEntry.Dispose()
                End Select
                currentDom.Dispose()
            Next
            tv.ExpandAll()
        Catch ex As Exception
            MsgBox("Error While Reading Directories")
        Finally
            objTcp.Close()
            Root.Dispose()
            Root = Nothing
        End Try

    End Sub


    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect

        ' Forces an immediate repaint of the tree after each selection change.
        tv.Refresh()

    End Sub

    Private Sub keyOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOk.Click

        ' The handler only shows a warning when no node is selected; with a selection it neither
        ' closes the form nor sets a result.
        If IsNothing(tv.SelectedNode) Then
            Dim msg As New RENVENIX.RENVENIXDialog.Dialog
            msg.RENVENIXMsgBox("Selezionare una stazione.", False, RENVENIX.RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
        End If

    End Sub

    Private Sub keyCan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyCan.Click
        Me.Close()
    End Sub

#Region "Function and Sub and Con"
    ''' <summary>
    ''' Resolves a host name and returns the first address in the list DNS gives back, which may be
    ''' IPv4 or IPv6 depending on the resolver's order.
    ''' </summary>
    Private Function GetIp(ByVal nomepc As String) As String

        Try

            Dim ipstr As String = Net.Dns.GetHostEntry(nomepc).AddressList(0).ToString
            Return ipstr

        Catch ex As Exception

            Select Case ex.Message
                Case "Host sconosciuto" 'OPPURE Unable to resolve local host
                    Return String.Empty

                Case Else

            End Select

        End Try

        Return String.Empty

    End Function
#End Region

End Class
