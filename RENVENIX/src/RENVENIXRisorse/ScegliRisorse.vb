Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Namespace RENVENIXRisorse
Public Class ScegliRisorse
    Private numPngSlv As Integer
    ''' <summary>
    ''' imposta la grafica e le risorse nn x il krec
    ''' </summary>
    Public Function caricaIlGstRec(Optional ByVal sizeImg As Integer = 32) As ImageList
        Dim ilsmall As New ImageList()
        ' Caricamento immagini per le ToolBar
        With ilsmall  '
            If .Images.Count > 0 Then .Images.Clear()

            .ColorDepth = ColorDepth.Depth32Bit
            .ImageSize = New Size(sizeImg, sizeImg)
            .TransparentColor = Color.Transparent

            With .Images
                .Add("Nuovo", My.Resources.Nuovo)
                .Add("Modifica", My.Resources.Modifica)
                .Add("Clona", My.Resources.Clona)
                .Add("Elimina", My.Resources.Elimina)
                .Add("Filtra", My.Resources.Filtra)
                .Add("Fine Filtro", My.Resources.Fine_Filtro)
                .Add("Trova", My.Resources.Trova)
                .Add("Stampa Report", My.Resources.Stampa_Report)
                .Add("Stampa Grafici", My.Resources.Stampa_Grafici)
                .Add("Tabelle Correlate", My.Resources.Tabelle_Correlate)
                .Add("Wizard", My.Resources.Wizard)
                .Add("Info", My.Resources.Info)
                .Add("Aggiorna", My.Resources.Aggiorna)

            End With
        End With
        Return ilsmall
    End Function


    Private Function scegliIconaTlb(ByVal IndiceIco As Integer _
                               , Optional ByVal filDat As String = "icons.dat" _
                               , Optional ByVal Larghezza As Integer = 32 _
                               , Optional ByVal altezza As Integer = 32 _
                               ) As Icon
        Dim finfo As New IO.FileInfo(System.Windows.Forms.Application.StartupPath() + "\" + filDat)
        If finfo.Exists Then
            filDat = Application.StartupPath() + "\" + filDat
        Else
            ' Il file si legge solo dalla cartella del programma.
            filDat = finfo.FullName
            MsgBox("Il file " & filDat & " non esiste!", MsgBoxStyle.Critical)
        End If
        Dim fst_r As New FileStream(filDat, FileMode.Open, FileAccess.Read)
        Dim formatter_r As New BinaryFormatter()
        Dim ico_r() As Icon = formatter_r.Deserialize(fst_r)
        fst_r.Close()
        If IndiceIco < ico_r.Length And IndiceIco <> 0 Then
            Return New Icon(ico_r(IndiceIco), Larghezza, altezza)
        End If
        Return New Icon(ico_r(IndiceIco), Larghezza, altezza)
    End Function


    ''' <summary>
    ''' Ricava un'icona partendo dalla sua posizione all'interno di un file DAT
    ''' </summary>
    ''' <param name="indiceIco">Indice dell'icona</param>
    ''' <param name="filDat">Il nome del file DAT che contiene tutte le icone passate come argomento.
    ''' Il valore predefinito è icons.dat</param>
    ''' <param name="Larghezza">Larghezza dell'icona</param>
    ''' <param name="altezza">Altezza dell'icona</param>
    Public Function scegliIco_2(ByVal indiceIco As Integer _
                               , Optional ByVal filDat As String = "icons.dat" _
                               , Optional ByVal Larghezza As Integer = 32 _
                               , Optional ByVal altezza As Integer = 32 _
                               ) As Icon

        Dim finfo As New IO.FileInfo(Application.StartupPath() + "\" + filDat)
        If finfo.Exists Then
            filDat = Application.StartupPath() + "\" + filDat
        Else
            ' Il file si legge solo dalla cartella del programma.
            filDat = finfo.FullName
            MsgBox("Il file " & filDat & " non esiste!", MsgBoxStyle.Critical)
        End If
        Dim fst_r As New FileStream(filDat, FileMode.Open, FileAccess.Read)
        Dim formatter_r As New BinaryFormatter()
        Dim ico_r() As Icon = formatter_r.Deserialize(fst_r)
        fst_r.Close()
        If indiceIco < ico_r.Length And indiceIco <> 0 Then
            Return New Icon(ico_r(indiceIco), Larghezza, altezza)
        End If
        Return New Icon(ico_r(indiceIco), Larghezza, altezza)

    End Function


    Enum TipoIco
        Nul = 0
        Ann = 1
        FreGiu = 2
        FreSin = 3
        FreDes = 4
        FreSu = 5
        keyShf = 6
        CllTel = 7
        Cnf = 8
        CnnInt = 9
        Cri = 10
        Exc = 11
        HndTch = 12
        Inf = 13
        KeyBck = 14
        KeyInv = 15
        ModiAll = 16
        Modi = 17
        NoRedLin = 18
        Old = 19
        OpnFil = 20
        OpnFld = 21
        Qst = 22
        Secur04 = 23
        SndEme = 24
        SndFax = 25
        Ter = 26
        YesBlu = 27
        key = 28
        Msg = 29
        EndRic = 30
        Clc = 31
        Clo = 32
        Ele = 33
        Agg = 34
        Fdx = 35
        Fsx = 36
        Giu = 37
        Su = 38
        Rim = 39
        nuo = 40
        Prv = 41
        Ric1 = 42
        RenvenixTlsSui = 43
        Sav = 44
        SelMou = 45
        SetCol = 46
        Sta = 47
        GrpUsr = 48
        Usr = 49
        OkVerLin = 50
        Del = 51
        VocSin = 52
        Pri = 53
        Reg = 54
        RenvenixArc = 60
        RenvenixCat = 61
        RenvenixCd = 62
        RenvenixCnt = 63
        RenvenixCnn = 64
        Ant = 65
        RenvenixMAg = 66
        RenvenixVol = 67
        RenvenixWrk = 68
        RenvenixEdi = 69
        RenvenixOrd = 70
        RenvenixReo = 71
        SrvCon = 72
        SrvDis = 73
        graSer = 74
        graBar = 75
        graPoi = 76
        graLin = 77
        graTor = 78
        graAntTor = 79
        RenvenixCtr = 80
        Img = 81
        Stz = 82
        AntImg = 83
        cal = 84
        chk = 85
        pin = 86
        net = 87
        netPre = 89
        netAdd = 88
        modEle = 90
        modSin = 91
        tabCor = 92
    End Enum

    Enum TipoImg
        Bckgnd = 0
        Lin = 1
        bckgndNew = 2
        Nul = 3

    End Enum

    ''' <summary>
    ''' Restituisce un immagine in base ad un enum TipoIco che rappresenta la posizione nel file risorse 
    ''' a cui è associata
    ''' </summary>
    ''' <param name="IndicePng">Indice dell'icona, corisponde al numero di posizione nele enum TipoIco: Small(34, Agg) </param>
    ''' <param name="filDat">Nome del file dove sono salvate le icone risorse, il suo valore predefinito è icons.dat</param>
    ''' <param name="Larghezza">Larghezza dell'immagine restituita. Il suo valore predefinito è 32 px</param>
    ''' <param name="altezza">Altezza dell'immagine restituita. Il suo valore predefinito è 32 px</param>
    Public Function scegliIcona(ByVal IndicePng As Integer _
                                , Optional ByVal filDat As String = "nodat.dat" _
                                , Optional ByVal Larghezza As Integer = 32 _
                                , Optional ByVal altezza As Integer = 32 _
                                ) As Bitmap
        Try
            Dim pstatic As Bitmap
            If IndicePng > 0 And IndicePng <= 92 Then
                Dim lugPng As TipoIco = IndicePng
                If lugPng = TipoIco.Nul Then
                    Return Nothing
                End If
                pstatic = New Bitmap(CType(My.Resources.ResourceManager.GetObject(lugPng.ToString), Bitmap), Larghezza, altezza)
                pstatic.MakeTransparent()
            End If
            Return pstatic
        Catch ex As Exception
            MsgBox(IndicePng & " /*/ " & ex.Message)
        End Try

        
    End Function

    ''' <summary>
    ''' Restituisce l'immagine passata come argomento
    ''' presente in un file llista di file Bitmap
    ''' </summary>
    ''' <param name="indiceImg">Indice identificativo dell'immagine da estrarre. Tale organizzazione
    ''' è demandata a NADcreaimg e NadcreaImmBackground</param>
    ''' <param name="filDat">Nome del file DAT sel quale si trova l'immagine (vedi gestione risorse NADcreaimg, NADcreaImmBackground e ScegliRisorse</param>
    ''' <returns>Immagine Bitmap</returns>
    ''' <remarks>filDat di deault è "img.dat"</remarks>
    Public Function scegliImg(ByVal indiceImg As Integer, Optional ByVal filDat As String = "img.dat") As Bitmap
        If filDat = "img.dat" Then
            Dim finfo As New IO.FileInfo(Application.StartupPath() + "\" + filDat)
            If finfo.Exists Then
                filDat = Application.StartupPath() + "\" + filDat
            Else
                filDat = "D:" & "\" & "img.dat"
                Dim fin As New IO.FileInfo(filDat)
                If Not fin.Exists Then
                    MsgBox("Il file D:\img.dat non esiste!", MsgBoxStyle.Critical)
                End If
            End If
        End If
        Dim fst_r As New FileStream(filDat, FileMode.Open, FileAccess.Read)
        Dim formatter_r As New BinaryFormatter()
        Dim img_r() As Bitmap = formatter_r.Deserialize(fst_r)
        fst_r.Close()
        If indiceImg < img_r.Length And indiceImg <> -1 Then
            Return img_r(indiceImg)
        End If
        Return Nothing

    End Function


    Private Function NumIco(Optional ByVal filDat As String = "icons.dat") As Integer
        Dim finfo As New IO.FileInfo(Application.StartupPath() + "\" + filDat)
        If finfo.Exists Then
            filDat = Application.StartupPath() + "\" + filDat
        Else
            filDat = "D:" & "\" & filDat
            Dim fin As New IO.FileInfo(filDat)
            If Not fin.Exists Then
                MsgBox("Il file " & filDat & " non esiste!", MsgBoxStyle.Critical)
            End If
        End If
        Dim fst_r As New FileStream(filDat, FileMode.Open, FileAccess.Read)
        Dim formatter_r As New BinaryFormatter()
        Dim ico_r() As Icon = formatter_r.Deserialize(fst_r)
        fst_r.Close()
        Return ico_r.Length
    End Function

    ''' <summary>
    '''     Sovrappone un'icona ad un'immagine, ottenendo così un immagine risultante, composizione dei 2 patametri
    ''' </summary>
    ''' <param name="IndiceImmagine">Identificativo per l'immagine da prendere dal file di risorse</param>
    ''' <param name="IndiceIco">Identificativo per l'icona da prendere dal file di risorse</param>
    ''' <param name="DimensioniImg">Diensioni dell'immagine risultane</param>
    ''' <param name="DimensioniIco">Diensioni dell'icona da sovrapporre all'immagine (collocazione in basso a dx)</param>
    ''' <returns>Immagine Bitmap della composizione icona-immagine </returns>
    Public Function scegliIcoSovrapp(ByVal IndiceImmagine As TipoIco _
                                     , ByVal IndiceIco As TipoIco _
                                     , Optional ByVal DimensioniImg As Integer = 32 _
                                     , Optional ByVal DimensioniIco As Integer = 32 _
                                     ) As Bitmap
        Dim fst_r As New FileStream(Application.StartupPath() + "\" + "icons.dat", FileMode.Open, FileAccess.Read)
        Dim formatter_r As New BinaryFormatter()
        Dim ico_r() As Icon = formatter_r.Deserialize(fst_r)
        fst_r.Close()
        If IndiceIco < ico_r.Length Then
            If DimensioniIco > DimensioniImg Then DimensioniIco = DimensioniImg
            Dim ico As New Icon(ico_r(IndiceIco), DimensioniIco, DimensioniIco)
            Dim bmp As New Bitmap(ico_r(IndiceImmagine).ToBitmap, DimensioniImg, DimensioniImg)
            Dim objGraphics As Graphics = Graphics.FromImage(bmp)
            objGraphics.DrawIcon(ico, New Rectangle(0, 0, ico.Width, ico.Height))
            Return bmp
        End If
        Return Nothing
    End Function


End Class
End Namespace
