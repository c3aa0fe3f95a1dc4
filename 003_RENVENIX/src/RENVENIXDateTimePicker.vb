Partial Public Class RENVENIXDateTimePicker

    Public Sub New()
        MyBase.New()

        'tutte le chiamate richieste da Progettazione Windows Form.
        InitializeComponent()

        'aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    ''' <summary>
    ''' Value is returned only while Checked is true, so an unticked picker never hands out its
    ''' date.
    ''' </summary>
    Public Property DBValue() As Date
        Get
            If Me.Checked Then
                Return Me.Value
            Else
                Return Convert.ToDateTime(DBNull.Value)
            End If
        End Get
        Set(ByVal Value As Date)
            If Convert.IsDBNull(Me.Value) Then
                Me.Checked = True
            Else
                Me.Value = Convert.ToDateTime(Value)
            End If
        End Set
    End Property

End Class
