' Stand-in for the hardware licence key (dongle) access: the key can't be had, so every read and log-in is refused and the licence check stays in force.
Namespace RENVENIX.Hardlock

    Public Class keyHw

        ''' <summary>Reads the data stored on the key: there is no key, so False, and data is left as it is.</summary>
        Public Function RENVENIXReaDatHL(ByRef data As String) As Boolean
            Return False
        End Function

        ''' <summary>Logs in to the key: there is no key, so False.</summary>
        Public Function RENVENIXLogInHL(ByVal flag As Boolean) As Boolean
            Return False
        End Function
    End Class

End Namespace
