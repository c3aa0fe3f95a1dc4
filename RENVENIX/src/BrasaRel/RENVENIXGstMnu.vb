Namespace BrasaRel
    ''' <summary>
    ''' Tema dei menu: tiene le icone delle voci e le disegna, con il testo, nelle voci a cui il
    ''' tema è applicato (RENVENIXMnuIte.ApplyTheme).
    ''' </summary>
    Public Class RENVENIXGstMnu
        Private Const LatoIco As Integer = 16
        Private menuSlv As Menu
        ''' <summary>
        ''' Keys are the MenuItem objects themselves, so an item has at most one icon, and a later
        ''' AddIcon for it replaces the earlier one.
        ''' </summary>
        Private icone As New Dictionary(Of MenuItem, Image)

        Public Sub Init(ByVal menu As Menu)
            menuSlv = menu
            icone.Clear()
        End Sub

        Public Sub AddIcon(ByVal voce As MenuItem, ByVal icona As Object)
            ' An Icon becomes a bitmap first; any other value, Nothing included, is ignored, and
            ' that item draws without an icon.
            If TypeOf icona Is Icon Then icona = CType(icona, Icon).ToBitmap
            If TypeOf icona Is Image Then icone(voce) = icona
        End Sub

        Friend Sub Misura(ByVal voce As MenuItem, ByVal e As MeasureItemEventArgs)
            Dim dim_ As SizeF = e.Graphics.MeasureString(voce.Text, SystemInformation.MenuFont)
            ' The height is the larger of icon+4 and text+4; text 13 high gives Max(20, 17) = 20.
            e.ItemHeight = Math.Max(LatoIco + 4, CInt(dim_.Height) + 4)
            ' Text 60 wide gives 60+16+12 = 88, room for the icon and the 8-pixel gap that Disegna
            ' leaves before the text.
            e.ItemWidth = CInt(dim_.Width) + LatoIco + 12
        End Sub

        Friend Sub Disegna(ByVal voce As MenuItem, ByVal e As DrawItemEventArgs)
            Dim selezionata As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            e.Graphics.FillRectangle(IIf(selezionata, SystemBrushes.Highlight, SystemBrushes.Menu), e.Bounds)
            If icone.ContainsKey(voce) Then
                ' The icon is centred vertically: bounds 20 high give a top offset of (20-16)\2 =
                ' 2.
                e.Graphics.DrawImage(icone(voce), e.Bounds.Left + 2, e.Bounds.Top + (e.Bounds.Height - LatoIco) \ 2, LatoIco, LatoIco)
            End If
            e.Graphics.DrawString(voce.Text, SystemInformation.MenuFont, IIf(selezionata, SystemBrushes.HighlightText, SystemBrushes.MenuText), _
                                  e.Bounds.Left + LatoIco + 8, e.Bounds.Top + 2)
        End Sub
    End Class
End Namespace
