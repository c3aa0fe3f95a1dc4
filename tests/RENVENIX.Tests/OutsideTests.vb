Imports System.Windows.Forms
Imports ComponentGo.Calendars
Imports RENVENIX.BrasaRel
Imports RENVENIX.RENVENIXDialog
Imports Xunit
Imports App = RENVENIX.BrasaRel.RENVENIXScheduler.Appuntamento

''' <summary>
''' Controlli sui componenti esterni (H1-H5): ogni controllo gira sul suo sostituto di stubs/ e si
''' rilegge dal sostituto quello che il codice del progetto gli ha dato.
''' </summary>
<Collection("UI")>
Public Class OutsideTests

#Region "H1 RENVENIXScheduler"
    Private Shared Function Ore(ByVal h As Double) As Date
        Return New Date(2024, 3, 4).AddHours(h)
    End Function

    Private Shared Function Calendario(ByVal sch As RENVENIXScheduler) As ComboCalendar
        Return sch.Controls.OfType(Of ComboCalendar)().First()
    End Function

    Private Shared Function SubApp(ByVal a As App, Optional ByVal i As Integer = 0) As Appointment
        Return CType(a.SubApp(i), Appointment)
    End Function

    ''' <summary>Un appuntamento dell'host con le righe indicate.</summary>
    Private Shared Function Nuovo(ByVal sch As RENVENIXScheduler, ByVal id As String, ByVal da As Double, ByVal a As Double, ByVal ParamArray righe As Integer()) As App
        Dim app As New App(Ore(da), Ore(a), "host", id, App.TIPOAPP.APPUNTAMENTO, id:=id)
        For Each r As Integer In righe
            Assert.True(app.AddRes(r))
        Next
        Assert.True(sch.AddApp(app))
        Return app
    End Function

    Private Shared Function Scheduler(ByVal frm As Form) As RENVENIXScheduler
        Dim sch As New RENVENIXScheduler With {.Dock = DockStyle.Fill}
        frm.Controls.Add(sch)
        frm.Show()
        sch.AddRes("Mario")
        sch.AddRes("Luca")
        Return sch
    End Function

    ''' <summary>Sceglie una voce del menu a tendina che il controllo ha appena aperto.</summary>
    Private Shared Sub Menu(ByVal sch As RENVENIXScheduler, ByVal voce As String)
        Const nonPub = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim mnu = CType(GetType(RENVENIXScheduler).GetProperty("menuTendina", nonPub).GetValue(sch), ContextMenuStrip)
        Dim item = mnu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = voce)
        GetType(ToolStrip).GetMethod("OnItemClicked", nonPub).Invoke(mnu, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    <Fact>
    Public Sub SchedulerTieneRisorseAppuntamentiELegamiEPassaGliEventiAllHost()
        Using frm As New Form
            Dim sch = Scheduler(frm)
            Dim cal = Calendario(sch)
            Dim eventi As New List(Of String)
            Dim nuovi As New List(Of App)
            AddHandler sch.NewAppEvent, Sub(s, a) nuovi.Add(a)
            AddHandler sch.AppChangedEvent, Sub(s, a) eventi.Add("mod " & a.ID)
            AddHandler sch.AppMovedEvent, Sub(a, b) eventi.Add("spo " & a.ID & "-" & b.ID)
            AddHandler sch.SwappedAppEvent, Sub(p, a, b) eventi.Add("sca " & a.ID & "-" & b.ID)
            AddHandler sch.DelAppEvent, Sub(s As RENVENIXScheduler, a As App, ByRef idx As Integer()) eventi.Add("eli " & a.ID & " " & String.Join(",", idx))

            Dim a1 = Nuovo(sch, "A1", 9, 10, 0)
            Dim a2 = Nuovo(sch, "A2", 10, 11, 0)
            Assert.True(sch.SetLink("A1", "A2"))
            sch.CurVis = RENVENIXScheduler.TIPOVIS.GIORNO
            sch.CurDat = Ore(0)
            Assert.Equal({"Mario", "Luca"}, cal.Resources.Select(Function(r) r.Text))
            Assert.Equal(2, cal.Appointments.Count)
            Assert.True(SubApp(a1).LinkWithNext)
            Assert.Same(a2, sch.GetNextApp(a1))
            Assert.Equal(CalendarView.Daily, cal.CurrentView)
            Assert.Equal(Ore(0), cal.FirstDateTime)

            ' Doppio clic su due celle della riga di Luca: due appuntamenti nuovi, ognuno col suo ID.
            For Each h As Integer In {12, 14}
                cal.SelectedDateBegin = Ore(h)
                cal.SelectedDateEnd = Ore(h + 1)
                cal.OnDateTimeClick(New DateTimeClickEventArgs(MouseButtons.Left, 2, 1, Ore(h)))
            Next
            Assert.Equal(2, nuovi.Count)
            Assert.All(nuovi, Sub(a) Assert.Same(a, sch.GetApp(a.ID)))
            Assert.NotEqual(nuovi(0).ID, nuovi(1).ID)
            Assert.Equal(1, SubApp(nuovi(1)).ResourceIndex)

            ' Spostato su un'altra riga, allungato, scambiato col successivo, eliminato.
            SubApp(nuovi(0)).ResourceIndex = 0
            cal.OnAppointmentChanged(New AppointmentEventArgs(SubApp(nuovi(0)), AppointmentChangeReason.Move))
            Assert.Equal({0}, nuovi(0).IdxRisSlv)
            SubApp(nuovi(1)).End = Ore(16)
            cal.OnAppointmentChanged(New AppointmentEventArgs(SubApp(nuovi(1)), AppointmentChangeReason.Span))
            Assert.Equal(Ore(16), nuovi(1).DataFineSlv)
            cal.OnAppointmentClick(New AppointmentClickEventArgs(SubApp(a1), MouseButtons.Right, 1))
            Menu(sch, "Scambia col successivo")
            Assert.Equal(Ore(9), a2.DataInizioSlv)
            Assert.Equal(Ore(10), a1.DataInizioSlv)
            Assert.Same(a1, sch.GetNextApp(a2))
            Dim tmr = Rispondi(Of frmDia)("keyOk")
            Assert.True(sch.DelApp(nuovi(1)))
            tmr.Dispose()
            Assert.Null(sch.GetApp(nuovi(1).ID))
            Assert.DoesNotContain(SubApp(nuovi(1)), cal.Appointments)
            Assert.Equal({"mod " & nuovi(0).ID, "mod " & nuovi(1).ID, "sca A1-A2", "eli " & nuovi(1).ID & " 1"}, eventi)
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
            Dim b = Nuovo(sch, "B", 10, 11, 0, 1)
            sch.SetLink("A", "B")
            Dim mossi As String = Nothing
            AddHandler sch.AppMovedEvent, Sub(p, u) mossi = p.ID & "-" & u.ID
            For Each x As App In {a, b}
                For Each s As Appointment In x.SubApp
                    s.Start = s.Start.AddHours(2)
                    s.End = s.End.AddHours(2)
                Next
            Next
            Dim tmr = Rispondi(Of frmDia)(risposta, Sub(f) Assert.Contains("condiviso", Trova(f, "tbMsg").Text))
            Calendario(sch).OnAppointmentChanged(New AppointmentEventArgs(SubApp(a), AppointmentChangeReason.Drag))
            tmr.Dispose()
            Dim dh As Double = If(spostata, 2, 0)
            Assert.Equal(If(spostata, "A-B", Nothing), mossi)
            Assert.Equal({Ore(9 + dh), Ore(10 + dh)}, {a.DataInizioSlv, b.DataInizioSlv})
            Assert.Equal({Ore(9 + dh), Ore(10 + dh), Ore(10 + dh)}, {SubApp(a).Start, SubApp(b).Start, SubApp(b, 1).Start})
        End Using
    End Sub

    <Fact>
    Public Sub AppuntamentoLegatoSiSpostaSoloDallaSuaPrimaRiga()
        Using frm As New Form
            Dim sch = Scheduler(frm)
            Nuovo(sch, "A", 9, 10, 0)
            Dim b = Nuovo(sch, "B", 10, 11, 0, 1)
            sch.SetLink("A", "B")
            Dim mossi As Boolean
            AddHandler sch.AppMovedEvent, Sub(p, u) mossi = True
            SubApp(b, 1).Start = Ore(12)
            SubApp(b, 1).End = Ore(13)
            Dim tmr = Rispondi(Of frmDia)("keyOk", Sub(f) Assert.Contains("risorsa principale", Trova(f, "tbMsg").Text))
            Calendario(sch).OnAppointmentChanged(New AppointmentEventArgs(SubApp(b, 1), AppointmentChangeReason.Drag))
            tmr.Dispose()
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
            Dim b = Nuovo(sch, "B", 10, 11, 1, 0)
            Dim c = Nuovo(sch, "C", 11, 12, 0)
            sch.SetLink("A", "B")
            sch.SetLink("B", "C")
            Dim eliminate As Integer() = {-1}
            AddHandler sch.DelAppEvent, Sub(s As RENVENIXScheduler, x As App, ByRef idx As Integer()) eliminate = idx
            sch.SelectedResource = sch.GetRes(1)
            Dim tmr = Rispondi(Of frmDia)(risposta)
            Assert.Equal(righe IsNot Nothing, sch.DelApp(b))
            tmr.Dispose()
            Assert.Equal(righe, If(eliminate Is Nothing, Nothing, String.Join(",", eliminate)))
            Assert.Equal(dopoA, sch.GetNextApp(a).ID)
            Assert.Equal(primaDiC, sch.GetPrevApp(c).ID)
            Assert.Equal(If(risposta = "keyNO", 1, 2), b.SubApp.Count)
        End Using
    End Sub
#End Region

End Class
