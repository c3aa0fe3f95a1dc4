' Provides a checkbox-enabled search filter for one field, built as a chain of RENVENIXCtrRch rows
' inside panCtrRch. Checking the box creates the first row. Each row can raise
' ModificaCondizioneOR to add a successor row or remove its current one. Rows are linked through
' Name and ControlloSuccessivo. Panel and control heights track the rows added and removed. When
' any row raises AggiornaCondizioneSQL, the rows' CondizioneSQL values are joined and raised again
' with this control as sender.
Namespace BrasaRel
Public Class RENVENIXGstRchAva
    Inherits RENVENIXUserControl

#Region " definizione delle property e degli eventi del controllo "
    ''' <summary>
    ''' Part of the collapsed height: unchecking sets it to 5 + 27 = 32.
    ''' </summary>
    Private Const cstDisYCnt As Short = 5

    Dim tipcmpslv As String
    Dim conSqlSlv As String
    Dim nomcmpslv As String
    ''' <summary>
    ''' Margin added to a row's width when sizing this control.
    ''' </summary>
    Private Const disCtrSlv As Integer = 5

    Public Event AggiornaCondizioneSQL(ByVal sender As RENVENIXGstRchAva, ByVal condizione As String)

    Public Property CondizioneSQL() As String
        Get
            Return conSqlSlv
        End Get
        Set(ByVal Value As String)
            conSqlSlv = Value
        End Set
    End Property

    Public Property TestoChk() As String
        Get
            Return chkCmp.Text
        End Get
        Set(ByVal Value As String)
            chkCmp.Text = Value
            ' An empty value falls back to the field name as it is at that moment.
            If Value = "" Then
                chkCmp.Text = nomcmpslv
            End If
        End Set
    End Property

    Public Property nomeCampo() As String
        Get
            Return nomcmpslv
        End Get
        Set(ByVal Value As String)
            nomcmpslv = Value
        End Set
    End Property

    Public Property tipoCampo() As String
        Get
            Return tipcmpslv
        End Get
        Set(ByVal Value As String)
            tipcmpslv = Value
        End Set
    End Property

    Public Property abilitato() As Boolean
        Get
            Return chkCmp.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkCmp.Checked = Value
        End Set
    End Property
