Partial Public Class RENVENIXDateTimePicker

    Public Sub New()
        MyBase.New()

        'tutte le chiamate richieste da Progettazione Windows Form.
        InitializeComponent()

        'aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    ''' <summary>
    ''' Value is returned only while Checked is true, so an unticked picker never hands out its
    ''' date: it gives DBNull, the database NULL. The property is an Object so that it can carry
    ''' DBNull both ways; DBNull unticks the picker, a date ticks it.
    ''' </summary>
    Public Property DBValue() As Object
        Get
            If Me.Checked Then
                Return Me.Value
            Else
                Return DBNull.Value
            End If
        End Get
        Set(ByVal Value As Object)
            If Convert.IsDBNull(Value) Then
                Me.Checked = False
            Else
                Me.Value = Convert.ToDateTime(Value)
                Me.Checked = True
            End If
        End Set
    End Property

End Class
