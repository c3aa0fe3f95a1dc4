''' <summary>
''' Calcolo del codice fiscale da cognome, nome, data di nascita, sesso ("M"/"F") e codice catastale
''' del comune di nascita (4 caratteri).
''' </summary>
Public Class CodiceFiscale
    Private Const Mesi As String = "ABCDEHLMPRST"
    Private Const Vocali As String = "AEIOU"
    ' Valori dei caratteri in posizione dispari (0-9 poi A-Z) per il carattere di controllo.
    Private Shared ReadOnly Dispari() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

    Private codiceSlv As String

    Public Sub New(ByVal cognome As String, ByVal nome As String, ByVal dataNascita As Date, ByVal cap As String, ByVal sesso As String)
        codiceSlv = calcolaCF(cognome, nome, dataNascita, sesso, cap)
    End Sub

    Public Function calcolaCF(ByVal cognome As String, ByVal nome As String, ByVal dataNascita As Date, ByVal sesso As String, ByVal cap As String) As String
        Dim cod As String = parte(cognome, False) & parte(nome, True) & _
            dataNascita.ToString("yy") & Mesi.Chars(dataNascita.Month - 1) & _
            (dataNascita.Day + If(UCase(sesso) = "F", 40, 0)).ToString("00") & UCase(cap)
        Return cod & carattereControllo(cod)
    End Function

    ''' <summary>
    ''' Tre lettere: consonanti, poi vocali, poi X. Per il nome con più di tre consonanti si
    ''' prendono la prima, la terza e la quarta.
    ''' </summary>
    Private Function parte(ByVal testo As String, ByVal nome As Boolean) As String
        Dim cons As String = "", voc As String = ""
        For Each c As Char In UCase(testo)
            If c >= "A"c And c <= "Z"c Then
                If Vocali.IndexOf(c) >= 0 Then voc &= c Else cons &= c
            End If
        Next
        If nome And cons.Length > 3 Then cons = cons.Chars(0) & cons.Substring(2, 2)
        Return Left(cons & voc & "XXX", 3)
    End Function

    Private Function carattereControllo(ByVal cod As String) As Char
        Dim somma As Integer = 0
        For i As Integer = 0 To cod.Length - 1
            Dim c As Char = cod.Chars(i)
            Dim v As Integer = If(Char.IsDigit(c), AscW(c) - AscW("0"c), AscW(c) - AscW("A"c))
            ' Le posizioni dispari (1, 3, ...) sono gli indici pari da zero.
            somma += If(i Mod 2 = 0, Dispari(v), v)
        Next
        Return ChrW(AscW("A"c) + somma Mod 26)
    End Function
End Class
