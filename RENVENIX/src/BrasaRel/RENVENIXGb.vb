Namespace BrasaRel
Public Class RENVENIXGb
    Inherits GroupBox

    Private Const Spax As Integer = 0
    Private Const Spay As Integer = 0

    Private SelIndSlv As Integer = -1
    Private linSlv() As String

    Public Event SelectIndex_Changed(ByVal index As Integer)

    Public Property SelectIndex() As Integer
        Get
            Return SelIndSlv
        End Get
        Set(ByVal Value As Integer)
            If SelIndSlv <> Value Then
                Me.SelIndSlv = Value
                If Me.Controls.Count > 0 Then 'se ci sono controlli
                    ' Indexes follow Controls order, so every child of the box counts, not only
                    ' radio buttons.
                    If (Value >= 0) And (Value < Me.Controls.Count) Then 'controllo che l'indice sia corretto
                        Me.Controls.Item(Value).Select() 'seleziono il controllo
                    Else
                        ' An out-of-range index is stored as -1, and the event reports -1.
                        SelIndSlv = -1
                    End If
                Else
                    SelIndSlv = -1
                End If
                RaiseEvent SelectIndex_Changed(SelIndSlv)
            End If
        End Set
    End Property

    Public Property Lines() As String()
        Get
            Return Me.linSlv
        End Get
        Set(ByVal Value As String())
            linSlv = Value
            For j As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls.Item(j) Is RadioButton Then
                    Me.Controls.Item(j).Dispose()
                End If
            Next
            If Not IsNothing(Value) Then
                Dim i As Integer
                Dim x As Integer = 10
                Dim y As Integer = 10
                For i = 0 To linSlv.Length - 1
                    Dim rbTmp As New RadioButton
                    rbTmp.Top = y 'posizione y
                    y = rbTmp.Top + rbTmp.Height + Spay 'nuova coordinata
                    rbTmp.Left = x 'posizione x
                    rbTmp.Text = Value(i) 'testo del controllo
                    Me.Controls.Add(rbTmp) 'aggiungo il controllo al container
                    ' The next column starts when the following button would pass the bottom.
                    ' Example: height 100 and buttons 24 high give tops 10, 34 and 58, since 58+48
                    ' is over 100.
                    If rbTmp.Top + rbTmp.Height * 2 + Spay > Me.Height Then 'se il controllo presenta la sua metà fuori, sposto il controllo successivo sull'asse delle x
                        ' The next column starts to the right of the button just added.
                        x = rbTmp.Left + rbTmp.Width + Spax
                        y = 10
                    End If
                    AddHandler rbTmp.Click, AddressOf rbTmp_Click
                Next
            End If
        End Set
    End Property

    Private Sub rbTmp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' The clicked button's position in Controls becomes the selected index.
        SelectIndex = Me.Controls.IndexOf(rb)
    End Sub

End Class
End Namespace
