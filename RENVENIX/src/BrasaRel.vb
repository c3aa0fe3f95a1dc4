' Validates a 16-character personal code, an IP address and an 11-digit number with a check digit,
' and builds database wrappers only after a hardware key can be read. The code check returns text
' rather than a Boolean and passes the decoded sex, birth date and characters 12 to 15 back
' through ByRef parameters. NADDB.Functions reads a value from the key before creating a
' DBWrapper, so Connetti returns False without assigning the wrapper when the key cannot be read.
' Disconnetti expects a wrapper that Connetti has produced.
Imports RENVENIX.Hardlock
Imports Renvenix.Dat

Public Class VerificaDati

    ''' <summary>
    ''' Returns "valido" when every check passes, otherwise the message for the first failed check.
    ''' Sesso is cleared only once the month letter is found, and Cap and Data are assigned only
    ''' after the day passes, so an earlier failure leaves them as the caller passed them.
    ''' </summary>
    Public Function ControllaCodiceFiscale(ByVal Codice As String, _
                        ByRef Cap As String, ByRef Data As String, ByRef Sesso As String) As String

        Dim Stringa As String
        Dim Cogn As String, Cpj As String
        ' Slots 1 to 12 hold the letter for that month; slot 0 is unused, and the scan below turns
        ' a letter back into its month number.
        Dim Mese(12) As String
        Dim CodAscii As Integer
        Dim i As Integer, WrkStr As String, CodCtl As Integer
        Dim Cod(26) As Integer, Msg As String

        Mese(1) = "A"
        Mese(2) = "B"
        Mese(3) = "C"
        Mese(4) = "D"
        Mese(5) = "E"
        Mese(6) = "H"
        Mese(7) = "L"
        Mese(8) = "M"
        Mese(9) = "P"
        Mese(10) = "R"
        Mese(11) = "S"
        Mese(12) = "T"


        ' Cod gives the weight for odd positions in the check sum, indexed by a letter's alphabet
        ' place (A is 1) or by a digit's value plus one, so "0" uses Cod(1)=1 and "1" uses
        ' Cod(2)=0.
        Cod(1) = 1
        Cod(2) = 0
        Cod(3) = 5
        Cod(4) = 7
        Cod(5) = 9
        Cod(6) = 13
        Cod(7) = 15
        Cod(8) = 17
        Cod(9) = 19
        Cod(10) = 21
        Cod(11) = 2
        Cod(12) = 4
        Cod(13) = 18
        Cod(14) = 20
        Cod(15) = 11
        Cod(16) = 3
        Cod(17) = 6
        Cod(18) = 8
        Cod(19) = 12
        Cod(20) = 14
        Cod(21) = 16
        Cod(22) = 10
        Cod(23) = 22
        Cod(24) = 25
        Cod(25) = 24
        Cod(26) = 23

        Msg = ""
        ' Checking the length first keeps every later Mid$ call inside the string.
        If Len(Codice) <> 16 Then
            Msg = "Non sono 16 caratteri"
        Else
            'controllo dei primi sei ch devono essere lettere
            For i = 1 To 6
                ' Only character codes 65 to 90 (uppercase A to Z) pass, so lowercase letters fail
                ' here.
                If Asc(Mid$(Codice, i, 1)) > 90 Or Asc(Mid$(Codice, i, 1)) < 65 Then
                    Stringa = "Il " & i & "° carattere non è una lettera"
                    Msg = Stringa
                    GoTo ExitHere
                End If
            Next i
            ' Cogn holds characters 7 to 11: two year digits, a month letter and two day digits;
            ' the letter in its third place is the only one not tested as a digit.
            Cogn = Mid$(Codice, 7, 5)
            'controllo che il carattere 7 sia un numero
            If Asc(Mid$(Cogn, 1, 1)) > 57 Or Asc(Mid$(Cogn, 1, 1)) < 48 Then
                Stringa = "Il 7° carattere non è un numero"
                Msg = Stringa
            ElseIf Asc(Mid$(Cogn, 2, 1)) > 57 Or Asc(Mid$(Cogn, 2, 1)) < 48 Then
                Stringa = "L'8° carattere non è un numero"
                Msg = Stringa
                'controllo 10° carattere numerico
            ElseIf Asc(Mid$(Cogn, 4, 1)) > 57 Or Asc(Mid$(Cogn, 4, 1)) < 48 Then
                Stringa = "Il 10° carattere non è un numero"
                Msg = Stringa
                'controllo 11° carattere numerico
            ElseIf Asc(Mid$(Cogn, 5, 1)) > 57 Or Asc(Mid$(Cogn, 5, 1)) < 48 Then
                Stringa = "L'11° carattere non è un numero"
                Msg = Stringa
            ElseIf Mid$(Cogn, 4, 2) = "00" Then
                Stringa = "Il giorno di nascita è 00"
                Msg = Stringa
            Else
                Dim WrkAnno As Double, WrkMese As String, WrkGiorno As Integer
                Dim NumMese As Integer, MeseTrovato As Boolean
                Dim wrkCalc As String, TValcodMese As String
                WrkAnno = Val(Left$(Cogn, 2))
                WrkMese = Mid$(Cogn, 3, 1)
                MeseTrovato = False
                For i = 1 To UBound(Mese)
                    If Mese(i) = WrkMese Then
                        NumMese = i
                        MeseTrovato = True
                        Exit For
                    End If
                Next i
                If Not MeseTrovato Then
                    Stringa = "Il 9° carattere non è un codice del mese valido"
                    Msg = Stringa
                Else
                    ' Days 1 to 31 mean M, and 41 to 71 mean F with 40 subtracted, so 45 gives F
                    ' and day 5; 32 to 40 or 72 and above fail.
                    WrkGiorno = Val(Right$(Cogn, 2))
                    Sesso = ""
                    If WrkGiorno < 32 Then
                        Sesso = "M"
                    ElseIf WrkGiorno > 40 And WrkGiorno < 72 Then
                        Sesso = "F"
                        WrkGiorno = WrkGiorno - 40
                    Else
                        Stringa = "Il 10° e l' 11° carattere non sono un giorno valido"
                        Msg = Stringa
                        GoTo ExitHere
                    End If

                    ' Cap receives characters 12 to 15 unchanged.
                    Cap = Mid$(Codice, 12, 4)

                    ' The running sum is kept as a string and converted with CDbl at each step;
                    ' each of positions 1 to 15 passes through a letter loop and a digit loop of
                    ' its parity, and a character that is neither adds nothing.
                    WrkCalc = 0
                    'somma caratteri in posizione pari
                    For CodAscii = 2 To 14 Step 2

                        TValcodmese = Mid$(Codice, CodAscii, 1)
                        For i = 65 To 90
                            If Chr(i) = TValcodmese Then
                                WrkCalc = CDbl(WrkCalc) + i - 65
                                Exit For
                            End If
                        Next i
                    Next CodAscii

                    'somma numeri in posizione pari
                    For CodAscii = 2 To 14 Step 2
                        TValcodmese = Mid$(Codice, CodAscii, 1)
                        For i = 48 To 57
                            If Chr(i) = TValcodmese Then
                                WrkCalc = CDbl(wrkCalc) + i - 48
                                Exit For
                            End If
                        Next i
                    Next CodAscii

                    'somma caratteri in posizione dispari
                    For CodAscii = 1 To 15 Step 2
                        TValcodmese = Mid$(Codice, CodAscii, 1)
                        For i = 65 To 90
                            If Chr(i) = TValcodmese Then
                                WrkCalc = CDbl(wrkCalc) + Cod(i - 64)
                                Exit For
                            End If
                        Next i
                    Next CodAscii

                    'somma numeri in posizione dispari
                    For CodAscii = 1 To 15 Step 2
                        TValcodmese = Mid$(Codice, CodAscii, 1)
                        For i = 48 To 57
                            If Chr(i) = TValcodmese Then
                                WrkCalc = CDbl(wrkCalc) + Cod(i - 47)
                                Exit For
                            End If
                        Next i
                    Next CodAscii


                    ' Data is built as dd/mm/yyyy with day and month padded to two digits.
                    If WrkGiorno <= 9 Then
                        Data = "0" & WrkGiorno & "/"
                    Else
                        Data = WrkGiorno & "/"
                    End If

                    If NumMese <= 9 Then
                        Data = Data & "0" & NumMese & "/"
                    Else
                        Data = Data & NumMese & "/"
                    End If
                    ' Two-digit years up to the current year's last two digits fall in the
                    ' 2000s, the rest in the 1900s; 85 gives 1985.
                    If WrkAnno <= Now.Year Mod 100 Then
                        Data = Data & (2000 + WrkAnno)
                    Else
                        Data = Data & (1900 + WrkAnno)
                    End If

                    ' The sum modulo 26 picks the expected letter from A, so a sum of 27 gives 1
                    ' and expects "B".
                    If Right$(Codice, 1) <> Chr(CInt(wrkCalc) Mod 26 + 65) Then

                        Stringa = "Il 16° carattere non è un codice di controllo valido" & vbCr
                        Stringa = Stringa & "dovrebbe essere -" & Chr(CInt(wrkCalc) Mod 26 + 65) & "-"
                        Msg = Stringa
                    Else
                        Return "valido"
                    End If
                End If
            End If
        End If
ExitHere:
        Return Msg

    End Function

    Public Function VerificaIp(ByVal ip As String) As Boolean

        Dim Dialog As New RENVENIXDialog.Dialog
        Dim i, NumeroPunti As Integer

        ' Counts the dots so the parse below sees only addresses split into four parts.
        For i = 0 To ip.Length - 1
            If ip(i) = "." Then
                NumeroPunti += 1
            End If
        Next


        ' IPAddress.Parse also accepts shorter forms such as a single number, which is why exactly
        ' three dots are required first.
        If NumeroPunti = 3 Then
            ' With On Error Resume Next a failed parse sets Err and leaves indirizzo Nothing,
            ' which the next test catches.
            On Error Resume Next
            Dim indirizzo As System.Net.IPAddress = System.Net.IPAddress.Parse(ip)

            If Err.Number <> 0 Or IsNothing(indirizzo) Then
                Dialog.RENVENIXMsgBox(Err.Description, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione")
                Return False
            Else
                Return True
            End If
        Else
            ' This branch has no Return, so the function ends with the Boolean default of False.
            Dialog.RENVENIXMsgBox("Indirizzo Ip non valido", False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione")
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the input, normalised to 11 digits, passes the range tests and the
    ''' check-digit test.
    ''' </summary>
    Public Function VerificaPartitaIva(ByVal PIva As String) As Boolean

        '\ Inizializzazione
        Dim Valida As Boolean = False

        '\ Passiamo a variabile locale (sicurezza)
        Dim vPi As String
        vPi = PIva

        '\ Creiamo l'espressione regolare
        Dim ip As New System.Text.RegularExpressions.Regex("^\d{" & 11.ToString & "}$")

        '\ Validiamo la partiva IVA
        Dim mt As System.Text.RegularExpressions.Match

        '\ Controlliamo il parametro
        If vPi Is Nothing Then Return False

        '\ Controlliamo la lunghezza
        If vPi.Length <> 11 Then
            '\ Se è più corta allora integriamo con degli zeri
            If vPi.Length < 11 Then
                ' Shorter input is padded on the left, so "123" becomes "00000000123"; longer
                ' input loses its first two characters, so "IT12345678901" becomes eleven digits
                ' and anything still not eleven digits fails the pattern.
                vPi = vPi.PadLeft(11, "0"c)
            Else
                '\ Togliamo i primi due caratteri
                vPi = vPi.Substring(2)
            End If
        End If

        '\ Calcoliamo
        mt = ip.Match(vPi)

        '\ Controlliamo che corrisponda al pattern
        Valida = mt.Success

        '\ Andiamo a controllare i numeri al di fuori del range 0 -> 200
        If Valida Then

            ' The first seven digits must not all be zero and digits 8 to 10 must lie between 000
            ' and 200.
            Valida = Not ( _
                        (Int32.Parse(vPi.Substring(0, 7)) = 0 _
                        OrElse Int32.Parse(vPi.Substring(7, 3)) < 0 _
                        OrElse Int32.Parse(vPi.Substring(7, 3)) >= 201))
        End If

        '\ Ora che abbiamo superato le verifiche iniziali verifichiamo 
        '\ il contenuto applicando il modulo 10
        If Valida Then

            Dim bcr As Integer                  '\ somma di controllo
            Dim i, j, pDig As Integer           '\ contatori iterativi
            Dim WrkV() As Char                  '\ variabile d'appoggio
            bcr = 0

            ' Over the first ten digits, 1-based odd positions add their value and even positions
            ' add the digit sum of the doubled value, so 7 gives "14" and adds 5; the total is at
            ' most 90, so ToString("00") always yields two characters.
            For i = 0 To 9
                j = Int32.Parse(vPi.Substring(i, 1))
                If (i + 1) Mod 2 = 0 Then
                    '\ per pari ovvero 2,4,6,8,10 raddoppiano e poi si sommano le cifre

                    j = j * 2
                    WrkV = j.ToString("00").ToCharArray()
                    bcr = bcr + Int32.Parse(WrkV(0).ToString())
                    bcr = bcr + Int32.Parse(WrkV(1).ToString())
                Else
                    '\ per i dispari 1,3,5,7,9 => si sommano le cifre
                    bcr = bcr + j
                End If
            Next

            '\ se le unità sono uguali a zero il checkbit deve essere 0
            If bcr.ToString("00").Substring(1, 1) = "0" Then
                ' When the units of the sum are 0, the eleventh digit must be 0.
                If vPi.Substring(10, 1) <> "0" Then
                    Valida = False
                End If
            End If

            '\ ora settiamo bcr come somma dell'ultima cifra e delle unità della somma
            bcr = Int32.Parse(vPi.Substring(10, 1)) + Int32.Parse(bcr.ToString("00").Substring(1, 1))

            '\ se le unità valgono zero la partita IVA è valida
            If Valida Then
                ' The eleventh digit plus the units of the sum must end in 0: units of 3 need a
                ' last digit of 7 (7+3=10), and units of 0 with a last digit of 0 give 0.
                Valida = bcr.ToString("00").Substring(1, 1) = "0"
            End If

        End If

        Return Valida

    End Function

End Class

Namespace NADDB
    Public Class Functions
        ''' <summary>
        ''' Whatever force is, the value is first read from the hardware key. The wrapper is chosen
        ''' by DatPro; for "OLEDB" the key value and a ";" are appended to CnnStr, and other
        ''' providers use CnnStr alone.
        ''' </summary>
        Public Shared Function Connetti(ByRef sctaccdat As Glb.sctAccDat, ByRef dw As DBWrapper, Optional ByVal force As Boolean = False) As Boolean
            Dim cnnstr As String = String.Empty
            If force Then
                Dim keyhw As New keyHw
                If Not keyhw.RENVENIXReaDatHL(cnnstr) Then Return False
            Else
                Dim keyhw As New keyHw
                If Not keyhw.RENVENIXReaDatHL(cnnstr) Then Return False
            End If
            dw = DBWrapper.GetADONETWrapper(sctaccdat.DatPro)
            If sctaccdat.DatPro = "OLEDB" Then
                dw.ConnectionString = sctaccdat.CnnStr & cnnstr & ";"
            Else
                dw.ConnectionString = sctaccdat.CnnStr
            End If
            Return True
        End Function
        ''' <summary>
        ''' Same steps as the overload above, taking DatPro and cnnStr from a grid object.
        ''' </summary>
        Public Shared Function Connetti(ByRef sctaccdat As RENVENIX.BrasaRel.RENVENIXDataGrid, ByRef dw As DBWrapper, Optional ByVal force As Boolean = False) As Boolean
            Dim cnnstr As String = String.Empty
            If force Then
                Dim keyhw As New keyHw
                If Not keyhw.RENVENIXReaDatHL(cnnstr) Then Return False
            Else
                Dim keyhw As New keyHw
                If Not keyhw.RENVENIXReaDatHL(cnnstr) Then Return False
            End If
            dw = DBWrapper.GetADONETWrapper(sctaccdat.DatPro)
            If sctaccdat.DatPro = "OLEDB" Then
                dw.ConnectionString = sctaccdat.cnnStr & cnnstr & ";"
            Else
                dw.ConnectionString = sctaccdat.cnnStr
            End If
            Return True
        End Function
        ''' <summary>
        ''' Disconnects before disposing and always returns True; dw must refer to a wrapper.
        ''' </summary>
        Public Shared Function Disconnetti(ByRef dw As DBWrapper) As Boolean
            dw.Disconnect()
            dw.Dispose()
            Return True
        End Function
        ''' <summary>
        ''' True when the key data can be read; the value read is discarded.
        ''' </summary>
        Public Shared Function PermessiHW() As Boolean
            Dim keyhw As New keyHw
            Dim Cnnstr As String = String.Empty
            Return keyhw.RENVENIXReaDatHL(Cnnstr)
        End Function
        ''' <summary>
        ''' Returns the result of the key login call made with True.
        ''' </summary>
        Public Shared Function LogInHLHW() As Boolean
            Dim keyhw As New keyHw
            Dim Cnnstr As String = String.Empty
            Return keyhw.RENVENIXLogInHL(True)
        End Function
    End Class
End Namespace
