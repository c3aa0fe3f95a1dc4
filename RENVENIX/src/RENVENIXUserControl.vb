' A base user control holding the shared data-access, directory, form and parameter structures,
' exposed as properties whose setters mostly raise a matching protected event so derived controls
' can react. Assigning sctParCmp starts a reload: loadSctFrmGstEdi passes the current field values
' to clsLoaSctDat, then reassigns the results through their properties. The loader reads
' sctAccDat, sctAccDatRenvenixTls, sctFrm and staMod, so these should be set before sctParCmp.
Imports RENVENIX.Glb

Namespace BrasaRel
Partial Public Class RENVENIXUserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "DICHIARAZIONI PRIVATE"
    Protected sctFrmSlv As RENVENIX.Glb.sctFrmGstEdi
    Protected sctDirUteSlv As RENVENIX.Glb.sctDirUte
    Protected sctAccDatSlv As RENVENIX.Glb.sctAccDat
    Protected sctAccDatEleSlv As RENVENIX.Glb.sctAccDat
    Protected sctAccDatSinSlv As RENVENIX.Glb.sctAccDat
    Protected sctAccDatRenvenixTlsSlv As RENVENIX.Glb.sctAccDat
    Private sctParCmpSlv As RENVENIX.Glb.sctParCmp
    Protected staModSlv As String

    ''' <summary>
    ''' Each event is raised only by its property setter, including the reassignments inside
    ''' loadSctFrmGstEdi.
    ''' </summary>
    Protected Event sctFrmGstEdiChanged()
    Protected Event sctAccDatChanged()
    Protected Event sctAccDatRenvenixTlsChanged()
    Protected Event sctAccDatEleChanged()
    Protected Event sctAccDatSinChanged()

#End Region


#Region "PROPRIETA'"

    Public Property sctParCmp() As RENVENIX.Glb.sctParCmp
        Get
            Return sctParCmpSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctParCmp)
            sctParCmpSlv = Value
            ' This setter raises no event of its own. The reload reads dbRif from the value just
            ' stored and ends by raising the Ele, Sin and Frm change events.
            loadSctFrmGstEdi(sctParCmp.dbRif)
        End Set
    End Property

    Public Property sctAccDat() As RENVENIX.Glb.sctAccDat
        Get
            'sctFrmSlv --> Classe che contiene tutti i record dello sviluppo
            Return sctAccDatSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctAccDat)
            sctAccDatSlv = Value
            RaiseEvent sctAccDatChanged()
        End Set
    End Property
    Public Property sctAccDatEle() As RENVENIX.Glb.sctAccDat
        Get
            'sctFrmSlv --> Classe che contiene tutti i record dello sviluppo
            Return sctAccDatEleSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctAccDat)
            sctAccDatEleSlv = Value
            RaiseEvent sctAccDatEleChanged()
        End Set
    End Property
    Public Property sctAccDatSin() As RENVENIX.Glb.sctAccDat
        Get
            'sctFrmSlv --> Classe che contiene tutti i record dello sviluppo
            Return sctAccDatSinSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctAccDat)
            sctAccDatSinSlv = Value
            RaiseEvent sctAccDatSinChanged()
        End Set
    End Property
    Public Property sctAccDatRenvenixTls() As RENVENIX.Glb.sctAccDat
        Get
            'sctFrmSlv --> Classe che contiene tutti i record dello sviluppo
            Return sctAccDatRenvenixTlsSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctAccDat)
            sctAccDatRenvenixTlsSlv = Value
            RaiseEvent sctAccDatRenvenixTlsChanged()
        End Set

    End Property
    Public Property sctDirUte() As RENVENIX.Glb.sctDirUte
        Get
            Return sctDirUteSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctDirUte)
            ' No event here. Unlike most of the other setters, changing the directory structure
            ' does not notify derived controls.
            sctDirUteSlv = Value
        End Set
    End Property
    Public Property sctFrm() As RENVENIX.Glb.sctFrmGstEdi
        Get
            Return sctFrmSlv
        End Get
        Set(ByVal Value As RENVENIX.Glb.sctFrmGstEdi)
            sctFrmSlv = Value
            RaiseEvent sctFrmGstEdiChanged()
        End Set
    End Property

    Public Property staMod() As String
        Get
            Return staModSlv
        End Get
        Set(ByVal Value As String)
            ' No event either. staMod is read by loadSctFrmGstEdi and passed only to the Ele
            ' loader.
            staModSlv = Value
        End Set
    End Property

#End Region


    Protected Function loadSctFrmGstEdi(ByVal nomdb As String) As Boolean
        Dim obj As New clsLoaSctDat
        ' The structure built here is a temporary input shared by both loaders below. It is never
        ' stored in sctAccDatSlv.
        Dim sctAccDatNew As RENVENIX.Glb.sctAccDat = obj.loadSctAccDat(sctAccDatSlv, sctAccDatRenvenixTlsSlv, nomdb)
        ' The loaders receive the current form structure and work on this local. The result is
        ' published only at the end through sctFrm.
        Dim sctFrmNew As RENVENIX.Glb.sctFrmGstEdi = sctFrmSlv

        obj.loadSctFrmGstEdiEle(sctAccDatNew, sctAccDatEleSlv, sctAccDatRenvenixTlsSlv, sctFrmNew, sctParCmpSlv, staModSlv)
        ' Assigning the field back to its own property raises sctAccDatEleChanged for whatever
        ' value the field now holds.
        sctAccDatEle = sctAccDatEleSlv
        obj.loadSctFrmGstEdiSin(sctAccDatNew, sctAccDatSinSlv, sctAccDatRenvenixTlsSlv, sctFrmNew, sctParCmpSlv)
        sctAccDatSin = sctAccDatSinSlv
        ' Raises sctFrmGstEdiChanged last, so handlers run after both the Ele and Sin updates.
        sctFrm = sctFrmNew
    End Function
End Class
End Namespace
