' The year plan with holidays and the teacher's free days, and the
' holidays and public holidays of a federal state (Bundesland-Kalender); through frmJahresplan.
Public Class JahresplanTests

    ' As the user pages to the school year that begins in jahr: a right click on the year button
    ' opens cboJahr, then the year is chosen there.
    Private Shared Sub Blaettern(ByVal haupt As Lanroto.frmJahresplan, ByVal jahr As Integer)
        Umgebung.Ereignis(haupt.cmdJahrVor, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        haupt.cboJahr.SelectedItem = jahr
    End Sub

    ' The cell of a day in the year plan (X column, Y row).
    Private Shared Function Zelle(ByVal plan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datum As Date) As Drawing.Point
        Dim zeile As Integer = Enumerable.Range(1, 12).First(Function(r) CDate(plan(r, 39)).Month = datum.Month)
        Return New Drawing.Point(Enumerable.Range(1, 37).First(Function(c) CStr(plan(zeile, c)) = CStr(datum.Day)), zeile)
    End Function

    ' The name of the style the day is drawn with.
    Private Shared Function Stil(ByVal plan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datum As Date) As String
        Dim z As Drawing.Point = Zelle(plan, datum)
        Dim s As C1.Win.C1FlexGrid.CellStyle = plan.GetCellStyle(z.Y, z.X)
        Return If(s Is Nothing, Nothing, s.Name)
    End Function

    ' The user's click on a day, or drag from one day to another.
    Private Shared Sub Waehlen(ByVal haupt As Lanroto.frmJahresplan, ByVal von As Date, Optional ByVal bis As Date = Nothing)
        Dim a As Drawing.Point = Zelle(haupt.flgrJahresplan, von)
        Dim b As Drawing.Point = Zelle(haupt.flgrJahresplan, If(bis = Nothing, von, bis))
        haupt.flgrJahresplan.Select(a.Y, a.X, b.Y, b.X)
    End Sub

    ' The user's click on the toggle button Ferien und Feiertage.
    Private Shared Sub Kalender(ByVal haupt As Lanroto.frmJahresplan)
        haupt.ToolBarButtonKalender.Pushed = Not haupt.ToolBarButtonKalender.Pushed
        Umgebung.Ereignis(haupt.ToolBarTopKalender, "OnButtonClick", New ToolBarButtonClickEventArgs(haupt.ToolBarButtonKalender))
    End Sub

    <Fact>
    Public Sub JahresplanZeigtSchuljahrBlaettertUndWaehltTag()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Dim plan As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrJahresplan
        ' Today's school year, today framed: cell (0,0) keeps today's column and row - 1. In the
        ' summer holidays the plan shows the school year to come, without today.
        Dim heute As Date = Lanroto.modLehrerkalenderIni.datHeute
        If Lanroto.Schuljahr.Begin(heute) <= heute Then
            Dim ort As String = CStr(plan(0, 0))
            Assert.Equal(heute, Lanroto.Verwaltung.Datum(plan, CInt(Right(ort, 3)) + 1, CInt(Left(ort, 3)) + 1))
            Assert.True(haupt.imgLinks.Visible)
            Assert.Equal(Zelle(plan, heute).Y, (haupt.imgLinks.Top - 34) \ 24 + 1)
        End If
        Blaettern(haupt, 2003)
        ' Berlin's school year 2003/2004 begins after the summer holidays (until 16.8.2003).
        Assert.Equal({"Aug", "2003", "Jul", "2004"}, {CStr(plan(1, 0)), CStr(plan(1, 38)), CStr(plan(12, 0)), CStr(plan(12, 38))})
        Assert.Equal("Mo", CStr(plan(0, Zelle(plan, #9/8/2003#).X)))
        Assert.Equal("FerienFarbe14480885", Stil(plan, #12/22/2003#))
        Assert.Equal("FeiertagFarbe14480885", Stil(plan, #4/9/2004#))
        Assert.Equal("SonntagFarbenone", Stil(plan, #9/7/2003#))
        Assert.Equal("KrankheitFarbe14480885", Stil(plan, #11/3/2003#))
        haupt.cmdMonatRueck.PerformClick()
        Assert.Equal(#9/1/2003#, CDate(plan(1, 39)))
        haupt.cmdMomatVor.PerformClick()
        Assert.Equal(#8/1/2003#, CDate(plan(1, 39)))
        haupt.cmdJahrVor.PerformClick()
        Assert.Equal("2002", CStr(plan(1, 38)))
        haupt.cmdJahrRueck.PerformClick()
        Assert.Equal(#8/1/2003#, CDate(plan(1, 39)))
        ' Without a holiday row for the year, a school year begins on the 1 August before the day.
        Assert.Equal(#8/1/2028#, Lanroto.Schuljahr.Begin(#3/1/2029#))
        ' A click on a day moves the day and then the week view to it.
        Waehlen(haupt, #9/10/2003#)
        Assert.Equal(#9/10/2003#, Lanroto.Verwaltung.Datum(haupt.flgrSchultag))
        haupt.TabControlModule.SelectedTab = haupt.TabPageSchulwoche
        Assert.Equal("10.09.2003", CStr(haupt.flgrStundenplan(1, 3)))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub FreieTageMarkierenLoeschenUndNachNeustart()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Blaettern(haupt, 2003)
        Waehlen(haupt, #9/10/2003#)
        haupt.cmnuFreieTageItemKrankheit.PerformClick()
        Assert.Equal("KrankheitFarbe14480885", Stil(haupt.flgrJahresplan, #9/10/2003#))
        Waehlen(haupt, #9/15/2003#, #9/17/2003#)
        haupt.cmnuFreieTageItemWeiterbildung.PerformClick()
        Assert.True(Lanroto.FreieTage.LehrerFreierTagAbfrage(#9/16/2003#, "Weiterbildung"))
        ' Only a free day can be cleared.
        Waehlen(haupt, #9/11/2003#)
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuFreieTageItemLoeschen.PerformClick())
        Assert.StartsWith("Sie können nur Krankheitstage", Assert.Single(texte))
        Waehlen(haupt, #9/10/2003#)
        Assert.Empty(Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuFreieTageItemLoeschen.PerformClick()))
        Assert.NotEqual("KrankheitFarbe14480885", Stil(haupt.flgrJahresplan, #9/10/2003#))
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSpeichern.PerformClick())
        haupt.Dispose()
        haupt = Umgebung.Anmelden("Beispiel", "beispiel")
        Blaettern(haupt, 2003)
        Assert.Equal("WeiterbildungFarbe14480885", Stil(haupt.flgrJahresplan, #9/17/2003#))
        Assert.False(Lanroto.FreieTage.LehrerFreieTage(#9/10/2003#))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub BundeslandKalenderZeigtFerienDesGewaehltenLandes()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Dim plan As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrJahresplan
        Blaettern(haupt, 2003)
        Kalender(haupt)
        ' The state calendar leaves the teacher's free days out.
        Assert.True(haupt.cboBundesland.Enabled)
        Assert.NotEqual("KrankheitFarbe14480885", Stil(plan, #11/3/2003#))
        haupt.cboBundesland.SelectedItem = "Bayern"
        Assert.Equal("Bundesland-Kalender : Bayern", haupt.StatusBarPanelBundeskalender.Text)
        ' Bavaria's school year begins after its summer holidays (until 8.9.2003).
        Assert.Equal(#9/1/2003#, CDate(plan(1, 39)))
        Assert.Equal("FerienFarbe14480885", Stil(plan, #9/8/2003#))
        Assert.Equal("FeiertagFarbe14480885", Stil(plan, #1/6/2004#))
        ' Releasing the button brings back the user's state, its school year and free days.
        Kalender(haupt)
        Assert.Equal("Berlin", Lanroto.Bundesland.NameAktuell)
        Assert.Equal(#8/1/2003#, CDate(plan(1, 39)))
        Assert.Equal("KrankheitFarbe14480885", Stil(plan, #11/3/2003#))
        Assert.NotEqual("FeiertagFarbe14480885", Stil(plan, #1/6/2004#))
        haupt.Dispose()
    End Sub

    ' The movable feasts follow Easter Sunday.
    <Fact>
    Public Sub OsternJahrFuerJahr()
        Assert.Equal(#4/11/2004#, Lanroto.FreieTage.Ostern(2004))
        Assert.Equal(#4/4/2021#, Lanroto.FreieTage.Ostern(2021))
        Assert.Equal(#4/20/2025#, Lanroto.FreieTage.Ostern(2025))
        Assert.Equal(#3/28/2027#, Lanroto.FreieTage.Ostern(2027))
        Assert.Equal(#4/15/2001#, Lanroto.FreieTage.Ostern(2001))
        Assert.Equal(#4/2/2051#, Lanroto.FreieTage.Ostern(2051))
        Assert.Equal(#5/29/2025#, Lanroto.FreieTage.Himmelfahrt(2025))
    End Sub

    ' Public holidays that only some states keep.
    <Fact>
    Public Sub FeiertageNachBundesland()
        Dim name As String = Nothing
        Lanroto.Bundesland.LandNameAktuell = "Deutschland"
        Lanroto.Bundesland.NameAktuell = "Bayern"
        Assert.True(Lanroto.FreieTage.FeierTag(#6/10/2004#, name))
        Assert.Equal("Fronleichnam", name)
        Lanroto.Bundesland.NameAktuell = "Berlin"
        Assert.False(Lanroto.FreieTage.FeierTag(#6/10/2004#, name))
        Assert.Null(name)
        Assert.True(Lanroto.FreieTage.FeierTag(#10/3/2004#, name))
        Lanroto.Bundesland.NameAktuell = "Sachsen"
        Assert.True(Lanroto.FreieTage.FeierTag(#11/17/2004#, name))
        Assert.Equal("Buß- und Bettag", name)
        ' Heilige 3 Könige is kept in Sachsen-Anhalt, not in Sachsen.
        Assert.False(Lanroto.FreieTage.FeierTag(#1/6/2004#, name))
    End Sub

End Class