#End Region

    Private Sub chkCmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCmp.CheckedChanged
        If chkCmp.Checked Then
            ' Without both a field name and a type, checking shows nothing and creates no row.
            If Not nomcmpslv = "" And Not tipcmpslv = "" Then
                panCtrRch.Visible = True
                If panCtrRch.Controls.Count = 0 Then
                    Dim renvenixCtrRchTmp As New RENVENIXCtrRch
                    With renvenixCtrRchTmp
                        .nomeCampo = nomcmpslv
                        .tipoCampo = tipcmpslv
                        ' The first row is named "0" (the count before adding); later rows are
                        ' named by adding 1 to the sender's name.
                        .Name = panCtrRch.Controls.Count
                        .Dock = DockStyle.Top
                    End With

                    AddHandler renvenixCtrRchTmp.ModificaCondizioneOR, AddressOf renvenixCtrRchTmp_ModificaCondizioneOR
                    AddHandler renvenixCtrRchTmp.AggiornaCondizioneSQL, AddressOf renvenixCtrRchTmp_AggiornaCondizione

                    Me.Width = renvenixCtrRchTmp.Width + disCtrSlv

                    panCtrRch.Controls.Add(renvenixCtrRchTmp)
                Else
                    ' Re-checking keeps the existing rows and restores height using the first
                    ' row's height for each one, e.g. two rows of 30 add 60.
                    Me.Height = Me.Height + (panCtrRch.Controls(0).Height * panCtrRch.Controls.Count)
                End If
            End If
        Else
            panCtrRch.Visible = False
            ' Rows stay in the panel while hidden, so re-checking can reuse them.
            Me.Height = Me.cstDisYCnt + 27
        End If
    End Sub

    ''' <summary>
    ''' Fires for every row added, including those from ModificaCondizioneOR; it grows both panel
    ''' and control by the row's height, then has the row build its condition.
    ''' </summary>
    Private Sub panCtrRch_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles panCtrRch.ControlAdded
        Dim renvenixCtrRchTmp As RENVENIXCtrRch = CType(e.Control, RENVENIXCtrRch)

        With panCtrRch
            .Height += renvenixCtrRchTmp.Height
        End With
        Me.Height += renvenixCtrRchTmp.Height

        renvenixCtrRchTmp.creaCondizione()
    End Sub

    ''' <summary>
    ''' Fires when Dispose removes a row, shrinking by the same height added on insertion.
    ''' </summary>
    Private Sub panCtrRch_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles panCtrRch.ControlRemoved
        Dim renvenixCtrRchTmp As RENVENIXCtrRch = CType(e.Control, RENVENIXCtrRch)

        With panCtrRch
            .Height -= renvenixCtrRchTmp.Height
        End With
        Me.Height -= renvenixCtrRchTmp.Height
    End Sub

    Private Sub renvenixCtrRchTmp_AggiornaCondizione(ByVal condizione As String)
        CondizioneSQL = ""

        ' New rows are moved to index 0 by BringToFront, so walking down from the last index joins
        ' the first row first: rows 0 and 1 sit as [1, 0], giving row 0 then row 1.
        For i As Integer = panCtrRch.Controls.Count - 1 To 0 Step -1
            Dim renvenixCtrRchTmp As RENVENIXCtrRch = panCtrRch.Controls(i)
            CondizioneSQL = CondizioneSQL & renvenixCtrRchTmp.CondizioneSQL
        Next

        RaiseEvent AggiornaCondizioneSQL(Me, conSqlSlv)
    End Sub

    Private Sub renvenixCtrRchTmp_ModificaCondizioneOR(ByVal sender As RENVENIXCtrRch, ByVal Aggiungi As Boolean)
        If Aggiungi Then
            ' A row gets at most one successor; if it already has one, only its condition is
            ' rebuilt.
            If sender.ControlloSuccessivo = "" Then
                Dim renvenixCtrRchTmp As New RENVENIXCtrRch

                With renvenixCtrRchTmp
                    .nomeCampo = nomcmpslv
                    .tipoCampo = tipcmpslv
                    .Name = CInt(sender.Name) + 1

                    sender.ControlloSuccessivo = .Name

                    .Dock = DockStyle.Top
                End With

                AddHandler renvenixCtrRchTmp.ModificaCondizioneOR, AddressOf renvenixCtrRchTmp_ModificaCondizioneOR
                AddHandler renvenixCtrRchTmp.AggiornaCondizioneSQL, AddressOf renvenixCtrRchTmp_AggiornaCondizione

                panCtrRch.Controls.Add(renvenixCtrRchTmp)
                renvenixCtrRchTmp.BringToFront()
            End If
        Else
            ' With a single row there is nothing to remove.
            If panCtrRch.Controls.Count >= 2 Then
                For i As Integer = 0 To panCtrRch.Controls.Count - 1
                    Dim renvenixCtrRchTmp As RENVENIXCtrRch = panCtrRch.Controls(i)

                    ' Splices the successor out of the chain: the sender takes over its OR text
                    ' and its successor, so 0→1→2 becomes 0→2 before row 1 is disposed.
                    If renvenixCtrRchTmp.Name = sender.ControlloSuccessivo Then
                        sender.CbORText = renvenixCtrRchTmp.CbORText
                        sender.ControlloSuccessivo = renvenixCtrRchTmp.ControlloSuccessivo

                        renvenixCtrRchTmp.Dispose()

                        Exit For
                    End If
                Next
            End If
        End If

        ' Runs after both adding and removing, so the sender's condition reflects its new
        ' successor.
        sender.creaCondizione()

    End Sub
End Class
End Namespace
