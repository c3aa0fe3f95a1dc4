Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Shares the UI collection, so xUnit runs these form tests one after another and never in parallel
''' with the other UI test classes.
''' </summary>
<Collection("UI")>
Public Class BrabeTroTests
    ''' <summary>
    ''' Registers the frmDia handler before premi runs and disposes it afterwards. The result is the
    ''' tbMsg text that handler captured, or Nothing if no dialog reached it.
    ''' </summary>
    Private Function Messaggio(ByVal premi As Action) As String
        Dim testo As String = Nothing
        Dim tmr = Rispondi(Of RENVENIX.RENVENIXDialog.frmDia)("keyOk", Sub(f) testo = Trova(f, "tbMsg").Text)
        premi()
        tmr.Dispose()
        Return testo
    End Function

    <Fact>
    Public Sub RegistrazioneMostraIlCodiceERifiutaOgniChiave()
        Using reg As New BrabeTro.frmReg
            reg.Show()
            Dim codice As Control = Trova(reg, "labkeyreg")
            CType(Trova(reg, "keyVisCod"), Button).PerformClick()
            Assert.False(String.IsNullOrEmpty(codice.Text))
            ' The displayed code must be the one Key_MakeActCod derives from this machine's MAC
            ' address and name.
            Assert.Equal(BrabeTro.Key_MakeActCod(BrabeTro.LeggiMacAdress, Environment.MachineName), codice.Text)
            Dim attiva As Button = Trova(reg, "btnReg")
            Assert.Equal("Wrong key.", Messaggio(AddressOf attiva.PerformClick))
            ' Both the empty boxes and four groups of "123" must get the same refusal, and SwFull
            ' must stay False.
            For i As Integer = 1 To 4
                Trova(reg, "tbNumReg" & i).Text = "123"
            Next
            Assert.Equal("Wrong key.", Messaggio(AddressOf attiva.PerformClick))
            Assert.False(BrabeTro.SwFull)
        End Using
    End Sub

    <Fact>
    Public Sub InformazioniSiApre()
        Using inf As New BrabeTro.frmInf
            inf.Show()
            Assert.True(inf.Visible)
            Assert.Equal("ConfigureIP 2008", Trova(inf, "Label1").Text)
        End Using
    End Sub
End Class
