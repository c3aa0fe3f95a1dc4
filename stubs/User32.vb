' Stand-in for the user32 call GetAsyncKeyState that RENVENIXGra and RENVENIXCrVie make: there is no user32 here, so whether the key is down right now is asked of the X server the forms run on (libX11 XQueryKeymap).

Namespace RENVENIX

    Public Module User32

        Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
        Private Declare Function XQueryKeymap Lib "libX11.so.6" (ByVal display As IntPtr, ByVal keys As Byte()) As Integer
        Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (ByVal display As IntPtr, ByVal keysym As IntPtr) As Byte

        Private display As IntPtr

        ''' <summary>
        ''' Negative while the key is held down, 0 otherwise. Only the keys the callers ask about
        ''' (the Left and Right arrows) are known; with no X display every key reads as up.
        ''' </summary>
        Public Function GetAsyncKeyState(ByVal vKey As Keys) As Short
            Dim keysym As Integer
            Select Case vKey
                Case Keys.Left : keysym = &HFF51
                Case Keys.Right : keysym = &HFF53
                Case Else : Return 0
            End Select
            If display = IntPtr.Zero Then display = XOpenDisplay(IntPtr.Zero)
            If display = IntPtr.Zero Then Return 0
            Dim giu(31) As Byte
            XQueryKeymap(display, giu)
            Dim codice As Integer = XKeysymToKeycode(display, New IntPtr(keysym))
            If (giu(codice \ 8) And (1 << (codice Mod 8))) <> 0 Then Return Short.MinValue
            Return 0
        End Function
    End Module

End Namespace
