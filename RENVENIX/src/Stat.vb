Imports System.IO
Imports System.Text

Friend Class Stat

End Class

Namespace RENVENIXStat
Public Class Stat
    Private filename As String ' nome del fiel di log di tipo "Pippo.log"
    Private inizio As DateTime  ' per determinare il tempod'inizio del processo
    Private tempoparziale As DateTime ' per determinare il tempo dall'ultima chiamata del metodo
    ''' <summary>
    ''' Permette di intabulare nel file passato come argomento al costruttore, 
    ''' le informazioni sul processo che si vuole misurare
    ''' </summary>
    ''' <param name="file"> Nome del file di log</param>
    Sub New(ByVal file As String)
        filename = file
    End Sub
    ''' <summary>
    ''' Imposta i contatori da parte del metodo, accumunando all'elenco le informazioni passate come argomento al metodo stesso
    ''' </summary>
    ''' <param name="msg">Argomento utilizzato per rendere identificabile nella tabulazione la singola chiamata</param>
    Sub Avvia(Optional ByVal msg As String = "")
        inizio = Now() 'Determinazione dell'inizio del tempo di processo
        tempoparziale = inizio
        Dim sw As New StreamWriter(filename, True, System.Text.Encoding.ASCII)
        sw.Write(msg + Chr(13) + Chr(10))
        sw.Close()
    End Sub
    ''' <summary>
    ''' Imposta un nuovo contatore e accumuna al file le informazioni passate come argomento, oltre il valore dei contatori
    ''' </summary>
    ''' <param name="msg">Argomento utilizzato per identificare la chiamata del metodo e i valori a questo associati</param>
    Sub Parziale(Optional ByVal msg As String = "")
        Dim nowTime As DateTime = Now()
        Dim sw As New StreamWriter(filename, True, System.Text.Encoding.ASCII)
        sw.Write(msg + ": " & Fix(nowTime.Subtract(tempoparziale).TotalSeconds) & "." & nowTime.Subtract(tempoparziale).Milliseconds.ToString("000") & "sec " + Chr(13) + Chr(10))
        sw.Close()
        tempoparziale = nowTime
    End Sub
    ''' <summary>
    ''' Ferma il contatore del tempo
    ''' </summary>
    Sub Ferma(Optional ByVal msg As String = "")
        Dim sw As New StreamWriter(filename, True, System.Text.Encoding.ASCII)
        sw.Write("Totale " & msg & ": " & Fix(Now.Subtract(inizio).TotalSeconds) & "." & Now().Subtract(inizio).Milliseconds.ToString("000") & "sec " + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        sw.Close()
    End Sub
End Class
End Namespace
