' Builds one SQL WHERE fragment from a filter row of controls that is created at runtime for a
' given field name and field type. Setting nomeCampo and tipoCampo makes CreaControlli lay out the
' operator combo, the value input(s) and the OR/AND combo. Every change in those controls calls
' creaCondizione, which rewrites conSqlSlv and raises AggiornaCondizioneSQL. The parent form reads
' the fragment through that event or through CondizioneSQL. Changes to the connector combo also
' raise ModificaCondizioneOR.
Imports System.ComponentModel

Namespace BrasaRel
Partial Public Class RENVENIXCtrRch

    'Il richiamo del sistema di progettazione Windows Form è richiesto per il funzionamento di questo controllo utente.
    'Non modificarlo utilizzando l'editor del codice.

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere del codice di inizializzazione dopo la chiamata a InitializeComponent
    End Sub

    ''' <summary>
    ''' WithEvents lets the Handles clauses further down bind to whichever instance CreaControlli
    ''' assigns; the other handlers are attached with AddHandler.
    ''' </summary>
    Dim WithEvents cbTmp As ComboBox
    Dim WithEvents chkTmp As CheckBox
    Dim WithEvents tbTmp As TextBox
    Dim WithEvents cbOrTmp As ComboBox

    Dim WithEvents dtpDalTmp As DateTimePicker
    Dim WithEvents dtpAlTmp As DateTimePicker
    Dim WithEvents chkValTmp As CheckBox

    ''' <summary>
    ''' Shared state for every method: field type code, the last built condition, field name and the
    ''' name stored by ControlloSuccessivo.
    ''' </summary>
    Dim tipcmpslv, conSqlSlv, nomcmpslv, nomCtrSucSlv As String
    ''' <summary>
    ''' Pixel gap used when placing each created control beside or below the previous one.
    ''' </summary>
    Const disCtrSlv As Integer = 5


    'Eventi da gestire con la maschera madre
    Public Event ModificaCondizioneOR(ByVal sender As RENVENIXCtrRch, ByVal Aggiungi As Boolean)
    ''' <summary>
    ''' Raised at the end of every creaCondizione call with the current conSqlSlv, which may be an
    ''' empty string.
    ''' </summary>
    Public Event AggiornaCondizioneSQL(ByVal condizione As String)

    ' Property Condizione SQL aggiornata
    Public Property CondizioneSQL() As String

        Get
            Return conSqlSlv
        End Get
        Set(ByVal Value As String)
            ' A value written here lasts only until the next control change, because
            ' creaCondizione overwrites conSqlSlv.
            conSqlSlv = Value
        End Set

    End Property

    ' Property di un controllo da abilitare dopo che è stato impostato un valore
    ' NON abilita direttamente il controllo, da gestire con un suo evento
    Public Property ControlloSuccessivo() As String

        Get
            Return nomCtrSucSlv
        End Get
        Set(ByVal Value As String)
            ' Only stored; nothing in this class reads it back.
            nomCtrSucSlv = Value
        End Set

    End Property

    ' Property Nome Campo su cui impostare il filtro dati
    Public Property nomeCampo() As String

        Get
            Return nomcmpslv
        End Get
        Set(ByVal Value As String)
            nomcmpslv = Value
            ' Controls are created only once both name and type are non-empty, so whichever of the
            ' two properties is set last triggers CreaControlli; an unset type is Nothing, which
            ' VB compares as equal to "".
            If Value <> "" AndAlso tipcmpslv <> "" Then
                CreaControlli()
            End If
        End Set

    End Property

    Public Property CbORText() As String

        Get
            ' Requires cbOrTmp to exist, so only the text and date types from CreaControlli
            ' support this property.
            Return cbOrTmp.Text
        End Get
        Set(ByVal Value As String)
            ' Maps the connector text to its index in the combo's fixed item order. Any other
            ' value leaves the selection as it is. An index change fires
            ' cbOrTmp_SelectedIndexChanged, which rebuilds the condition.
            Select Case Value
                Case ""
                    cbOrTmp.SelectedIndex = 0
                Case "OR"
                    cbOrTmp.SelectedIndex = 1
                Case "AND"
                    cbOrTmp.SelectedIndex = 2
            End Select
        End Set

    End Property


    'Property Tipo Campo su cui impostare il filtro (testo, data...)
    Public Property tipoCampo() As String

        Get
            Return tipcmpslv
        End Get
        Set(ByVal Value As String)
            tipcmpslv = Value
            If nomcmpslv <> "" Then
                CreaControlli()
            End If
        End Set

    End Property


    'SUb per la creazione dinamica dei controlli in base al tipo Campo inserito
    Private Sub CreaControlli()
        ' Each type code gets its own layout. The positions of the created controls start from the
        ' default left/top of 0 and are chained through their Left, Width, Top and Height plus
        ' disCtrSlv.
        Select Case tipcmpslv
            Case "chk"
                chkValTmp = New CheckBox
                With chkValTmp
                    .Checked = False
                End With
                AddHandler chkValTmp.CheckedChanged, AddressOf Me.chkValTmp_CheckedChanged
                Me.Controls.Add(chkValTmp)
            ' All these text-like type codes share one layout: operator combo, text box and
            ' connector combo on one row, with the case-sensitivity check box on a second row.
            Case "ntbe", "ntbew", "ntbea", "ncb", "tbr", "tbw", "tbv"
                cbTmp = New ComboBox
                chkTmp = New CheckBox
                tbTmp = New TextBox
                cbOrTmp = New ComboBox
                With cbTmp
                    .Width = 100
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .Items.Add("Contiene")
                    .Items.Add("NON Contiene")
                    .Items.Add("Uguale")
                    .Items.Add("NON Uguale")
                    .Items.Add("Presente")
                    .Items.Add("NON Presente")
                    ' Setting Text on a DropDownList selects the matching item, so this picks the
                    ' first operator by default.
                    .Text = "Contiene"
                End With
                Me.Controls.Add(cbTmp)
                AddHandler cbTmp.SelectedIndexChanged, AddressOf cbTmp_SelectedIndexChanged
                With tbTmp
                    .Text = ""
                    .Left = cbTmp.Left + cbTmp.Width + disCtrSlv
                End With
                Me.Controls.Add(tbTmp)
                AddHandler tbTmp.TextChanged, AddressOf Me.tbTmp_TextChanged
                With cbOrTmp
                    .Left = tbTmp.Left + tbTmp.Width + disCtrSlv
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .Width = 50
                    .Items.Add("")
                    .Items.Add("OR")
                    .Items.Add("AND")
                    .Text = ""
                End With
                Me.Controls.Add(cbOrTmp)
                AddHandler cbOrTmp.SelectedIndexChanged, AddressOf Me.cbOrTmp_SelectedIndexChanged
                With chkTmp
                    .Width = 180
                    .Text = "Maiuscolo / Minuscolo"
                    .Checked = False
                    .Top = cbTmp.Top + cbTmp.Height + disCtrSlv
                    ' The user control grows by the check box height so that the second row is
                    ' visible.
                    Me.Height += chkTmp.Height
                End With
                Me.Controls.Add(chkTmp)
                AddHandler chkTmp.CheckedChanged, AddressOf Me.chkTmp_CheckedChanged
            Case "dtpd"
                cbTmp = New ComboBox
                dtpDalTmp = New DateTimePicker
                dtpAlTmp = New DateTimePicker
                cbOrTmp = New ComboBox
                With cbTmp
                    .Width = 100
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .Items.Add("Giorno")
                    .Items.Add("Dal Al")
                    .Items.Add("Dal")
                    .Items.Add("Al")
                    .Items.Add("Presente")
                    .Items.Add("NON Presente")
                    .Text = "Giorno"
                End With
                Me.Controls.Add(cbTmp)
                AddHandler cbTmp.SelectedIndexChanged, AddressOf Me.cbTmp_SelectedIndexChanged
                AddHandler dtpDalTmp.ValueChanged, AddressOf Me.dtpDAlTmp_ValueChanged
                With dtpDalTmp
                    ' Both pickers start at the current date and time, and the Short format shows
                    ' only the date part.
                    .Value = Now
                    .Width = 100
                    .Format = DateTimePickerFormat.Short
                    .Left = cbTmp.Left + cbTmp.Width + disCtrSlv
                End With
                Me.Controls.Add(dtpDalTmp)
                AddHandler dtpAlTmp.ValueChanged, AddressOf Me.dtpAlTmp_ValueChanged
                With dtpAlTmp
                    .Value = Now
                    .Format = DateTimePickerFormat.Short
                    .Width = 100
                    .Left = dtpDalTmp.Left
                    .Top = dtpDalTmp.Top + dtpDalTmp.Height + disCtrSlv
                    ' Height is reserved for the second picker even though it starts hidden;
                    ' cbTmp_SelectedIndexChanged shows it only for the range operator.
                    Me.Height += dtpAlTmp.Height + disCtrSlv
                    .Visible = False
                End With
                Me.Controls.Add(dtpAlTmp)
                With cbOrTmp
                    .Left = dtpDalTmp.Left + dtpDalTmp.Width + disCtrSlv
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .Width = 50
                    .Items.Add("")
                    .Items.Add("OR")
                    .Items.Add("AND")
                    .Text = ""
                End With
                Me.Controls.Add(cbOrTmp)
                AddHandler cbOrTmp.SelectedIndexChanged, AddressOf Me.cbOrTmp_SelectedIndexChanged
            Case "dttpd"

            Case "chk"

            Case "ntl"

        End Select
    End Sub

    Private Sub dtpTmp_TextChanged(ByVal sender As Object, _
     ByVal e As EventArgs)
        Dim dtpisp As DateTimePicker
        dtpisp = CType(sender, DateTimePicker)
        ' Rebuilds only while the sender picker is visible, so a hidden "Al" picker causes no
        ' rebuild.
        If dtpisp.Visible = True Then
            creaCondizione()
        End If
    End Sub


    Private Sub cbTmp_SelectedIndexChanged(ByVal sender As Object, _
     ByVal e As EventArgs)
        Select Case tipcmpslv
            Case "dtpd"
                ' For a range the connector combo moves down beside the "Al" picker. Any other
                ' operator hides that picker and moves the combo back to the first row.
                If cbTmp.Text = "Dal Al" Then
                    dtpAlTmp.Visible = True
                    cbOrTmp.Top = dtpAlTmp.Top
                Else
                    dtpAlTmp.Visible = False
                    cbOrTmp.Top = dtpDalTmp.Top
                End If
        End Select
        creaCondizione()
    End Sub
    Private Sub tbTmp_TextChanged(ByVal sender As Object, _
     ByVal e As EventArgs)
        creaCondizione()
    End Sub
    Private Sub cbOrTmp_SelectedIndexChanged(ByVal sender As Object, _
     ByVal e As EventArgs)
        ' The condition is rebuilt before the parent is told whether a connector is set, so the
        ' parent sees the new trailing OR/AND first.
        creaCondizione()
        If cbOrTmp.Text = "" Then
            RaiseEvent ModificaCondizioneOR(Me, False)
        Else
            RaiseEvent ModificaCondizioneOR(Me, True)
        End If
    End Sub
    Private Sub chkValTmp_CheckedChanged(ByVal sender As Object, _
     ByVal e As EventArgs)
        creaCondizione()
    End Sub

    Private Sub chkTmp_CheckedChanged(ByVal sender As Object, _
     ByVal e As EventArgs)
        creaCondizione()
    End Sub

    'Sub finale con le query
    Public Sub creaCondizione()
        Dim conDaSlv, conAlSlv As String
        Select Case tipcmpslv
            Case "chk"
                ' Boolean.ToString gives True or False, so a field Attivo with the box ticked
                ' yields "Attivo = True".
                conSqlSlv = nomcmpslv & " = " & chkValTmp.Checked.ToString

            Case "ntbe", "ntbew", "ntbea", "ncb", "tbr", "tbw", "tbv"
                ' With empty text, only Presente and NON Presente produce a condition. Any other
                ' operator clears CondizioneSQL. Presente and NON Presente ignore the text.
                If tbTmp.Text <> "" AndAlso cbTmp.Text <> "Presente" AndAlso cbTmp.Text <> "NON Presente" Then
                    Select Case cbTmp.Text
                        Case "Contiene"
                            ' A ticked box means case-sensitive matching. Unticked, both the field
                            ' and the value are wrapped in upper. For example, Contiene on Cognome
                            ' with text O'Neil gives "upper (Cognome) Like upper ('%O''Neil%')".
                            If chkTmp.Checked Then
                                conSqlSlv = nomcmpslv & " Like '%" & SQLsafe(tbTmp.Text) & "%'"
                            Else
                                conSqlSlv = "upper (" & nomcmpslv & ") Like upper ('%" & SQLsafe(tbTmp.Text) & "%')"
                            End If
                        Case "NON Contiene"
                            If chkTmp.Checked Then
                                conSqlSlv = nomcmpslv & " NOT Like '%" & SQLsafe(tbTmp.Text) & "%'"
                            Else
                                conSqlSlv = "upper (" & nomcmpslv & ") NOT Like upper ('%" & SQLsafe(tbTmp.Text) & "%')"
                            End If
                        Case "Uguale"
                            If chkTmp.Checked Then
                                conSqlSlv = nomcmpslv & " = '" & SQLsafe(tbTmp.Text) & "'"
                            Else
                                conSqlSlv = "upper (" & nomcmpslv & ") =  upper ('" & SQLsafe(tbTmp.Text) & "')"
                            End If
                        Case "NON Uguale"
                            If chkTmp.Checked Then
                                conSqlSlv = nomcmpslv & " <> '" & SQLsafe(tbTmp.Text) & "'"
                            Else
                                conSqlSlv = "upper (" & nomcmpslv & ") <>  upper ('" & SQLsafe(tbTmp.Text) & "')"
                            End If
                    End Select
                    ' The connector is appended with surrounding spaces as a trailing part of this
                    ' fragment, so another condition can follow it directly.
                    Select Case cbOrTmp.Text
                        Case ""
                        Case "OR"
                            conSqlSlv += " OR "
                        Case "AND"
                            conSqlSlv += " AND "
                    End Select
                Else
                    Select Case cbTmp.Text
                        Case "Presente"
                            ' Presente on a text field excludes both NULL and empty strings; NON
                            ' Presente matches either.
                            conSqlSlv = "(Not " & nomcmpslv & " IS NULL AND " & nomcmpslv & "<>'')"
                        Case "NON Presente"
                            conSqlSlv = "(" & nomcmpslv & " IS NULL OR " & nomcmpslv & "='')"
                        Case Else
                            conSqlSlv = ""
                    End Select
                    ' The connector is added only when a condition exists, so a cleared filter
                    ' emits no dangling OR/AND.
                    If conSqlSlv <> "" AndAlso cbOrTmp.Text <> "" Then
                        conSqlSlv += " " & cbOrTmp.Text & " "
                    End If
                End If
            Case "dtpd"
                ' A condition is built only when the start picker reports Checked; otherwise
                ' conSqlSlv keeps its previous value and is raised unchanged.
                If dtpDalTmp.Checked = True Then
                    Select Case cbTmp.Text
                        Case "Giorno"
                            ' Dates are written as month/day/year with no zero padding and no time
                            ' part, inside quotes. The fifth day of the third month therefore
                            ' appears as 3/5/ followed by the year.
                            conSqlSlv = nomcmpslv & " = '" & dtpDalTmp.Value.Month & "/" & dtpDalTmp.Value.Day & "/" & dtpDalTmp.Value.Year & "'"
                        Case "Dal Al"
                            ' If the start date is later than the end date, the two are swapped,
                            ' so the range always runs from the lower date to the higher one with
                            ' inclusive bounds.
                            If dtpDalTmp.Value <= dtpAlTmp.Value Then
                                conDaSlv = dtpDalTmp.Value.Month & "/" & dtpDalTmp.Value.Day & "/" & dtpDalTmp.Value.Year
                                conAlSlv = dtpAlTmp.Value.Month & "/" & dtpAlTmp.Value.Day & "/" & dtpAlTmp.Value.Year
                                conSqlSlv = nomcmpslv & " >= '" & conDaSlv & "' AND " & nomcmpslv & " <= '" & conAlSlv & "'"
                            Else
                                conDaSlv = dtpAlTmp.Value.Month & "/" & dtpAlTmp.Value.Day & "/" & dtpAlTmp.Value.Year
                                conAlSlv = dtpDalTmp.Value.Month & "/" & dtpDalTmp.Value.Day & "/" & dtpDalTmp.Value.Year
                                conSqlSlv = nomcmpslv & " >= '" & conDaSlv & "' AND " & nomcmpslv & " <= '" & conAlSlv & "'"
                            End If
                        Case "Dal"
                            conDaSlv = dtpDalTmp.Value.Month & "/" & dtpDalTmp.Value.Day & "/" & dtpDalTmp.Value.Year
                            conSqlSlv = nomcmpslv & " >= '" & conDaSlv & "'"
                        Case "Al"
                            ' "Al" uses the first picker's date as its upper bound, because only
                            ' "Dal Al" shows the second picker.
                            conDaSlv = dtpDalTmp.Value.Month & "/" & dtpDalTmp.Value.Day & "/" & dtpDalTmp.Value.Year
                            conSqlSlv = nomcmpslv & " <= '" & conDaSlv & "'"
                        Case "Presente"
                            ' Date presence checks only for NULL, unlike the text branch, which
                            ' also tests for an empty string.
                            conSqlSlv = "Not " & nomcmpslv & " IS NULL "
                        Case "NON Presente"
                            conSqlSlv = nomcmpslv & " IS NULL "
                    End Select
                    Select Case cbOrTmp.Text
                        Case ""
                        Case "OR"
                            conSqlSlv += " OR "
                        Case "AND"
                            conSqlSlv += " AND "
                    End Select
                End If
            Case "dttpd"

            Case "chk"

            Case "ntl"
        End Select
        ' Runs for every type code; codes with no branch raise whatever conSqlSlv already held.
        RaiseEvent AggiornaCondizioneSQL(conSqlSlv)
    End Sub

    Private Function SQLsafe(ByVal st As String) As String
        ' Doubles each single quote so the value stays inside its quoted SQL literal, for example
        ' O'Neil becomes O''Neil.
        Return Replace(st, "'", "''")
    End Function
    Private Sub dtpDAlTmp_ValueChanged(ByVal sender As Object, _
     ByVal e As EventArgs) Handles dtpDalTmp.ValueChanged
        ' Any change to the start date rebuilds the condition, including a change of its Checked
        ' state as reported through ValueChanged.
        creaCondizione()

    End Sub

    Private Sub dtpAlTmp_ValueChanged(ByVal sender As Object, _
     ByVal e As EventArgs) Handles dtpAlTmp.ValueChanged
        ' Any change to the end date rebuilds the condition; only the "Dal Al" operator reads this
        ' picker.
        creaCondizione()

    End Sub
End Class
End Namespace
