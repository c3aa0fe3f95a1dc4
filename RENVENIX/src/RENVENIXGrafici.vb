Namespace Global.RENVENIXGrafici
    ''' <summary>
    ''' Posizione delle immagini dei grafici nel file img.dat, dopo quelle di ScegliRisorse.TipoImg.
    ''' </summary>
    Public Enum EnumImg
        WRLcol = 4
    End Enum
End Namespace
