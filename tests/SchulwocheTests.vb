' School week (lessons once or weekly, Konferenz, supervision), school day
' and lesson contents, day info; through frmJahresplan's menus and buttons.
Public Class SchulwocheTests

    ' As the user pages the year plan to datum's school year (a right click on the year button
    ' opens cboJahr) and clicks the day in it.
    Private Shared Sub Tag(ByVal haupt As Lanroto.frmJahresplan, ByVal datum As Date)
        ' The event is raised directly with a right button, one click, at point (5, 5), so only
        ' the button's mouse-down handling runs, not a click that would page the year forward.
        Umgebung.Ereignis(haupt.cmdJahrVor, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' The year is read back through seven months, so August to July share one school year: 18
        ' Aug 2003 gives 18 Jan 2003, year 2003, and 8 Jan 2004 gives 8 Jun 2003, also 2003.
        haupt.cboJahr.SelectedItem = datum.AddMonths(-7).Year
        Dim plan As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrJahresplan
        ' Rows 1 to 12 are the months, and column 39 holds a date whose month names the row; First
        ' throws if no row has datum's month.
        Dim zeile As Integer = Enumerable.Range(1, 12).First(Function(r) CDate(plan(r, 39)).Month = datum.Month)
        ' Columns 1 to 38 hold day numbers as text, so the day is matched as a string, for example
        ' "8" for 8 Jan 2004; Select leaves that cell as the current one for the tabs.
        plan.Select(zeile, Enumerable.Range(1, 38).First(Function(c) CStr(plan(zeile, c)) = CStr(datum.Day)))
    End Sub

    ' The day in the year plan, then the week tab shows its week.
    Private Shared Sub Woche(ByVal haupt As Lanroto.frmJahresplan, ByVal datum As Date)
        Tag(haupt, datum)
        ' The tab is changed only after Tag has selected the day, so the week it shows contains
        ' datum.
        haupt.TabControlModule.SelectedTab = haupt.TabPageSchulwoche
    End Sub

    ' The user's right click on a cell of the week grid (a first click closes open combo boxes).
    Private Shared Sub Rechtsklick(ByVal haupt As Lanroto.frmJahresplan, ByVal zeile As Integer, ByVal spalte As Integer)
        If haupt.cb1Fach.Visible OrElse haupt.cb1AufsichtRaum.Visible Then Umgebung.Maus(haupt.flgrStundenplan, MouseButtons.Right, zeile, spalte)
        ' A column index here is a DayOfWeek value, so Monday is 1 and Friday is 5.
        Umgebung.Maus(haupt.flgrStundenplan, MouseButtons.Right, zeile, spalte)
    End Sub

    Private Shared Function Stunden(ByVal datum As Date, ByVal stunde As Integer) As DataRow()
        ' The escaped slashes keep "/" literal whatever the culture, so the DataTable filter
        ' always gets a US-style literal such as #8/18/2003#; the result is empty when no lesson
        ' is stored.
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Stunden").Select("Datum = #" & datum.ToString("M\/d\/yyyy") & "# AND Stunde = " & stunde)
    End Function

    <Fact>
    Public Sub WoechentlicheStundeStehtAnJedemSchultagOhneFerien()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Woche(haupt, #12/16/2003#)
        Rechtsklick(haupt, Lanroto.Stunden.StundenReihe(2), DayOfWeek.Tuesday)
        ' The menu item is run directly, so its handler acts on the cell the right click left as
        ' the current one.
        haupt.cmnuStundeItemStundeWoechentlich.PerformClick()
        ' Nothing confirms the choice afterwards, so the rows asserted below must already be
        ' written by these selections.
        haupt.cb1Fach.SelectedItem = "Deutsch"
        haupt.cb1Klasse.SelectedItem = "5a"
        haupt.cb1Raum.SelectedItem = "101"
        ' All three dates are Tuesdays, on either side of the Christmas holidays and in late
        ' January, and each holds lesson 2 exactly once.
        For Each tag As Date In {#12/16/2003#, #1/6/2004#, #1/27/2004#}
            Assert.Equal("5a", CStr(Assert.Single(Stunden(tag, 2))("Klasse")))
        Next
        ' The Christmas holidays stay free, and the lesson ends with the first half-year.
        Assert.Empty(Stunden(#12/23/2003#, 2))
        Assert.Empty(Stunden(#12/30/2003#, 2))
        Assert.Empty(Stunden(#2/3/2004#, 2))
        For i As Integer = 1 To 3
            ' Three weeks on from the week of 16 Dec 2003, past 23 and 30 Dec, the grid shows the
            ' week of 6 Jan 2004.
            haupt.cmdWocheweiter.PerformClick()
        Next
        ' Row 1 holds the date of each day, with the day not padded and the month padded.
        Assert.Equal("6.01.2004", CStr(haupt.flgrStundenplan(1, 2)))
        ' The cell's lines are subject, class and room; StartsWith allows more lines after them.
        Assert.StartsWith("Deutsch" & Environment.NewLine & "5a" & Environment.NewLine & "101", CStr(haupt.flgrStundenplan(5, 2)))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub EinzelstundeAendernKopierenEinfuegenLoeschen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Woche(haupt, #8/18/2003#)
        ' 18 Aug 2003 is a Monday, and row 3 holds lesson 1, as the query below shows.
        Rechtsklick(haupt, 3, 1)
        Assert.False(haupt.cmnuStundeItemKonferenz.Enabled)
        haupt.cmnuStundeItemStundeAendernEinzel.PerformClick()
        ' The cell's lines come back into the combo boxes.
        Assert.Equal({"Deutsch", "5a", "101"}, {haupt.cb1Fach.Text, haupt.cb1Klasse.Text, haupt.cb1Raum.Text})
        haupt.cb1Klasse.SelectedItem = "6b"
        Assert.Equal("6b", CStr(Stunden(#8/18/2003#, 1)(0)("Klasse")))
        ' The change reaches only that date: the next Monday, 25 Aug, still has 5a.
        Assert.Equal("5a", CStr(Stunden(#8/25/2003#, 1)(0)("Klasse")))
        Rechtsklick(haupt, 3, 1)
        haupt.cmnuStundeItemStundeKopieren.PerformClick()
        Rechtsklick(haupt, 7, 1)
        Assert.True(haupt.cmnuStundeItemStundeEinfügenEinzel.Enabled)
        haupt.cmnuStundeItemStundeEinfügenEinzel.PerformClick()
        ' Row 7 of the week grid is lesson 3, so the pasted copy is the only row for that date and
        ' lesson.
        Dim kopie As DataRow = Assert.Single(Stunden(#8/18/2003#, 3))
        Assert.Equal({"Deutsch", "6b"}, {CStr(kopie("Fach")), CStr(kopie("Klasse"))})
        Assert.StartsWith("Deutsch" & Environment.NewLine & "6b", CStr(haupt.flgrStundenplan(7, 1)))
        ' Saved with the toolbar (the data set is not read again); the deletion is saved too.
        Umgebung.Ereignis(haupt.ToolBarTop, "OnButtonClick", New ToolBarButtonClickEventArgs(haupt.ToolBarButtonSpeichern))
        Rechtsklick(haupt, 7, 1)
        ' Yes answers the confirmation, and the returned list holds that one message.
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.Yes, Sub() haupt.cmnuStundeItemStundeLoeschenEinzel.PerformClick())
        Assert.Equal({"Wollen Sie diese Stunde wirklich löschen?"}, texte)
        haupt.MenuItemSpeichern.PerformClick()
        Assert.Empty(Stunden(#8/18/2003#, 3))
        ' The emptied cell holds Nothing, not an empty string.
        Assert.Null(haupt.flgrStundenplan(7, 1))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub FarbeVorFachUndKlasseWirdAbgewiesen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Woche(haupt, #8/18/2003#)
        Rechtsklick(haupt, 7, 1)
        haupt.cmnuStundeItemStunde.PerformClick()
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() Umgebung.Ereignis(haupt.cb1Farbe, "OnClick", EventArgs.Empty))
        Assert.Equal({"Sie müssen vorher mindestens Klasse und Fach auswählen!"}, texte)
        ' Once the colour is refused, lesson 3 of that day stays without a row.
        Assert.Empty(Stunden(#8/18/2003#, 3))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub KonferenzBeimNeuenBenutzer()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Woche(haupt, #11/12/2003#)
        ' 12 Nov 2003 is a Wednesday, column 3, and row 5 is lesson 2 in this grid.
        Rechtsklick(haupt, 5, DayOfWeek.Wednesday)
        ' The colour dialog opens; OK keeps its colour.
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuStundeItemKonferenz.PerformClick())
        Assert.Equal("Konferenz", CStr(Assert.Single(Stunden(#11/12/2003#, 2))("Fach")))
        ' A Konferenz is entered for one date only, so the next Wednesday stays free.
        Assert.Empty(Stunden(#11/19/2003#, 2))
        ' The subject line and the class line of the cell both read Konferenz.
        Assert.StartsWith("Konferenz" & Environment.NewLine & "Konferenz", CStr(haupt.flgrStundenplan(5, 3)))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub NaechsteStundeDerKlasse()
        ' cmdWocheweiterTag goes to the next lesson of the day grid's subject and class.
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Tag(haupt, #1/8/2004#)
        ' The day grid has the lessons as columns, the other way round from the week grid, so
        ' StundenReihe picks the column here.
        haupt.flgrSchultag.Select(3, Lanroto.Stunden.StundenReihe(2))
        ' The OnClick event makes the form take the selected lesson as the current one.
        Umgebung.Ereignis(haupt.flgrSchultag, "OnClick", EventArgs.Empty)
        Assert.Empty(Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmdWocheweiterTag.PerformClick()))
        ' Cell (3, 26) holds the date shown: from Thursday 8 Jan 2004, the next Deutsch lesson of
        ' 5a is on Friday 9 Jan.
        Assert.Equal(#1/9/2004#, CDate(haupt.flgrSchultag(3, 26)))
        Assert.StartsWith("Deutsch" & Environment.NewLine & "5a", CStr(haupt.flgrSchultag(haupt.flgrSchultag.Row, haupt.flgrSchultag.Col)))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub AufsichtWoechentlichEinfuegenUndLoeschen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Woche(haupt, #8/18/2003#)
        Rechtsklick(haupt, 4, DayOfWeek.Monday)
        haupt.cmnuFlgridAufsichtItemAufsichtWoechentlich.PerformClick()
        haupt.cb1AufsichtRaum.SelectedItem = "Schulhof"
        ' In the Stunden table, supervision is stored as Stunde 12, and 26 Jan 2004 is a Monday
        ' far from the week where it was entered.
        Assert.Equal("Schulhof", CStr(Assert.Single(Stunden(#1/26/2004#, 12))("Raum")))
        Assert.Empty(Stunden(#12/22/2003#, 12))
        haupt.cmdWocheweiter.PerformClick()
        Assert.StartsWith("Schulhof", CStr(haupt.flgrStundenplan(4, 1)))
        Rechtsklick(haupt, 4, DayOfWeek.Monday)
        Umgebung.Dialoge(DialogResult.Yes, Sub() haupt.cmnuFlgridAufsichtItemLöschenWochentlich.PerformClick())
        ' The weekly deletion was made in the week of 25 Aug, after paging forward, so 18 Aug
        ' keeps its supervision while 25 Aug and every later Monday lose it.
        Assert.Single(Stunden(#8/18/2003#, 12))
        Assert.Empty(Stunden(#8/25/2003#, 12))
        Assert.Empty(Stunden(#1/26/2004#, 12))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub StundeninhalteJeStundeGespeichert()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Tag(haupt, #1/8/2004#)
        haupt.flgrSchultag.Select(3, Lanroto.Stunden.StundenReihe(1))
        Umgebung.Ereignis(haupt.flgrSchultag, "OnClick", EventArgs.Empty)
        haupt.Vorhaben.Text = "Unit 3"
        ' Each field is saved when it is left, so OnLeave is raised after every text.
        Umgebung.Ereignis(haupt.Vorhaben, "OnLeave", EventArgs.Empty)
        haupt.Plan.Text = "Test"
        Umgebung.Ereignis(haupt.Plan, "OnLeave", EventArgs.Empty)
        haupt.HyperLink4.Text = "http://example.org/unit3"
        Umgebung.Ereignis(haupt.HyperLink4, "OnLeave", EventArgs.Empty)
        haupt.cmdVorhabenUebernahme.PerformClick()
        Assert.Equal("Unit 3", haupt.Durchgefuehrt.Text)
        ' Another day and back: the lesson shows its contents again.
        haupt.cmdTagweiter.PerformClick()
        ' Both texts joined give "", so both fields are empty on the next day.
        Assert.Equal("", haupt.Vorhaben.Text & haupt.HyperLink4.Text)
        haupt.cmdTagzurueck.PerformClick()
        Assert.Equal({"Unit 3", "Unit 3", "Test", "http://example.org/unit3"}, {haupt.Vorhaben.Text, haupt.Durchgefuehrt.Text, haupt.Plan.Text, haupt.HyperLink4.Text})
        ' A link typed into a free period, then a weekly lesson there: every week gets the link.
        haupt.TabControlModule.SelectedTab = haupt.TabPageSchulwoche
        ' Lesson 3 on Thursday 8 Jan 2004 is free when the link is typed.
        Rechtsklick(haupt, Lanroto.Stunden.StundenReihe(3), DayOfWeek.Thursday)
        haupt.HyperLink4.Text = "http://example.org/unit4"
        Umgebung.Ereignis(haupt.HyperLink4, "OnLeave", EventArgs.Empty)
        haupt.cmnuStundeItemStundeWoechentlich.PerformClick()
        haupt.cb1Fach.SelectedItem = "Englisch"
        haupt.cb1Klasse.SelectedItem = "7c"
        For Each tag As Date In {#1/8/2004#, #1/15/2004#}
            Assert.Equal("7c", CStr(Assert.Single(Stunden(tag, 3))("Klasse")))
            ' Links are kept in the table Stunden1, one row per date and lesson, apart from the
            ' lesson rows in Stunden.
            Dim link As DataRow = Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Stunden1").Select("Datum = #" & tag.ToString("M\/d\/yyyy") & "# AND Stunde = 3").Single()
            Assert.Equal("http://example.org/unit4", CStr(link("HyperLink4")))
        Next
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub TagesInfoZeigtNachschreiber()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Woche(haupt, #9/26/2003#)
        ' Birthdays of yesterday, today and tomorrow: Paul Klein was born on 9 May.
        Lanroto.modLehrerkalenderIni.datHeute = #5/10/2004#
        Dim zahl As String = Nothing, name As String = Nothing, geburtstag As String = Nothing
        Umgebung.Dialoge(DialogResult.OK,
            Sub() Umgebung.Ereignis(haupt.ToolBarTop, "OnButtonClick", New ToolBarButtonClickEventArgs(haupt.ToolBarButtonTagesInfo)),
            Function(dialog)
                Dim info As Lanroto.frmTagesInfo = DirectCast(dialog, Lanroto.frmTagesInfo)
                zahl = info.labNachschreiberZahl.Text
                geburtstag = info.labGeburtstagZahl.Text & " " & CStr(info.flgrGeburtstag(1, 0))
                name = CStr(info.flgrNachschreiber(1, 0)) & " " & CStr(info.flgrNachschreiber(1, 2)) & " " & CStr(info.flgrNachschreiber(1, 3))
                ' Column 4 of the first pupil's row is the tick that is cleared before OK.
                info.flgrNachschreiber(1, 4) = False
                info.butOK.PerformClick()
                Return True
            End Function)
        ' datHeute is set back so that no later code sees the changed day.
        Lanroto.modLehrerkalenderIni.datHeute = Date.Today
        Assert.Equal("(1)", zahl)
        Assert.Equal("(1) Klein", geburtstag)
        ' Columns 0, 2 and 3 of the row hold name, class and subject.
        Assert.Equal("Klein 5a Deutsch", name)
        ' OK keeps the cleared tick.
        Assert.Empty(Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Select("Nachschreiber = true"))
        haupt.Dispose()
    End Sub

End Class
