' Drives a Flash movie hosted in renvenixSwf by writing the parts of a code into its _root text
' fields. rifcodpa splits a code string into B, F, A and Punto. Each of these properties stores
' its value in a backing field, writes a label into one text field and restarts the movie through
' SetVariabile. pathSwf loads a movie file and then writes the stored values into it again, so
' values set before loading still reach the new movie.
Namespace BrasaRel
Partial Public Class RENVENIXFlashPlayer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The member order gives the integers that rifcodpa and A use: Ay=0, Ax=1, Az=2, CD=3, VT=4.
    ''' </summary>
    Public Enum Axyz
        Ay
        Ax
        Az
        CD
        VT
    End Enum

    ''' <summary>
    ''' The order gives Fy_meno=0 up to Fxy=4, which matches the numbers rifcodpa assigns to F.
    ''' </summary>
    Public Enum Fxy
        Fy_meno
        Fy_piu
        Fx_meno
        Fx_piu
        Fxy
    End Enum

    Public Enum Bvo
        Bascula_verticale
        Bascula_orizzontale
    End Enum

    Dim pthSwfSlv As String
    Dim ASlv As Axyz
    Dim FSlv As Fxy
    Dim BSlv As Bvo
    Dim PSlv As Integer
    Dim rifcodpaSlv As String
    ''' <summary>
    ''' Assigning "BoFx+Az12" gives B=1 from chars 1-2, F=3 from chars 3-5, A=2 from chars 6-7 and
    ''' Punto=12 from chars 8-9. Each of these setters restarts the movie once more.
    ''' </summary>
    Property rifcodpa() As String
        Get
            Return rifcodpaSlv
        End Get
        Set(ByVal Value As String)
            If Not IsNothing(Value) Then
                rifcodpaSlv = Value
                If Value <> "CD" And Value <> "VT" Then
                    ' A segment that matches no Case leaves the earlier value of that property
                    ' unchanged.
                    Select Case Mid(Value, 1, 2)
                        Case "Bo"
                            Me.B = 1
                        Case "Bv"
                            Me.B = 0
                    End Select
                    Select Case Mid(Value, 3, 3)
                        Case "Fxy"
                            Me.F = 4
                        Case "Fy-"
                            Me.F = 0
                        Case "Fy+"
                            Me.F = 1
                        Case "Fx-"
                            Me.F = 2
                        Case "Fx+"
                            Me.F = 3
                    End Select
                    Select Case Mid(Value, 6, 2)
                        Case "Ax"
                            Me.A = 1
                        Case "Ay"
                            Me.A = 0
                        Case "Az"
                            Me.A = 2
                    End Select
                    ' CInt throws if chars 8-9 are empty or not numeric.
                    Me.Punto = CInt(Mid(Value, 8, 2))
                Else
                    ' Both "CD" and "VT" set A to CD, so the tbA field shows "CD" for either code.
                    Me.A = 3
                End If
                ' The whole code string goes to tbDes unchanged after the parts have been applied.
                Me.renvenixSwf.SetVariable("_root.tbDes.text", Value)
                Me.SetVariabile()
            End If
        End Set
    End Property
    Property pathSwf() As String
        Get
            Return pthSwfSlv
        End Get
        Set(ByVal Value As String)
            pthSwfSlv = Value
            If pthSwfSlv <> "" Then
                With renvenixSwf
                    .Stop()
                    ' If the file is missing, the previous movie stays stopped and a critical
                    ' message is shown.
                    If System.IO.File.Exists(pthSwfSlv) Then
                        .Movie = pthSwfSlv
                        .Play()
                        ' Writes the stored values into the newly loaded movie's text fields,
                        ' which a fresh movie would not otherwise have.
                        Me.A = CInt(ASlv)
                        Me.B = CInt(BSlv)
                        Me.F = CInt(FSlv)
                        Me.Punto = PSlv
                    Else
                        Dim dlgmsg As New RENVENIXDialog.Dialog
                        dlgmsg.RENVENIXMsgBox("Impossibile trovare il file " & pthSwfSlv, False, RENVENIXDialog.Dialog.StyPul.Msg_Critical, True, "Attenzione", Nothing, False, Nothing)
                    End If
                End With
            End If
        End Set
    End Property
    Public Property A() As Integer
        Get
            Return CInt(ASlv)
        End Get
        Set(ByVal Value As Integer)
            ' Value is cast to Axyz without a range check. VT (4) matches no Case, so it is stored
            ' but writes no text.
            If Not IsNothing(Value) Then
                Me.ASlv = CType(Value, Axyz)
                Select Case Me.ASlv
                    Case Axyz.Ax
                        renvenixSwf.SetVariable("_root.tbA.text", "Ax")
                    Case Axyz.Ay
                        renvenixSwf.SetVariable("_root.tbA.text", "Ay")
                    Case Axyz.Az
                        renvenixSwf.SetVariable("_root.tbA.text", "Az")
                    Case Axyz.CD
                        renvenixSwf.SetVariable("_root.tbA.text", "CD")
                End Select
                Me.SetVariabile()
            End If
        End Set
    End Property
    Public Property F() As Integer
        Get
            Return CInt(FSlv)
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(Value) Then
                Me.FSlv = CType(Value, Fxy)
                ' Compares the Integer F against the Fxy members, which works because each
                ' member's value is its position in the enum.
                Select Case Me.F
                    Case Fxy.Fy_meno
                        renvenixSwf.SetVariable("_root.tbF.text", "Fy-")
                    Case Fxy.Fy_piu
                        renvenixSwf.SetVariable("_root.tbF.text", "Fy+")
                    Case Fxy.Fx_meno
                        renvenixSwf.SetVariable("_root.tbF.text", "Fx-")
                    Case Fxy.Fx_piu
                        renvenixSwf.SetVariable("_root.tbF.text", "Fx+")
                    Case Fxy.Fxy
                        renvenixSwf.SetVariable("_root.tbF.text", "Fxy")
                End Select
                Me.SetVariabile()
            End If
        End Set
    End Property
    Property B() As Integer
        Get
            Return CInt(BSlv)
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(Value) Then
                Me.BSlv = CType(Value, Bvo)
                Select Case Me.B
                    Case Bvo.Bascula_orizzontale
                        renvenixSwf.SetVariable("_root.tbTit.text", "Bo")
                    Case Bvo.Bascula_verticale
                        renvenixSwf.SetVariable("_root.tbTit.text", "Bv")
                End Select
                Me.SetVariabile()
            End If
        End Set
    End Property
    Property Punto() As Integer
        Get
            Return PSlv
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(Value) Then
                Me.PSlv = Value
                ' The Integer is passed to SetVariable and converted to its string form.
                Me.renvenixSwf.SetVariable("_root.tbP.text", Me.PSlv)
                Me.SetVariabile()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Restarts playback from frame 1 after every property change, so the movie runs again from its
    ''' start after each update.
    ''' </summary>
    Private Sub SetVariabile()
        With renvenixSwf
            .Stop()
            .GotoFrame(1)
            .Play()
        End With
    End Sub

End Class
End Namespace
