Imports RENVENIX.RENVENIXRisorse

Namespace RENVENIXButtons
''' <summary>
''' Pulsante con icona presa dalle risorse (Immagine), ridimensionata a LarghezzaImg x AltezzaImg,
''' e tooltip (Hint, con TooltipKey come titolo).
''' </summary>
Public Class RENVENIXButton
    Inherits PinkieControls.ButtonXP

    ''' <summary>
    ''' Nul means no icon. caricaImmagine returns at once for it, so Image is left as it was.
    ''' </summary>
    Private immagineSlv As ScegliRisorse.TipoIco = ScegliRisorse.TipoIco.Nul
    ' 16 x 16 unless the caller says otherwise: the buttons made in code (RENVENIXTextBoxExt) are 24 x 24.
    Private altezzaImgSlv As Integer = 16
    Private larghezzaImgSlv As Integer = 16
    Private hintSlv As String = ""
    Private tooltipKeySlv As String
    ''' <summary>
    ''' impostaTooltip creates this the first time Hint or TooltipKey is set, and Dispose releases
    ''' it.
    ''' </summary>
    Private tip As ToolTip

    Public Property Immagine() As ScegliRisorse.TipoIco
        Get
            Return immagineSlv
        End Get
        Set(ByVal value As ScegliRisorse.TipoIco)
            immagineSlv = value
            ' Each of the Immagine, AltezzaImg and LarghezzaImg setters reloads the icon from all
            ' three current values. Setting Immagine, then AltezzaImg 24, then LarghezzaImg 24
            ' loads it three times: width 16 with height 16, then width 16 with height 24, then
            ' width 24 with height 24.
            caricaImmagine()
        End Set
    End Property

    Public Property AltezzaImg() As Integer
        Get
            Return altezzaImgSlv
        End Get
        Set(ByVal value As Integer)
            altezzaImgSlv = value
            caricaImmagine()
        End Set
    End Property

    Public Property LarghezzaImg() As Integer
        Get
            Return larghezzaImgSlv
        End Get
        Set(ByVal value As Integer)
            larghezzaImgSlv = value
            caricaImmagine()
        End Set
    End Property

    Public Property ColoreBackground() As Color
        Get
            Return BackColor
        End Get
        Set(ByVal value As Color)
            BackColor = value
        End Set
    End Property

    Public Property TextColor() As Color
        Get
            Return ForeColor
        End Get
        Set(ByVal value As Color)
            ForeColor = value
        End Set
    End Property

    Public Property Hint() As String
        Get
            Return hintSlv
        End Get
        Set(ByVal value As String)
            hintSlv = value
            ' Hint and TooltipKey both rebuild the tooltip from both current values, so they can
            ' be set in either order.
            impostaTooltip()
        End Set
    End Property

    Public Property TooltipKey() As String
        Get
            Return tooltipKeySlv
        End Get
        Set(ByVal value As String)
            tooltipKeySlv = value
            impostaTooltip()
        End Set
    End Property

    Private Sub caricaImmagine()
        ' Setting Immagine back to Nul does not clear an image that was loaded earlier.
        If immagineSlv = ScegliRisorse.TipoIco.Nul Then Return
        ' A new ScegliRisorse is created for every load.
        Image = New ScegliRisorse().scegliIcona(immagineSlv, , larghezzaImgSlv, altezzaImgSlv)
    End Sub

    Private Sub impostaTooltip()
        ' The button keeps one ToolTip and reuses it on later changes, instead of adding a new one
        ' each time.
        If tip Is Nothing Then tip = New ToolTip
        tip.ToolTipTitle = tooltipKeySlv
        tip.SetToolTip(Me, hintSlv)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The ToolTip is disposed only during explicit disposal and only if it was ever created,
        ' and this happens before the base cleanup runs.
        If disposing AndAlso tip IsNot Nothing Then tip.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
