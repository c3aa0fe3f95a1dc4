Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Aiuti per i test delle finestre: risponde a una finestra modale che si aprirà, trova i controlli per nome.
''' </summary>
Public Module FormTest
    ''' <summary>
    ''' Quando si apre una finestra del tipo indicato, passa la finestra a leggi e preme il pulsante indicato.
    ''' </summary>
    Public Function Rispondi(Of T As Form)(ByVal pulsante As String, Optional ByVal leggi As Action(Of T) = Nothing) As Timer
        Return RispondiA(GetType(T).FullName, pulsante, Sub(f) If leggi IsNot Nothing Then leggi(CType(f, T)))
    End Function

    ''' <summary>
    ''' Come Rispondi, per una finestra data per nome di tipo (anche solo la fine) e un pulsante dato per nome o per testo.
    ''' </summary>
    Public Function RispondiA(ByVal nomeTipo As String, ByVal pulsante As String, Optional ByVal leggi As Action(Of Form) = Nothing) As Timer
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If f.Visible AndAlso f.GetType.FullName.EndsWith(nomeTipo) Then
                                         tmr.Stop()
                                         If leggi IsNot Nothing Then leggi(f)
                                         For Each b As Control In f.Controls.Find(pulsante, True).Concat(f.Controls.OfType(Of Button).Where(Function(x) x.Text = pulsante))
                                             CType(b, Button).PerformClick()
                                             Return
                                         Next
                                         Return
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Public Function Trova(ByVal padre As Control, ByVal nome As String) As Control
        Return padre.Controls.Find(nome, True)(0)
    End Function
End Module

''' <summary>
''' I test delle finestre girano uno alla volta. La libreria cerca img.dat e icons.dat accanto al
''' programma avviato, che nei test è l'host di prova: li si mette lì.
''' </summary>
<CollectionDefinition("UI")>
Public Class UI
    Implements ICollectionFixture(Of UI)

    Public Sub New()
        For Each dat As String In {"img.dat", "icons.dat"}
            Dim destinazione As String = Path.Combine(Application.StartupPath, dat)
            If Not File.Exists(destinazione) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, dat), destinazione)
        Next
    End Sub
End Class
