Namespace BrasaRel
    ''' <summary>
    ''' Voce di menu con icona (Icona: Image o Icon), disegnata dal tema RENVENIXGstMnu.
    ''' </summary>
    Public Class RENVENIXMnuIte
        Inherits MenuItem

        Public Icona As Object
        Private gstMnuSlv As RENVENIXGstMnu

        ''' <summary>
        ''' Applica il tema alla voce e alle sue sottovoci RENVENIXMnuIte.
        ''' </summary>
        Public Function ApplyTheme(ByVal gstMnu As RENVENIXGstMnu) As Boolean
            gstMnuSlv = gstMnu
            OwnerDraw = True
            For Each voce As MenuItem In MenuItems
                If TypeOf voce Is RENVENIXMnuIte Then
                    gstMnu.AddIcon(voce, CType(voce, RENVENIXMnuIte).Icona)
                    CType(voce, RENVENIXMnuIte).ApplyTheme(gstMnu)
                End If
            Next
            Return True
        End Function

        ' Per evento, non per override: Mono misura una voce OwnerDraw solo se ha un gestore di MeasureItem.
        Private Sub misura(ByVal sender As Object, ByVal e As MeasureItemEventArgs) Handles MyBase.MeasureItem
            If gstMnuSlv IsNot Nothing Then gstMnuSlv.Misura(Me, e)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            If gstMnuSlv Is Nothing Then MyBase.OnDrawItem(e) Else gstMnuSlv.Disegna(Me, e)
        End Sub
    End Class
End Namespace
