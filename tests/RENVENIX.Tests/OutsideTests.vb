Imports System.Drawing
Imports System.Windows.Forms
Imports ComponentGo.Calendars
Imports Dundas.Charting.WinControl
Imports Npgsql
Imports RENVENIX.BrasaRel
Imports RENVENIX.RENVENIXDialog
Imports Xunit
Imports App = RENVENIX.BrasaRel.RENVENIXScheduler.Appuntamento

''' <summary>
''' Controlli sui componenti esterni: ogni controllo gira sul suo sostituto di stubs/ e si
''' rilegge dal sostituto quello che il codice del progetto gli ha dato.
''' </summary>
<Collection("UI")>
Public Class OutsideTests

#Region "RENVENIXScheduler"
    ''' <summary>
    ''' Builds a time on one fixed test day from a number of hours after midnight, so fractions give
    ''' half hours: Ore(14.5) is 14:30 and Ore(0) is that day's midnight.
    ''' </summary>
    Private Shared Function Ore(ByVal h As Double) As Date
        Return New Date(2024, 3, 4).AddHours(h)
    End Function

    ''' <summary>
    ''' The scheduler hosts its ComboCalendar as a direct child, and First throws if there is none.
    ''' </summary>
    Private Shared Function Calendario(ByVal sch As RENVENIXScheduler) As ComboCalendar
        Return sch.Controls.OfType(Of ComboCalendar)().First()
    End Function

    ''' <summary>
    ''' Each scheduler appointment keeps one calendar Appointment per resource row. The cast exposes
    ''' the calendar-side start, end, resource index and link flag that the assertions read.
    ''' </summary>
    Private Shared Function SubApp(ByVal a As App, Optional ByVal i As Integer = 0) As Appointment
        Return CType(a.SubApp(i), Appointment)
    End Function

    ''' <summary>Un appuntamento dell'host con le righe indicate.</summary>
    Private Shared Function Nuovo(ByVal sch As RENVENIXScheduler, ByVal id As String, ByVal da As Double, ByVal a As Double, ByVal ParamArray righe As Integer()) As App
        ' The same string is passed both as the positional id and as the named id argument, so the
        ' scheduler lookups by ID and SetLink can find the appointment by that text.
        Dim app As New App(Ore(da), Ore(a), "host", id, App.TIPOAPP.APPUNTAMENTO, id:=id)
        ' Each listed row index becomes one sub-appointment, in the order given. For example,
        ' Nuovo(..., 1, 0) makes SubApp(0) sit on row 1 and SubApp(1) on row 0.
        For Each r As Integer In righe
            Assert.True(app.AddRes(r))
        Next
        ' Rows are added before the appointment is handed to the scheduler, so the scheduler
        ' receives it complete with all its sub-appointments.
        Assert.True(sch.AddApp(app))
        Return app
    End Function

    Private Shared Function Scheduler(ByVal frm As Form) As RENVENIXScheduler
        Dim sch As New RENVENIXScheduler With {.Dock = DockStyle.Fill}
        frm.Controls.Add(sch)
        ' The form is shown before the resources are added, so the control already has a handle
        ' and a layout when the rows and mouse coordinates are computed.
        frm.Show()
        ' Row 0 is Mario and row 1 is Luca. Clic and the row indexes in every RENVENIXScheduler
        ' test rely on this order.
        sch.AddRes("Mario")
        sch.AddRes("Luca")
        Return sch
    End Function

    ''' <summary>
    ''' Sceglie una voce del menu a tendina che il controllo ha appena aperto (sotto Mono PerformClick
    ''' non arriva a ItemClicked, quindi si alza l'evento del menu).
    ''' </summary>
    Private Shared Sub Menu(ByVal sch As RENVENIXScheduler, ByVal voce As String)
        Const nonPub = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The context menu is a non-public instance property of the scheduler. If that property
        ' were renamed, GetProperty would return Nothing and this line would throw.
        Dim mnu = CType(GetType(RENVENIXScheduler).GetProperty("menuTendina", nonPub).GetValue(sch), ContextMenuStrip)
        ' The match is on the exact visible text, and First throws if the menu that was just
        ' opened has no such item.
        Dim item = mnu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = voce)
        ' Calling the protected OnItemClicked of ToolStrip on the menu raises ItemClicked with the
        ' chosen item, as a real click would.
        GetType(ToolStrip).GetMethod("OnItemClicked", nonPub).Invoke(mnu, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ''' <summary>
    ''' Pressioni del mouse sul calendario come il controllo le riceve (la seconda di un doppio clic ha
    ''' Clicks 2), alla riga data e a metà della cella dell'ora data: il controllo imposta celle di 30
    ''' minuti larghe 15, la colonna delle risorse larga 140 e righe alte 30.
    ''' </summary>
    Private Shared Sub Clic(ByVal cal As ComboCalendar, ByVal tasto As MouseButtons, ByVal ora As Double, ByVal riga As Integer, Optional ByVal doppio As Boolean = False)
        ' Calling the protected OnMouseDown directly feeds the calendar its mouse handling without
        ' a real message loop or cursor.
        Dim premi = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' A double click is sent as two presses, with Clicks set to 1 and then 2, so the control
        ' sees the second press as the one that completes the double click.
        For n As Integer = 1 To If(doppio, 2, 1)
            ' Worked example: ora 12, riga 1 gives x = 140 + 12·30 + 7 = 507 and y = 1·30 + 15 =
            ' 45. That point is a few pixels into the 12:00 cell, vertically centred in Luca's
            ' row.
            premi.Invoke(cal, {New MouseEventArgs(tasto, n, 140 + CInt(ora * 30) + 7, riga * 30 + 15, 0)})
        Next
    End Sub

    ''' <summary>
    ''' Drives one scheduler end to end: it loads resources and a linked pair, creates appointments
    ''' by double click, then moves, stretches, swaps and deletes them. At each step it checks both
    ''' the calendar and the events raised to the host.
    ''' </summary>
    <Fact>
    Public Sub SchedulerTieneRisorseAppuntamentiELegamiEPassaGliEventiAllHost()
        Using frm As New Form With {.Width = 800}
            Dim sch = Scheduler(frm)
            Dim cal = Calendario(sch)
            Dim eventi As New List(Of String)
            Dim nuovi As New List(Of App)
            AddHandler sch.NewAppEvent, Sub(s, a) nuovi.Add(a)
            AddHandler sch.AppChangedEvent, Sub(s, a) eventi.Add("mod " & a.ID)
            AddHandler sch.AppMovedEvent, Sub(a, b) eventi.Add("spo " & a.ID & "-" & b.ID)
            AddHandler sch.SwappedAppEvent, Sub(p, a, b) eventi.Add("sca " & a.ID & "-" & b.ID)
            ' The handler must take the index array ByRef to match the DelAppEvent delegate. It
            ' records the deleted row indexes joined by commas.
            AddHandler sch.DelAppEvent, Sub(s As RENVENIXScheduler, a As App, ByRef idx As Integer()) eventi.Add("eli " & a.ID & " " & String.Join(",", idx))

            Dim a1 = Nuovo(sch, "A1", 9, 10, 0)
            Dim a2 = Nuovo(sch, "A2", 10, 11, 0)
            ' A1 (9–10) is linked to A2 (10–11). The flag LinkWithNext on A1's first
            ' sub-appointment and GetNextApp both reflect this link.
            Assert.True(sch.SetLink("A1", "A2"))
            sch.CurVis = RENVENIXScheduler.TIPOVIS.GIORNO
            ' The day view is selected and positioned on the test day, so hours map onto the
            ' calendar columns that Clic computes.
            sch.CurDat = Ore(0)
            Assert.Equal({"Mario", "Luca"}, cal.Resources.Select(Function(r) r.Text))
            Assert.Equal(2, cal.Appointments.Count)
            Assert.True(SubApp(a1).LinkWithNext)
            Assert.Same(a2, sch.GetNextApp(a1))
            Assert.Equal(CalendarView.Daily, cal.CurrentView)
            Assert.Equal(Ore(0), cal.FirstDateTime)

            ' Doppio clic su due celle della riga di Luca: due appuntamenti nuovi, ognuno col suo ID
            ' e la sua mezz'ora; sotto l'ultima riga nessuno.
            For Each h As Integer In {12, 14}
                ' Double clicks at 12:00 and 14:00 on Luca's row each create one appointment,
                ' raised through NewAppEvent.
                Clic(cal, MouseButtons.Left, h, 1, True)
            Next
            ' Row 2 lies below the last resource row, so this double click must not add a third
            ' appointment, which the count of 2 checks.
            Clic(cal, MouseButtons.Left, 16, 2, True)
            Assert.Equal(2, nuovi.Count)
            Assert.All(nuovi, Sub(a) Assert.Same(a, sch.GetApp(a.ID)))
            Assert.NotEqual(nuovi(0).ID, nuovi(1).ID)
            Assert.Equal(1, SubApp(nuovi(1)).ResourceIndex)
            ' A new appointment covers exactly one 30-minute cell: the click at 14 gives
            ' 14:00–14:30.
            Assert.Equal({Ore(14), Ore(14.5)}, {nuovi(1).DataInizioSlv, nuovi(1).DataFineSlv})

            ' Spostato su un'altra riga, allungato, scambiato col successivo, eliminato.
            SubApp(nuovi(0)).ResourceIndex = 0
            ' Setting ResourceIndex and then raising OnAppointmentChanged reproduces what the
            ' calendar reports after a drag to another row. The scheduler must copy the new row
            ' into IdxRisSlv.
            cal.OnAppointmentChanged(New AppointmentEventArgs(SubApp(nuovi(0)), AppointmentChangeReason.Move))
            Assert.Equal({0}, nuovi(0).IdxRisSlv)
            SubApp(nuovi(1)).End = Ore(16)
            ' A Span change is how the calendar reports a resize. The scheduler must take the new
            ' end time, 16:00, into DataFineSlv.
            cal.OnAppointmentChanged(New AppointmentEventArgs(SubApp(nuovi(1)), AppointmentChangeReason.Span))
            Assert.Equal(Ore(16), nuovi(1).DataFineSlv)
            ' A right click at 9:00 on Mario's row lands on A1 (9–10), which becomes the target of
            ' the context menu.
            Clic(cal, MouseButtons.Right, 9, 0)
            Menu(sch, "Scambia col successivo")
            ' After the swap A2 takes A1's start and vice versa. The chain order is reversed too,
            ' so A1 now follows A2.
            Assert.Equal(Ore(9), a2.DataInizioSlv)
            Assert.Equal(Ore(10), a1.DataInizioSlv)
            Assert.Same(a1, sch.GetNextApp(a2))
            ' 15:00 on Luca's row falls inside the second new appointment, which was stretched to
            ' 14:00–16:00.
            Clic(cal, MouseButtons.Right, 15, 1)
            ' The timer must be started before the menu action, because the confirmation dialog is
            ' modal and Menu does not return until it closes. The timer ticks inside the dialog's
            ' own loop and presses keyOk.
            Dim tmr = Rispondi(Of frmDia)("keyOk")
            Menu(sch, "Elimina appuntamento")
            ' Disposing the timer stops it even if no dialog appeared, so it cannot click a dialog
            ' from a later test.
            tmr.Dispose()
            Assert.Null(sch.GetApp(nuovi(1).ID))
            Assert.DoesNotContain(SubApp(nuovi(1)), cal.Appointments)
            ' The exact list pins both order and content. There is one change event per edit and a
            ' swap event, and the delete event reports row index 1. No move event is expected from
            ' any of these steps.
            Assert.Equal({"mod " & nuovi(0).ID, "mod " & nuovi(1).ID, "sca A1-A2", "eli " & nuovi(1).ID & " 1"}, eventi)
        End Using
    End Sub

    ''' <summary>
    ''' Scambiati i primi due di una catena di tre, il terzo segue quello che ora sta secondo.
    ''' </summary>
    <Fact>
    Public Sub ScambioTieneLegatoIlTerzo()
        Using frm As New Form With {.Width = 800}
            Dim sch = Scheduler(frm)
            Dim a = Nuovo(sch, "A", 9, 10, 0)
            Dim b = Nuovo(sch, "B", 10, 11, 0)
            Dim c = Nuovo(sch, "C", 11, 12, 0)
            ' And, unlike AndAlso, evaluates both calls, so the second link is always attempted.
            ' This builds the chain A-B-C.
            Assert.True(sch.SetLink("A", "B") And sch.SetLink("B", "C"))
            sch.CurVis = RENVENIXScheduler.TIPOVIS.GIORNO
            sch.CurDat = Ore(0)
            Clic(Calendario(sch), MouseButtons.Right, 9, 0)
            Menu(sch, "Scambia col successivo")
            ' After swapping A and B the chain reads B-A-C, so C's predecessor must now be A.
            Assert.Same(b, sch.GetPrevApp(a))
            Assert.Same(a, sch.GetPrevApp(c))
        End Using
    End Sub

    ''' <summary>
    ''' Una catena legata si sposta tutta insieme quando l'host (per gli appuntamenti condivisi
    ''' l'utente) lo consente, altrimenti torna tutta al suo posto.
    ''' </summary>
    <Theory>
    <InlineData("keyOk", True)>
    <InlineData("keyNO", False)>
    Public Sub CatenaLegataSiSpostaOTornaTuttaInsieme(ByVal risposta As String, ByVal spostata As Boolean)
        Using frm As New Form
            Dim sch = Scheduler(frm)
            Dim a = Nuovo(sch, "A", 9, 10, 0)
            ' B has rows on both resources, which makes it shared. That is why the dialog text is
            ' checked for "condiviso".
            Dim b = Nuovo(sch, "B", 10, 11, 0, 1)
            sch.SetLink("A", "B")
            Dim mossi As String = Nothing
            ' Only the last move event is kept. It stays Nothing if the host refuses the move.
            AddHandler sch.AppMovedEvent, Sub(p, u) mossi = p.ID & "-" & u.ID
            ' Every sub-appointment of both A and B is shifted two hours, as the calendar does
            ' when a linked chain is dragged together. Only then is the change reported.
            For Each x As App In {a, b}
                For Each s As Appointment In x.SubApp
                    s.Start = s.Start.AddHours(2)
                    s.End = s.End.AddHours(2)
                Next
            Next
            ' The reader runs before the button is pressed, so the message text is checked while
            ' the dialog is still open.
            Dim tmr = Rispondi(Of frmDia)(risposta, Sub(f) Assert.Contains("condiviso", Trova(f, "tbMsg").Text))
            ' The drag is reported on A's sub-appointment only. The scheduler decides for the
            ' whole chain.
            Calendario(sch).OnAppointmentChanged(New AppointmentEventArgs(SubApp(a), AppointmentChangeReason.Drag))
            tmr.Dispose()
            ' Worked example: with keyOk every start moves by 2 hours (A 11, B 12). With keyNO
            ' every start returns to its original value (A 9, B 10). The check covers both of B's
            ' rows.
            Dim dh As Double = If(spostata, 2, 0)
            Assert.Equal(If(spostata, "A-B", Nothing), mossi)
            Assert.Equal({Ore(9 + dh), Ore(10 + dh)}, {a.DataInizioSlv, b.DataInizioSlv})
            Assert.Equal({Ore(9 + dh), Ore(10 + dh), Ore(10 + dh)}, {SubApp(a).Start, SubApp(b).Start, SubApp(b, 1).Start})
        End Using
    End Sub

    ''' <summary>
    ''' Dragging a shared, linked appointment by its second row is refused with a message about the
    ''' main resource, and everything stays where it was.
    ''' </summary>
    <Fact>
    Public Sub AppuntamentoLegatoSiSpostaSoloDallaSuaPrimaRiga()
        Using frm As New Form
            Dim sch = Scheduler(frm)
            Nuovo(sch, "A", 9, 10, 0)
            Dim b = Nuovo(sch, "B", 10, 11, 0, 1)
            sch.SetLink("A", "B")
            Dim mossi As Boolean
            AddHandler sch.AppMovedEvent, Sub(p, u) mossi = True
            ' SubApp(b, 1) is B's row on Luca, which is not its first row, so this drag does not
            ' come from B's main resource.
            SubApp(b, 1).Start = Ore(12)
            SubApp(b, 1).End = Ore(13)
            Dim tmr = Rispondi(Of frmDia)("keyOk", Sub(f) Assert.Contains("risorsa principale", Trova(f, "tbMsg").Text))
            Calendario(sch).OnAppointmentChanged(New AppointmentEventArgs(SubApp(b, 1), AppointmentChangeReason.Drag))
            tmr.Dispose()
            ' The refusal raises no move event, and both the calendar row and B's own start go
            ' back to 10:00.
            Assert.False(mossi)
            Assert.Equal(Ore(10), SubApp(b, 1).Start)
            Assert.Equal(Ore(10), b.DataInizioSlv)
        End Using
    End Sub

    ''' <summary>
    ''' Eliminare B, condiviso e in mezzo alla catena A-B-C: "Elimina tutti" unisce A e C,
    ''' "Elimina selezionato" toglie solo la riga scelta e lascia la catena, "Annulla" non tocca nulla.
    ''' </summary>
    <Theory>
    <InlineData("keyOk", "1,0", "C", "A")>
    <InlineData("keyNO", "1", "B", "B")>
    <InlineData("keyCan", Nothing, "B", "B")>
    Public Sub EliminareUnAppuntamentoCondivisoInCatena(ByVal risposta As String, ByVal righe As String, ByVal dopoA As String, ByVal primaDiC As String)
        Using frm As New Form
            Dim sch = Scheduler(frm)
            Dim a = Nuovo(sch, "A", 9, 10, 0)
            ' B is listed with row 1 before row 0, so its first sub-appointment is on Luca.
            ' SelectedResource then picks that same row.
            Dim b = Nuovo(sch, "B", 10, 11, 1, 0)
            Dim c = Nuovo(sch, "C", 11, 12, 0)
            sch.SetLink("A", "B")
            sch.SetLink("B", "C")
            ' The start value {-1} makes the final comparison fail if DelAppEvent is never raised.
            ' In the cancel case the event must therefore still be raised, with a Nothing index
            ' array.
            Dim eliminate As Integer() = {-1}
            AddHandler sch.DelAppEvent, Sub(s As RENVENIXScheduler, x As App, ByRef idx As Integer()) eliminate = idx
            sch.SelectedResource = sch.GetRes(1)
            ' keyOk, keyNO and keyCan answer the three-way question that DelApp asks for a shared
            ' appointment.
            Dim tmr = Rispondi(Of frmDia)(risposta)
            ' DelApp returns False only when the user cancels.
            Assert.Equal(righe IsNot Nothing, sch.DelApp(b))
            tmr.Dispose()
            ' "1,0" means both rows were removed. "1" means only Luca's row was removed.
            Assert.Equal(righe, If(eliminate Is Nothing, Nothing, String.Join(",", eliminate)))
            ' Only "delete all" takes B out of the chain and joins A directly to C. In the other
            ' two cases B stays between them.
            Assert.Equal(dopoA, sch.GetNextApp(a).ID)
            Assert.Equal(primaDiC, sch.GetPrevApp(c).ID)
            ' The sub-appointment list shrinks only when a single row is deleted. After "delete
            ' all" B's own object still holds both rows.
            Assert.Equal(If(risposta = "keyNO", 1, 2), b.SubApp.Count)
        End Using
    End Sub
#End Region

#Region "RENVENIXGra"
    ''' <summary>
    ''' Host, user and password come from environment variables when set, otherwise from local
    ''' defaults. The same string, without a database, is used to drop and recreate the test
    ''' database.
    ''' </summary>
    Private Shared ReadOnly Server As String = "Host=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_HOST"), "127.0.0.1") & _
        ";User=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_USER"), "postgres") & _
        ";Password=" & If(Environment.GetEnvironmentVariable("RENVENIX_PG_PASSWORD"), "postgres")
    ''' <summary>
    ''' This string, still using the User keyword, is what the tests pass to the chart through
    ''' CnnStr and CaricaDati.
    ''' </summary>
    Private Shared ReadOnly Cnn As String = Server & ";Database=iss6"

    ''' <summary>
    ''' Shared across every test in the class, so the database is dropped and recreated only on the
    ''' first call to Movimenti in the process.
    ''' </summary>
    Private Shared databaseCreato As Boolean

    ''' <summary>
    ''' Entrate e uscite di una cassa: la tabella movimenti del database iss6 (ricreato alla prima
    ''' chiamata) con le righe date (giorno, entrate, uscite).
    ''' </summary>
    Private Shared Sub Movimenti(ByVal ParamArray righe As Object()())
        ' Later calls skip this step and only rebuild the table, so each test starts from exactly
        ' its own rows.
        If Not databaseCreato Then
            ' Connections opened here by Npgsql get the Username keyword in place of User. Without
            ' a Database key they reach the server's default database, which allows iss6 itself to
            ' be dropped.
            Using c As New NpgsqlConnection(Server.Replace(";User=", ";Username="))
                c.Open()
                For Each sql As String In {"DROP DATABASE IF EXISTS iss6", "CREATE DATABASE iss6"}
                    Using cmd As New NpgsqlCommand(sql, c)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
            databaseCreato = True
        End If
        Using c As New NpgsqlConnection(Cnn.Replace(";User=", ";Username="))
            c.Open()
            ' The table is dropped and recreated on every call, so rows from a previous test never
            ' leak into the next.
            Using cmd As New NpgsqlCommand("DROP TABLE IF EXISTS movimenti; CREATE TABLE movimenti (giorno date, entrate numeric, uscite numeric)", c)
                cmd.ExecuteNonQuery()
            End Using
            For Each r As Object() In righe
                ' Each row is inserted with parameters typed from its Object values: the first is
                ' a date, the other two are numbers.
                Using cmd As New NpgsqlCommand("INSERT INTO movimenti VALUES (@g, @e, @u)", c)
                    cmd.Parameters.AddWithValue("g", r(0))
                    cmd.Parameters.AddWithValue("e", r(1))
                    cmd.Parameters.AddWithValue("u", r(2))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>La seconda differenza conta le righe.</summary>
    Private Const SqlMese As String = "SELECT giorno AS serx1, entrate AS sery1, uscite AS sery2, entrate - uscite AS serdif, 1 AS serdif2 FROM movimenti " & _
        "WHERE EXTRACT(MONTH FROM giorno) = mese AND EXTRACT(YEAR FROM giorno) = anno ORDER BY giorno"

    ''' <summary>Il grafico con le serie della cassa, ospitato in frm (le date si leggono come in Italia: LANG=it_IT.UTF-8).</summary>
    Private Shared Function Grafico(ByVal frm As Form, ByVal tipo As RENVENIXGra.tipGra, ByVal asseX As RENVENIXGra.tipDat) As RENVENIXGra
        ' The chart type, the X data type, the Valuta Y type and the series names are all set
        ' before the control is added. The Valuta Y type is what puts euro amounts in the legends.
        Dim gra As New RENVENIXGra With {.tipoGra = tipo, .tipDatSerX = asseX, .tipDatSerY = RENVENIXGra.tipDat.Valuta, _
                                         .nomSerY1 = "Entrate", .nomSerY2 = "Uscite", .nomSerDif = "Saldo", .nomSerDif2 = "Righe", .Titolo = "Cassa"}
        frm.Controls.Add(gra)
        frm.Show()
        Return gra
    End Function

    Private Shared Function Serie(ByVal gra As RENVENIXGra, ByVal nome As String) As Series
        ' Single throws if there is no chart, which is the case after a load that returned no
        ' rows, or if there is more than one.
        Return gra.Controls.OfType(Of Chart)().Single().Series(nome)
    End Function

    Private Shared Function Punti(ByVal gra As RENVENIXGra, ByVal nome As String) As String
        Dim pts = Serie(gra, nome).Points
        ' Each point is written as label=value. It uses the point's axis label when set, otherwise
        ' its X value read as an OLE date and shown as day/month/two-digit year.
        Return String.Join(" ", Enumerable.Range(0, pts.Count).Select(Function(i) If(pts(i).AxisLabel <> "", pts(i).AxisLabel, Date.FromOADate(pts(i).XValue).ToString("dd/MM/yy")) & "=" & pts(i).YValues(0)))
    End Function

    ''' <summary>
    ''' Loads one month from the database through the chart's own month and year controls. It
    ''' reloads with the same and other months, checks the empty-month message, the pass-through
    ''' buttons and the handling of a failing query.
    ''' </summary>
    <Fact>
    Public Sub GraficoCaricaLeRigheDellaQueryERicaricaDalMeseScelto()
        ' Three rows in March and one in April. The two rows on the same March day let the test
        ' check that Entrate and Uscite are summed per day.
        Movimenti({#3/1/2024#, 100, 40}, {#3/1/2024#, 50, 10}, {#3/5/2024#, 200, 300}, {#4/2/2024#, 999, 0})
        Using frm As New Form With {.Width = 800, .Height = 600}
            Dim gra = Grafico(frm, RENVENIXGra.tipGra.mensile_Isto, RENVENIXGra.tipDat.Data_Mese)
            ' Il colore della serie si puo' dare prima che ci sia un grafico.
            gra.ColoreSer1 = Color.Blue
            ' Come l'esempio: l'host dà connessione, provider e select; l'utente sceglie mese e anno e preme OK.
            gra.CnnStr = Cnn
            gra.DatPro = "PostgreSQL"
            gra.SelCmd = SqlMese
            Dim mese = CType(Trova(gra, "cbMes"), ComboBox), ok = CType(Trova(gra, "keyOk"), Button)
            ' SelectedIndex 2 is the third month. The tests expect March rows for it, then April
            ' for 3, and May, which has no rows, for 4.
            mese.SelectedIndex = 2
            Trova(gra, "cbAnn").Text = "2024"
            ok.PerformClick()
            ' Entrate on the first day is 100 + 50 = 150.
            Assert.Equal("01/03/24=150 05/03/24=200", Punti(gra, "Entrate"))
            Assert.Equal("01/03/24=50 05/03/24=300", Punti(gra, "Uscite"))
            ' The Saldo points are a running total of entrate minus uscite row by row: 60, then 60
            ' + 40 = 100, then 100 − 100 = 0.
            Assert.Equal("01/03/24=60 01/03/24=100 05/03/24=0", Punti(gra, "Saldo "))
            Assert.Equal("Entrate ( 350,00  € )", Serie(gra, "Entrate").LegendText)
            ' Each row contributes 1 through serdif2, so three March rows give 3.
            Assert.Equal("Righe ( 3,00  € )", Serie(gra, "Righe").LegendText)
            ' Pressing OK again reloads the same month, and the count must stay 3 rather than add
            ' up to 6.
            ok.PerformClick()
            Assert.Equal("Righe ( 3,00  € )", Serie(gra, "Righe").LegendText)

            mese.SelectedIndex = 3
            ok.PerformClick()
            Assert.Equal("02/04/24=999", Punti(gra, "Entrate"))
            mese.SelectedIndex = 4
            Dim testo As String = Nothing
            ' An empty month makes the chart show a modal message, which the timer reads and
            ' closes.
            Dim tmr = Rispondi(Of frmDia)("keyOk", Sub(d) testo = Trova(d, "tbMsg").Text)
            ok.PerformClick()
            tmr.Dispose()
            Assert.Equal("Nessun valore presente", testo)
            ' After the empty load no chart control remains, which is why Serie would throw here.
            Assert.Empty(gra.Controls.OfType(Of Chart)())

            Dim eventi As New List(Of String)
            AddHandler gra.keyGraPre_Click, Sub(s, e) eventi.Add("pre")
            AddHandler gra.keyGraSuc_Click, Sub(s, e) eventi.Add("suc")
            AddHandler gra.keyInfo_Click, Sub(s, e) eventi.Add("inf")
            ' Each inner button must raise its matching public event once, in this order, so the
            ' host can handle the previous/next/info actions.
            For Each k As String In {"keyPre", "keySuc", "RenvenixButton1"}
                CType(Trova(gra, k), Button).PerformClick()
            Next
            Assert.Equal({"pre", "suc", "inf"}, eventi)
            ' Una select sbagliata arriva al chiamante e chiude la finestra d'attesa.
            Assert.ThrowsAny(Of Exception)(Function() gra.CaricaDati(Cnn, "SELECT manca FROM movimenti", "PG"))
            ' The waiting form lives in the non-public field loaSlv. Even when the query throws,
            ' it must end up disposed.
            Assert.True(CType(GetType(RENVENIXGra).GetField("loaSlv", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(gra), Form).IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' Ogni tipo di grafico raggruppa i punti a modo suo (per mese, per voce, fette in ordine) e i
    ''' trend sommano giorno per giorno, anche sul decennio, dove la legenda della differenza porta la
    ''' previsione.
    ''' </summary>
    <Theory>
    <InlineData(RENVENIXGra.tipGra.annuale_Isto, RENVENIXGra.tipDat.Data_Anno, "01/01/24=80 01/03/24=350 01/04/24=999", Nothing)>
    <InlineData(RENVENIXGra.tipGra.istogramma_Barre, RENVENIXGra.tipDat.Stringa, "01=80 03=350 04=999", Nothing)>
    <InlineData(RENVENIXGra.tipGra.annuale_Torta, RENVENIXGra.tipDat.Stringa, "04 ( #PERCENT )=999 03 ( #PERCENT )=350 01 ( #PERCENT )=80", Nothing)>
    <InlineData(RENVENIXGra.tipGra.trendAnno, RENVENIXGra.tipDat.Data_Anno, "15/01/24=80 01/03/24=230 05/03/24=430 02/04/24=1429", "Saldo  ( 1.059,00  € )")>
    <InlineData(RENVENIXGra.tipGra.trendAnno, RENVENIXGra.tipDat.Data_Decennio, "10/06/21=100 15/01/24=180 01/03/24=330 05/03/24=530 02/04/24=1529", "Saldo  ( 1.119,00  € ) / Previsione ( 1.119,00 € )")>
    Public Sub OgniTipoDiGraficoRaggruppaOSommaLeRighe(ByVal tipo As RENVENIXGra.tipGra, ByVal asseX As RENVENIXGra.tipDat, ByVal entrate As String, ByVal saldo As String)
        ' Compared with the monthly test, one row is added from an earlier year and one in January
        ' 2024. This lets the yearly, per-item, pie and decade views group across months and
        ' years.
        Movimenti({#6/10/2021#, 100, 40}, {#1/15/2024#, 80, 20}, {#3/1/2024#, 100, 40}, {#3/1/2024#, 50, 10}, {#3/5/2024#, 200, 300}, {#4/2/2024#, 999, 0})
        ' Dropping the month condition leaves only the year filter, so the whole year is loaded.
        Dim sql As String = SqlMese.Replace("EXTRACT(MONTH FROM giorno) = mese AND ", "")
        ' For a string X axis the month number becomes the label. Rows then group per label, for
        ' example 01=80 and 03=100+50+200=350.
        If asseX = RENVENIXGra.tipDat.Stringa Then sql = sql.Replace("giorno AS serx1", "to_char(giorno, 'MM') AS serx1")
        ' The decade view also drops the year filter, so the earlier year's row is included.
        If asseX = RENVENIXGra.tipDat.Data_Decennio Then sql = sql.Replace("WHERE EXTRACT(YEAR FROM giorno) = anno ", "")
        Using frm As New Form With {.Width = 800, .Height = 600}
            Dim gra = Grafico(frm, tipo, asseX)
            ' Il decennio attorno a quest'anno arriva oltre oggi, quindi ha la previsione.
            gra.anno = If(asseX = RENVENIXGra.tipDat.Data_Decennio, Now.Year, 2024)
            Assert.True(gra.CaricaDati(Cnn, sql, "PG"))
            ' Worked example for trendAnno: 80, then 80 + 150 = 230, then 230 + 200 = 430, then
            ' 430 + 999 = 1429. The decade case starts 100 higher because of the earlier row.
            Assert.Equal(entrate, Punti(gra, "Entrate"))
            ' The Saldo total for the year is 60 + 60 + 40 − 100 + 999 = 1059. The decade adds the
            ' earlier row's 60 for 1119. The two legend lines are joined by a line feed followed
            ' by a carriage return, which the Replace turns into " / ".
            If saldo IsNot Nothing Then Assert.Equal(saldo, Serie(gra, "Saldo ").LegendText.Replace(vbLf & vbCr, " / "))
        End Using
    End Sub

    ''' <summary>
    ''' Il trend del mese somma giorno per giorno; un mese di un anno che deve ancora venire è tutto
    ''' previsione, segnata dal primo gennaio dentro l'asse del mese, un mese passato non ne ha.
    ''' </summary>
    <Fact>
    Public Sub TrendDelMeseSegnaLaPrevisioneSoloPerIMesiDaVenire()
        Dim prossimo As Integer = Now.Year + 1
        Dim passato As Date = Now.Date.AddMonths(-1)
        ' Two rows fall in January of next year and one falls a month ago, so both a future month
        ' and a past month can be loaded from the same table.
        Movimenti({New Date(prossimo, 1, 10), 100, 40}, {New Date(prossimo, 1, 20), 50, 10}, {passato, 70, 30})
        Using frm As New Form With {.Width = 800, .Height = 600}
            Dim gra = Grafico(frm, RENVENIXGra.tipGra.trendMese, RENVENIXGra.tipDat.Data_Mese)
            gra.mese = 1
            gra.anno = prossimo
            Assert.True(gra.CaricaDati(Cnn, SqlMese, "PG"))
            Dim yy As String = (prossimo Mod 100).ToString("00")
            ' The trend starts at 0 on the first of the month, then accumulates 100 and 100 + 50 =
            ' 150.
            Assert.Equal("01/01/" & yy & "=0 10/01/" & yy & "=100 20/01/" & yy & "=150", Punti(gra, "Entrate"))
            ' Because the whole month lies in the future, the current total is 0 and the whole 150
            ' appears as forecast.
            Assert.Equal("Entrate ( 0,00  € ) / Previsione ( 150,00 € )", Serie(gra, "Entrate").LegendText.Replace(vbLf & vbCr, " / "))
            Dim segno = gra.Controls.OfType(Of Chart)().Single().ChartAreas(0).AxisX2
            ' The secondary X axis runs from the last day of the previous year to the first of the
            ' following month, crossing at the first of the month. That crossing is the mark the
            ' test expects for the forecast.
            Assert.Equal({New Date(prossimo - 1, 12, 31), New Date(prossimo, 1, 1), New Date(prossimo, 2, 1)}, {Date.FromOADate(segno.Minimum), Date.FromOADate(segno.Crossing), Date.FromOADate(segno.Maximum)})

            ' A month in the past has no forecast: the legend shows only the 70 already recorded,
            ' and the secondary axis is turned off.
            gra.mese = passato.Month
            gra.anno = passato.Year
            Assert.True(gra.CaricaDati(Cnn, SqlMese, "PG"))
            Assert.Equal("Entrate ( 70,00  € )", Serie(gra, "Entrate").LegendText)
            Assert.Equal(AxisEnabled.False, gra.Controls.OfType(Of Chart)().Single().ChartAreas(0).AxisX2.Enabled)
        End Using
    End Sub
#End Region

#Region "RENVENIXCrVie"
    ''' <summary>Preme il pulsante della barra del visualizzatore che ha l'icona indicata.</summary>
    Private Shared Sub Premi(ByVal crv As RENVENIXCrVie, ByVal icona As String)
        Dim tlb = CType(Trova(crv, "renvenixTlb"), ToolBar)
        ' First throws if no toolbar button carries that image key.
        Dim btn = tlb.Buttons.Cast(Of ToolBarButton)().First(Function(b) b.ImageKey = icona)
        ' Calling the protected OnButtonClick raises ButtonClick on the viewer's own toolbar, as a
        ' real click would.
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tlb, {New ToolBarButtonClickEventArgs(btn)})
    End Sub

    ''' <summary>
    ''' Drives the report viewer's custom toolbar: page navigation, zoom steps, export, printing
    ''' through the framework dialog, and the three buttons passed to the host.
    ''' </summary>
    <Fact>
    Public Sub VisualizzatoreSfogliaIngrandisceStampaEPassaGliEventiAllHost()
        Using frm As New Form
            Dim crv As New RENVENIXCrVie With {.Dock = DockStyle.Fill}
            frm.Controls.Add(crv)
            frm.Show()
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' Fixing the last page number at 12 gives the navigation buttons a known end.
            rpt.FormatEngine.LastPageNumber = 12
            crv.ReportSource = rpt
            ' The viewer's own toolbar stays hidden, and the custom toolbar found by Premi
            ' replaces it.
            Assert.False(crv.DisplayToolbar)
            Dim eventi As New List(Of String)
            AddHandler crv.renvenixTlb_keyRepPre_Click, Sub(s, e) eventi.Add("pre")
            AddHandler crv.renvenixTlb_keyRepSuc_Click, Sub(s, e) eventi.Add("suc")
            AddHandler crv.renvenixTlb_keyInfo_Click, Sub(s, e) eventi.Add("inf")

            Dim pagine As New List(Of Integer)
            For Each icona As String In {"Succ.ico", "Succ.ico", "Ultima.ico", "Prec.ico", "Prima.ico"}
                Premi(crv, icona)
                pagine.Add(crv.CurrentPageNumber)
            Next
            ' Worked example: next, next gives 2 and 3, last gives 12, previous gives 11, first
            ' gives 1.
            Assert.Equal({2, 3, 12, 11, 1}, pagine)
            Dim zoom As New List(Of Integer)
            For Each icona As String In {"+.ico", "+.ico", "-.ico", "-.ico", "-.ico", "-.ico", "-.ico"}
                Premi(crv, icona)
                zoom.Add(crv.ZoomLevel)
            Next
            ' Zoom moves in steps of 25 from 100: up to 125 and 150, then down one step per press
            ' to 25.
            Assert.Equal({125, 150, 125, 100, 75, 50, 25}, zoom)
            Premi(crv, "Esporta.ico")
            ' La finestra di stampa del framework: si conferma con OK, tutte le pagine.
            Using tmr As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                AddHandler tmr.Tick, Sub()
                                         ' The print dialog is recognised as any visible form
                                         ' other than the host that has an accept button. The
                                         ' first tick that finds it stops the timer and confirms.
                                         Dim stp = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot frm AndAlso f.Visible AndAlso f.AcceptButton IsNot Nothing)
                                         If stp IsNot Nothing Then tmr.Stop() : stp.AcceptButton.PerformClick()
                                     End Sub
                ' Premi blocks while the modal print dialog is open, which is why the timer has to
                ' be running first.
                Premi(crv, "Stampa.ico")
            End Using
            ' Confirming with the defaults must produce one job of one copy covering pages 1 to
            ' 12.
            Assert.Equal({"1 1-12"}, rpt.PrintJobs.Select(Function(j) j.Copies & " " & j.StartPage & "-" & j.EndPage))
            For Each icona As String In {"Rep-Pre.ico", "Rep-Suc.ico", "Info.ico"}
                Premi(crv, icona)
            Next
            Assert.Equal({"pre", "suc", "inf"}, eventi)
        End Using
    End Sub
    ''' <summary>
    ''' Col fuoco dentro il grafico o il visualizzatore, i tasti di comando del form host (qui F5
    ''' del suo menu) arrivano ancora all'host.
    ''' </summary>
    <Theory>
    <InlineData(GetType(RENVENIXGra))>
    <InlineData(GetType(RENVENIXCrVie))>
    Public Sub TastiDiComandoArrivanoAlFormHost(ByVal tipo As Type)
        Using frm As New Form
            Dim aggiorna As New ToolStripMenuItem("Aggiorna") With {.ShortcutKeys = Keys.F5}
            Dim premuto As Boolean
            AddHandler aggiorna.Click, Sub(s, e) premuto = True
            Dim mnu As New MenuStrip
            mnu.Items.Add(aggiorna)
            frm.Controls.Add(mnu)
            frm.MainMenuStrip = mnu
            Dim ctl = CType(Activator.CreateInstance(tipo), Control)
            frm.Controls.Add(ctl)
            frm.Show()
            ' &H100 is the Windows key-down message, with F5 in wParam. It is built for the hosted
            ' control's handle, as if the focused control had received it.
            Dim msg = Message.Create(ctl.Handle, &H100, New IntPtr(Keys.F5), IntPtr.Zero)
            ' PreProcessMessage returning True means the key was consumed as a command. The Click
            ' handler having run proves it reached the host's menu shortcut.
            Assert.True(ctl.PreProcessMessage(msg))
            Assert.True(premuto)
        End Using
    End Sub
#End Region

#Region "RenvenixFlashPlayer, RenvenixGstWrl"
    ''' <summary>
    ''' Il codice scrive le variabili del filmato (basculamento, forza, asse, punto) e lo fa ripartire
    ''' dal primo fotogramma; "CD" cambia solo l'asse.
    ''' </summary>
    <Theory>
    <InlineData("BoFx+Ax05", "Bo", "Fx+", "Ax", "5")>
    <InlineData("BvFxyAz12", "Bv", "Fxy", "Az", "12")>
    <InlineData("CD", "Bv", "Fy-", "CD", "0")>
    Public Sub FlashScriveIlCodiceNelleVariabiliDelFilmato(ByVal codice As String, ByVal tit As String, ByVal f As String, ByVal a As String, ByVal p As String)
        ' An empty file is enough, since the test only checks that the path is handed to the
        ' player.
        Dim swf As String = IO.Path.Combine(IO.Path.GetTempPath(), "iss6.swf")
        IO.File.WriteAllBytes(swf, {})
        Using frm As New Form
            Dim fp As New RENVENIXFlashPlayer
            frm.Controls.Add(fp)
            frm.Show()
            fp.pathSwf = swf
            Dim film = CType(Trova(fp, "renvenixSwf"), AxShockwaveFlashObjects.AxShockwaveFlash)
            ' Moving to frame 7 first lets the test see that setting the code restarts the movie
            ' from frame 1.
            film.GotoFrame(7)
            ' Worked example: "BoFx+Ax05" is written as Bo, Fx+, Ax and 5. The point drops its
            ' leading zero, while "BvFxyAz12" keeps 12.
            fp.rifcodpa = codice
            Assert.Equal(swf, film.Movie)
            ' The full code goes to tbDes and its parts to tbTit, tbF, tbA and tbP, each read back
            ' through the movie's _root text variables.
            Assert.Equal({codice, tit, f, a, p}, {"tbDes", "tbTit", "tbF", "tbA", "tbP"}.Select(Function(v) film.Variables("_root." & v & ".text")))
            Assert.True(film.IsPlaying)
            Assert.Equal(1, film.CurrentFrame)
        End Using
    End Sub

    <Fact>
    Public Sub FlashSenzaIlFilmatoLoDiceENonParte()
        Using frm As New Form
            Dim fp As New RENVENIXFlashPlayer
            frm.Controls.Add(fp)
            frm.Show()
            Dim testo As String = Nothing
            ' The missing-file message is modal, so the timer is started before pathSwf is set.
            Dim tmr = Rispondi(Of frmDia)("keyOk", Sub(d) testo = Trova(d, "tbMsg").Text)
            fp.pathSwf = "/nessuna/cartella/iss6.swf"
            tmr.Dispose()
            Assert.Contains("Impossibile trovare il file /nessuna/cartella/iss6.swf", testo)
            Dim film = CType(Trova(fp, "renvenixSwf"), AxShockwaveFlashObjects.AxShockwaveFlash)
            ' When the file is missing the movie path is left empty and playback never starts.
            Assert.Null(film.Movie)
            Assert.False(film.IsPlaying)
        End Using
    End Sub

    ''' <summary>
    ''' Il visualizzatore VRML riceve il file, la legenda mostra i valori e la scala di colori data,
    ''' o senza scala quella di img.dat (RENVENIXGrafici.EnumImg.WRLcol).
    ''' </summary>
    <Fact>
    Public Sub VrmlMostraIlFileELaLegendaDeiColori()
        Using frm As New Form
            ' The file path and the two value labels are given at construction, and the test
            ' checks that they reach the inner viewer and labels unchanged.
            Dim wrl As New RenvenixGstWrl With {.pthFil = "/dati/pezzo.wrl", .minVal = "0", .maxVal = "100"}
            frm.Controls.Add(wrl)
            frm.Show()
            Assert.Equal("/dati/pezzo.wrl", CType(Trova(wrl, "AxUcp"), AxAXUCPLib.AxUcp).SRC)
            Assert.Equal({"0", "100"}, {Trova(wrl, "labMinVal").Text, Trova(wrl, "labMaxVal").Text})
            Dim scala As New Bitmap(20, 600)
            ' A given color scale is shown as the very same Image object, not a copy.
            wrl.imgCol = scala
            Assert.Same(scala, CType(Trova(wrl, "pbCol"), PictureBox).Image)
            wrl.imgCol = Nothing
            Dim img = CType(Trova(wrl, "pbCol"), PictureBox).Image
            ' Clearing the scale makes the control load its default image, which is 16 by 16.
            Assert.Equal(New Size(16, 16), img.Size)
        End Using
    End Sub
#End Region

End Class
