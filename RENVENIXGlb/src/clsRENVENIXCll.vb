''' <summary>
''' Value type, so assigning an instance to another variable copies every field, and a property set
''' on the copy leaves the original unchanged.
''' </summary>
Public Structure sctAccDat
    Dim DatPro As String
    Public DatUpdSlv As String
    Public Property DatUpd() As String
        Get
            Return DatUpdSlv
        End Get
        Set(ByVal Val As String)
            DatUpdSlv = Val
        End Set
    End Property
    Dim PthLav As String
    Dim CnnStrSlv As String
    Public Property CnnStr() As String
        Get
            Return CnnStrSlv
        End Get
        Set(ByVal Val As String)
            ' The result depends on DatPro, NomUte and PasUte as they are when CnnStr is assigned,
            ' so set those first; changing them later does not rebuild the stored string. The
            ' "OLEDB" comparison is case-sensitive.
            If DatPro = "OLEDB" Then
                CnnStrSlv = Val
            Else
                ' An unset NomUte (Nothing) also counts as "" here. Val is joined directly with no
                ' separator, so the caller supplies any trailing ";". For example, Val "Server=s;"
                ' with NomUte "u" and PasUte "p" gives "Server=s;User=u;Password=p".
                If NomUte <> "" Then
                    CnnStrSlv = Val & "User=" & NomUte & ";Password=" & PasUte
                Else
                    CnnStrSlv = Val
                End If
            End If
        End Set
    End Property
    Dim NomPrg As String
    Dim NomDb As String
    Dim NomTabOpzCnf As String
    Dim NomSqlSrv As String
    Dim NomFilSrv As String
    Dim NomUte As String
    Dim PasUte As String
    Dim NomPc As String
    Dim RifAzi As Integer
    Dim NomAzi As String
    Dim AziGlo As Boolean
    Dim CnnStrWebSrvSlv As String
    Public ReadOnly Property CnnStrWebSrv() As String
        Get
            ' Rebuilt from the four web-server fields on every read; SetCnnStrWebSrv
            ' stores its values in those fields.
            CnnStrWebSrvSlv = "Host=" & NomWebSrv & ";Database=" & NomDbWebSrv & ";User=" & NomUteWebSrv & ";Password=" & PasUteWebSrv
            Return CnnStrWebSrvSlv
        End Get
    End Property
    ''' <summary>
    ''' Stores the four values in the fields and then returns the string the property builds from
    ''' them, so later reads of CnnStrWebSrv match this result until those fields change.
    ''' </summary>
    Public Function SetCnnStrWebSrv(ByVal NomWebSrvTmp As String, ByVal NomDbTmp As String, ByVal NomUteTmp As String, ByVal PasUteTmp As String) As String
        NomWebSrv = NomWebSrvTmp
        NomDbWebSrv = NomDbTmp
        NomUteWebSrv = NomUteTmp
        PasUteWebSrv = PasUteTmp
        Return CnnStrWebSrv
    End Function
    Dim NomWebSrv As String
    Dim NomDbWebSrv As String
    Dim NomUteWebSrv As String
    Dim PasUteWebSrv As String
    Dim Dis As Boolean
End Structure
Public Structure sctFrmGstEdi
	Dim strSqlSinSlv As String
	Public Property strSqlSin() As String
		Get
			Return strSqlSinSlv
		End Get
		Set(ByVal Val As String)
			strSqlSinSlv = Val
		End Set
	End Property
	Dim strSqlEleSlv As String
	Public Property strSqlEle() As String
		Get
			Return strSqlEleSlv
		End Get
		Set(ByVal Val As String)
			strSqlEleSlv = Val
		End Set
	End Property
	Dim strSqlWhr As String
	Dim strSqlSum As String
	Dim strSqlWhrResSlv As String
	Public Property strSqlWhrRes() As String
		Get
			Return strSqlWhrResSlv
		End Get
		Set(ByVal Val As String)
			strSqlWhrResSlv = Val
		End Set
	End Property
	Dim strSqlResSlv As String
	Public Property strSqlRes() As String
		Get
			Return strSqlResSlv
		End Get
		Set(ByVal Val As String)
			' Nothing also fails this test. An empty or unset value becomes the condition
			' "true=true", which holds for every row, so a WHERE clause can use the value without
			' special-casing. Before the first assignment the field is still Nothing.
			If Val <> "" Then
				strSqlResSlv = Val
			Else
				strSqlResSlv = "true=true"
			End If
		End Set
	End Property
	Dim strKeySel As String
	Dim strKeyRecCloSel As String
	Dim strNomTabGen As String
	Dim strNomTabGenEle As String
	Dim strNomTabGenSin As String
	Dim strNomTabReaSin As String
	Dim strNomTabReaEle As String
	Dim dbRifEle As String
	Dim dbRifSin As String
	Dim titFrmSin As String
	Dim titFrmEle As String
	Dim strNomGstSin As String
	Dim strNomTabCnfCmpEle As String
	Dim strNomTabCnfCmpSin As String
	Dim visTreDat As Boolean
	Dim strNomTabCnfNod As String
	Dim reaOnl As Boolean
	Dim cnfFrm As Boolean
	Dim pthLav As String
	Dim strNomCmpRifPad As String
	Dim strNomTabStr() As String
	Dim strOpzCnf As String
	Dim VisDatUpd As Boolean

End Structure
''' <summary>
''' Holds a group name and Boolean flags, all False in a new instance until they are set.
''' </summary>
Public Structure sctDirUte
	Dim Grp As String
	Dim Rea As Boolean
	Dim Wri As Boolean
	Dim Del As Boolean
	Dim NewIns As Boolean
    Dim AdmLoc As Boolean
    Dim AdmSui As Boolean
	Dim AdmUte As Boolean
	Dim AdmPrg As Boolean
End Structure
Public Structure sctParCmp
	Dim strNomTabGen As String
	Dim dbRif As String
End Structure
Public Class MineTo
End Class
