' Runs a school-year planner window. On load it fills the state and country boxes, enables the
' data menu items that suit the current user path, and builds the year grid, the day grid and the
' notes grid through shared helper modules. The month and year buttons compute a start date from
' cells in flgrJahresplan, refill the grid with Jahresplan.GridFuellen, and redraw the date frame
' and the zigzag border. Selecting a range in the year grid stores its corners in form-level
' fields; the free-day context menu handlers later pass these fields to
' Jahresplan.SelectAuswahlSpeichern or SelectAuswahlLoeschen. Day-grid clicks load lesson contents
' into four text boxes and a hyperlink box, and the Leave events of those boxes write the contents
' back. Flags such as boolflgrJahresplanClick, boolGrauBeforeMouseDown and flgrSchultagClick carry
' state from one event to the next.
Option Strict Off
Option Explicit On

Imports System.IO.Directory
Imports System.IO.File
Imports System.Math
Imports ClassLibraryLehrerNotenKalender

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start-up runs in a fixed order. The state data and both combo boxes are filled before their
    ''' Text is set near the end. The year grid is built by Jahresplan.frmLoad before the assessment
    ''' average, the zigzag border and the notes table, and the notes table is initialised against
    ''' flgrJahresplan.
    ''' </summary>
    Private Sub frmJahresplan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '**************************************************************************************************************************
        '   NotenKalender
        '                
        '   Module: frmJahresplan
        '
        '   Kommentar:  Schreiben der Termine, welche im Stundenplan (frmStundenplan) eingegeben 
        '               und im Kalendar (frm Kalendar) ausgewählt wurden
        '**************************************************************************************************************************
        Bundesland.BundeslandCollection()
        ' Landlesen and both CboBoxFuellen calls come after BundeslandCollection. The same helper
        ' fills cboBundesland and cboLand, and icon then works on cboLand and the calendar toolbar
        ' button.
        Bundesland.Landlesen()
        Bundesland.CboBoxFuellen(cboBundesland)
        Bundesland.CboBoxFuellen(cboLand)
        Bundesland.icon(cboLand, ToolBarButtonKalender)
        'Bundesland: Kalenderset festlegen
        Call NeuerBenutzer.Besitzer()
        'Ist der Benutzer der besitzer der Applikation und öffnet er die Beispieldateien zum testen?
        'Wenn Beispiel dann können keine Dateien entfernt oder archiviert werden
        If Passwort.BenutzerPfad.ToLower() = "Beispiel".ToLower() Then
            ' Both sides of the comparison are lower-cased, so "beispiel", "BEISPIEL" and
            ' "Beispiel" all reach this branch. For that path, archiving, importing and restoring
            ' user data are switched off.
            MenuItemBenutzerdatenArchivieren.Enabled = False
            MenuItemBenutzerdatenImportieren.Enabled = False
            MenuItemBenutzerdatenWiederherstellen.Enabled = False
        Else
            ' For any other path, only restoring the sample data is switched off. The user-data
            ' items and the sample-data item are never enabled together by this block.
            MenuItemBeispieldatenWiederherstellen.Enabled = False
        End If
        'Intervalle: Anzahl Schulstunden
        Stunden.NeueTabelle("Stunden7", "Stunden")
        'Jahresplan füllen
        'Stundenplanmatrix füllen (zugrunde liegende Tabelle ist die Schulstundentabelle)
        Jahresplan.frmLoad(flgrJahresplan, flgrSchultag, intSelectR1, intSelectC1, imgOben, imgLinks, imgRechts, imgUnten, lblHeuteBack, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4, lblHeute, cbo2Klasse, cbo2Fach, datAktuellertagSchulwoche, lblVorhaben, lblDurchgefuehrt, lblPlan, lblBemerkungen, cmdVorhabenUebernahme, fraStundeninhalte)
        ' Runs after the year grid is filled. Both year buttons repeat the same call after they
        ' refill the grid.
        Beurteilung.DurchschnittBeurteilung()
        ' Draws the four zigzag images around flgrJahresplan. Every navigation handler calls this
        ' again after a refill, so the border follows the new grid contents.
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
        'Ist eine Einzelplatzversion
        If Verwaltung.LanrotoVersionPor(Verwaltung.LanrotoVersionLesen) = 2 Then
            ' Registration is switched off when LanrotoVersionPor returns 2.
            MenuItemProgReg.Enabled = False
        End If
        ' Both note toolbar buttons and cboBundesland start disabled. cboBundesland still receives
        ' its Text below, so it shows the current state without letting it be changed here.
        ToolBarButtonNotenNotiz.Enabled = False
        ToolBarButtonSchuelerNotiz.Enabled = False
        cboBundesland.Enabled = False
        'Aktuelles Bundesland aus der DB lesen, um ind er Combobox anzuzeigen
        cboBundesland.Text = Bundesland.NameAktuell
        ' cboLand shows the country name of the current state, taken from the same Bundesland data
        ' as the state name above.
        cboLand.Text = Bundesland.LandNameAktuell
        ' The window title becomes the shared program name followed by " / Jahresplan".
        Me.Text = strProgrammName & " / Jahresplan"
        'Aktuelles Bundesland in die Status anzeigen
        StatusBarPanelRight.Text = Bundesland.NameAktuell
        ' Setting Nothing clears the calendar panel of the status bar.
        StatusBarPanelBundeskalender.Text = Nothing
        'Notiztabelle anlegen
        Call Notiz.Initialisierung(flgrNotiz, flgrJahresplan)
        ' Focus moves to the day grid only after every grid has been built. TopMost is switched
        ' off so the window does not stay above other windows.
        flgrSchultag.Select()
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Despite the handler name, this moves the year grid one month earlier. The start date is read
    ''' from cell (1, 39), shifted back one month, and then pulled back by the day-of-month of cell
    ''' (0, 39), less one.
    ''' </summary>
    Private Sub cmdMomatVor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMomatVor.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   cmdMomatVor_Click
        '
        '   Kommentar: Kalender um einen Monat im Jahresplan weiterstellen
        '--------------------------------------------------------------------------------------------------------- 
        StatusBarPanelLeft.Text = "Working..."
        Dim datStart As Date         '#22.04.2004#

        ' Worked example: if cell (1, 39) holds the 20th of a month, AddMonths(-1) gives the 20th
        ' of the month before.
        datStart = CType(flgrJahresplan(1, 39), Date).AddMonths(-1)
        ' Adds (1 - day) of cell (0, 39). If that cell also falls on the 20th, AddDays(-19) turns
        ' the 20th into the 1st. If the two cells hold different days, the result is not the 1st.
        datStart = datStart.AddDays((0 - CType(flgrJahresplan(0, 39), Date).Day) + 1)
        ' The wait cursor covers only the refill. Month navigation passes True and a plain date,
        ' whereas the year buttons pass False and a school-year begin.
        Cursor = Cursors.WaitCursor
        Call Jahresplan.GridFuellen(flgrJahresplan, datStart, True)
        Cursor = Cursors.Default
        ' The frame images are placed around the cell that RowColGet returns for (0, 0) of the
        ' refilled year grid; the grid name is passed as text.
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")

        flgrSchultag.Select()
        ' The panel is cleared and then overwritten at once. The month buttons do not change
        ' datAktuellertag, so the week shown is still that of the unchanged current day.
        StatusBarPanelLeft.Text = Nothing
        ' Worked example: WeekCount returning 12 shows "12. Schulwoche".
        StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " " & "Schulwoche"
        ' Redraws the zigzag border around the refilled grid.
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
    End Sub

    ''' <summary>
    ''' Mirror of cmdMomatVor_Click using AddMonths(1), so the grid moves one month later. Every
    ''' following step is the same as in that handler.
    ''' </summary>
    Private Sub cmdMonatRueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonatRueck.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   cmdMonatRueck_Click
        '
        '   Kommentar:  Kalender um einen Monat im Jahresplan rückwärts stellen
        '---------------------------------------------------------------------------------------------------------
        StatusBarPanelLeft.Text = "Working..."
        Dim datStart As Date         '#22.04.2004#
        ' Worked example: the 20th of a month in cell (1, 39) becomes the 20th of the next month.
        datStart = CType(flgrJahresplan(1, 39), Date).AddMonths(1)
        ' Applies the same day-of-month pull-back from cell (0, 39) as the month-earlier handler.
        datStart = datStart.AddDays((0 - CType(flgrJahresplan(0, 39), Date).Day) + 1)
        Cursor = Cursors.WaitCursor
        Call Jahresplan.GridFuellen(flgrJahresplan, datStart, True)
        Cursor = System.Windows.Forms.Cursors.Default
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")

        flgrSchultag.Select()
        StatusBarPanelLeft.Text = Nothing
        ' The week number again comes from datAktuellertag, which this handler leaves unchanged.
        StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " " & "Schulwoche"
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
    End Sub

    ''' <summary>
    ''' Despite the handler name, this moves the year grid one year earlier. Unlike the month
    ''' buttons, it refills from the school-year begin with False. It then resets datAktuellertag,
    ''' all entry combo lists and the notes grid, and recomputes the assessment average.
    ''' </summary>
    Private Sub cmdJahrVor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJahrVor.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   cmdJahrVor_Click
        '
        '   Kommentar:  Kalender um ein Jahr im Jahresplan weiterstellen
        '---------------------------------------------------------------------------------------------------------
        StatusBarPanelLeft.Text = "Working..."
        Dim datStart As Date         '#22.04.2004#

        ' Worked example: the 20th of a month in cell (1, 39) becomes the same day one year
        ' earlier. The next line then pulls it back by the day of cell (0, 39), less one.
        datStart = CType(flgrJahresplan(1, 39), Date).AddYears(-1)
        datStart = datStart.AddDays((0 - CType(flgrJahresplan(0, 39), Date).Day) + 1)
        Cursor = Cursors.WaitCursor
        ' Schuljahr.Begin converts the computed date into the date the grid is filled from, so the
        ' grid does not start on the shifted day itself.
        Call Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datStart), False)
        Cursor = Cursors.Default
        ' The current day is re-read from cell (0, 0) of the refilled grid. The week number shown
        ' below therefore refers to the new range.
        datAktuellertag = Verwaltung.Datum(flgrJahresplan, 0, 0)

        ' The handler empties fourteen combo lists after the year change: the cbo, cb1 and cbo2
        ' groups.
        cboFach.Items.Clear()
        cboKlasse.Items.Clear()
        cboRaum.Items.Clear()
        cboFarbe.Items.Clear()
        cboAufsichtRaum.Items.Clear()
        cboAufsichtFarbe.Items.Clear()
        cb1Fach.Items.Clear()
        cb1Klasse.Items.Clear()
        cb1Raum.Items.Clear()
        cb1Farbe.Items.Clear()
        cb1AufsichtRaum.Items.Clear()
        cb1AufsichtFarbe.Items.Clear()
        cbo2Fach.Items.Clear()
        cbo2Klasse.Items.Clear()
        ' The notes grid is rebuilt against the refilled year grid, as on load.
        Call Notiz.Initialisierung(flgrNotiz, flgrJahresplan)
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")

        flgrSchultag.Select()
        StatusBarPanelLeft.Text = Nothing
        StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " " & "Schulwoche"
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
        ' Recomputes the assessment average after the year change, as on load.
        Call Beurteilung.DurchschnittBeurteilung()
    End Sub

    ''' <summary>
    ''' Mirror of cmdJahrVor_Click using AddYears(1), so the grid moves one year later. The same
    ''' resets of the current day, the combo lists, the notes and the average follow.
    ''' </summary>
    Private Sub cmdJahrRueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJahrRueck.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   cmdJahrRueck_Click
        '
        '   Kommentar:  Kalender um ein Jahr im Jahresplan rückwärts stellen
        '---------------------------------------------------------------------------------------------------------
        StatusBarPanelLeft.Text = "Working..."
        Dim datStart As Date         '#22.04.2004#
        ' Worked example: the 20th of a month in cell (1, 39) becomes the same day one year later,
        ' before the day-of-month pull-back on the next line.
        datStart = CType(flgrJahresplan(1, 39), Date).AddYears(1)
        datStart = datStart.AddDays((0 - CType(flgrJahresplan(0, 39), Date).Day) + 1)
        Cursor = Cursors.WaitCursor
        ' The grid is again filled from the school-year begin of the computed date, with False.
        Call Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datStart), False)
        Cursor = System.Windows.Forms.Cursors.Default
        ' The current day follows the refilled grid's cell (0, 0).
        datAktuellertag = Verwaltung.Datum(flgrJahresplan, 0, 0)

        ' Empties the same fourteen combo lists as the year-earlier handler.
        cboFach.Items.Clear()
        cboKlasse.Items.Clear()
        cboRaum.Items.Clear()
        cboFarbe.Items.Clear()
        cboAufsichtRaum.Items.Clear()
        cboAufsichtFarbe.Items.Clear()
        cb1Fach.Items.Clear()
        cb1Klasse.Items.Clear()
        cb1Raum.Items.Clear()
        cb1Farbe.Items.Clear()
        cb1AufsichtRaum.Items.Clear()
        cb1AufsichtFarbe.Items.Clear()
        cbo2Fach.Items.Clear()
        cbo2Klasse.Items.Clear()
        ' Rebuilds the notes grid against the new year grid.
        Call Notiz.Initialisierung(flgrNotiz, flgrJahresplan)
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")

        flgrSchultag.Select()
        StatusBarPanelLeft.Text = Nothing
        StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " " & "Schulwoche"
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
        ' Recomputes the assessment average for the refilled grid.
        Call Beurteilung.DurchschnittBeurteilung()
    End Sub

    ''' <summary>
    ''' Jumps to today in whichever of the two grids is visible. If neither the year grid nor the
    ''' week grid is visible, nothing changes.
    ''' </summary>
    Private Sub lblHeute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHeute.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   lblHeute_Click
        '
        '   Kommentar:  Der Kalendar wird auf das aktuelle Datum gesetzt
        '---------------------------------------------------------------------------------------------------------
        If flgrJahresplan.Visible = True Then
            ' The year grid is cleared before it is refilled from the school-year begin of today.
            ' datAktuellertag is not changed in this branch.
            flgrJahresplan.Clear()
            Cursor = Cursors.WaitCursor
            Call Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datHeute), False)
            Cursor = Cursors.Default
            DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")
        ElseIf flgrStundenplan.Visible = True Then
            ' In the week grid, the current day becomes today. The focused row and column are
            ' saved before Initialisierung resets the grid, so GridFuellen can restore focus to
            ' the same cell.
            datAktuellertag = datHeute
            intFlgrFocusSpalte = flgrStundenplan.Col
            intFlgrFocusZeile = flgrStundenplan.Row
            Call Schulwoche.Initialisierung(flgrStundenplan)
            Call Schulwoche.GridFuellen(flgrStundenplan, datAktuellertag, intFlgrFocusZeile, intFlgrFocusSpalte)
            DatumRahmen.Rahmen(imgLinksS, imgObenS, imgRechtsS, imgUntenS, lblHeuteBack, DatumRahmen.RowColGet(flgrStundenplan, 0, 0), "flgrStundenplan")
            ' The lesson contents for the saved focus column are loaded into the four text boxes
            ' and the hyperlink box.
            Call Stunden.StundenInhalte.StundenInhalteTxt(flgrStundenplan, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4, intFlgrFocusSpalte)
        End If
    End Sub

    ''' <summary>
    ''' Marks the stored selection rectangle as "Krankheit". It then rebuilds the day grid for the
    ''' date at the selection's top-left cell (intSelectR1, intSelectC1), which AfterSelChange keeps
    ''' current. The columns are passed before the rows here, whereas flgrJahresplan_MouseDown
    ''' passes the rows first.
    ''' </summary>
    Private Sub cmnuFreieTageItemKrankheit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFreieTageItemKrankheit.Click
        '------------------------------------------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Module:     frmJahresplan
        '   Sub:        cmnuFreieTageItemKrankheit_Click
        '
        '   Abteilung:   FreieTage
        '------------------------------------------------------------------------------------------------------------------------------------------
        Call Jahresplan.SelectAuswahlSpeichern(flgrJahresplan, intSelectC1, intSelectC2, intSelectR1, intSelectR2, "Krankheit")
        ' Initialisierung resets the day grid before GridFuellen refills it for the top-left
        ' selected date. The other free-day handlers use the same pair.
        Call Schultag.Initialisierung(flgrSchultag)
        Call Schultag.GridFuellen(Verwaltung.Datum(flgrJahresplan, intSelectR1, intSelectC1))
    End Sub

    ''' <summary>
    ''' Same steps as the Krankheit handler, but the range is stored as "Weiterbildung".
    ''' </summary>
    Private Sub cmnuFreieTageItemWeiterbildung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFreieTageItemWeiterbildung.Click
        '------------------------------------------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Module:     frmJahresplan
        '   Sub:        cmnuFreieTageItemWeiterbildung_Click
        '
        '   Abteilung:   FreieTage
        '------------------------------------------------------------------------------------------------------------------------------------------
        Call Jahresplan.SelectAuswahlSpeichern(flgrJahresplan, intSelectC1, intSelectC2, intSelectR1, intSelectR2, "Weiterbildung")
        Call Schultag.Initialisierung(flgrSchultag)
        Call Schultag.GridFuellen(Verwaltung.Datum(flgrJahresplan, intSelectR1, intSelectC1))
    End Sub

    ''' <summary>
    ''' Same steps as the Krankheit handler, but the range is stored as "Klassenfahrt".
    ''' </summary>
    Private Sub cmnuFreieTageItemKlassenfahrt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFreieTageItemKlassenfahrt.Click
        '------------------------------------------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Module:     frmJahresplan
        '   Sub:        cmnuFreieTageItemKlassenfahrt_Click
        '
        '   Abteilung:   FreieTage
        '------------------------------------------------------------------------------------------------------------------------------------------
        Call Jahresplan.SelectAuswahlSpeichern(flgrJahresplan, intSelectC1, intSelectC2, intSelectR1, intSelectR2, "Klassenfahrt")
        Call Schultag.Initialisierung(flgrSchultag)
        Call Schultag.GridFuellen(Verwaltung.Datum(flgrJahresplan, intSelectR1, intSelectC1))
    End Sub

    ''' <summary>
    ''' Removes the free-day entries of the stored selection, with the columns passed before the
    ''' rows, and then refills the day grid for the top-left selected date.
    ''' </summary>
    Private Sub cmnuFreieTageItemLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFreieTageItemLoeschen.Click
        '------------------------------------------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Module:     frmJahresplan
        '   Sub:        cmnuFreieTageItemLoeschen_Click
        '
        '   Abteilung:   FreieTage
        '------------------------------------------------------------------------------------------------------------------------------------------
        Call Jahresplan.SelectAuswahlLoeschen(flgrJahresplan, intSelectC1, intSelectC2, intSelectR1, intSelectR2)
        Call Schultag.Initialisierung(flgrSchultag)
        Call Schultag.GridFuellen(Verwaltung.Datum(flgrJahresplan, intSelectR1, intSelectC1))
    End Sub

    ''' <summary>
    ''' Only sets the flag. AfterSelChange reads it to decide whether the current lesson is taken
    ''' from the day grid or from the week grid.
    ''' </summary>
    Private Sub flgrJahresplan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrJahresplan.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrJahresplan_Click
        '
        '   Kommentar: Code im Zusammenhang mit Klick anhalten
        '---------------------------------------------------------------------------------------------------------
        boolflgrJahresplanClick = True
    End Sub

    ''' <summary>
    ''' Erst wenn der Bereich markiert ist, können die Datumsbreiche in der Schultabelle farbig umrandet werden. 
    ''' Dies geht nur, wenn die Eigenschaft flgrJahresplan.ScrollTrack = True ist.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub flgrJahresplan_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrJahresplan.AfterSelChange
        'Für den MouseMove und MouseMouse_Up Ereigniss sind die Angaben der vorhergehenden markierter Tagen notwendig
        intBeforeSelectR1 = e.OldRange.r1
        ' The old range corners are kept alongside the new ones for the mouse handlers named
        ' above.
        intBeforeSelectR2 = e.OldRange.r2
        intBeforeSelectC1 = e.OldRange.c1
        intBeforeSelectC2 = e.OldRange.c2
        ' The new range corners are the fields that the free-day menu handlers and
        ' flgrJahresplan_MouseDown pass on.
        intSelectR1 = e.NewRange.r1
        intSelectR2 = e.NewRange.r2
        intSelectC1 = e.NewRange.c1
        intSelectC2 = e.NewRange.c2
        'Schultag anzeigen: Rahmen sind immer unsichtbar, sie werden bei markierten Feldern gezeichnet
        Call Schultag.Initialisierung(flgrSchultag)
        ' A range starting in row 0 or column 0 ends here. The day grid has already been reset by
        ' then, so it stays empty after a header click.
        If intSelectR1 < 1 Or intSelectC1 < 1 Then Exit Sub
        ' After a click in the year grid, the current lesson position is read from the day grid;
        ' otherwise it is read from the week grid.
        If boolflgrJahresplanClick = True Then
            intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrSchultag)
        Else
            intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrStundenplan)
        End If
        ' Only the top-left cell of the new range decides which day is shown.
        Dim date1 As Date = Verwaltung.Datum(flgrJahresplan, intSelectR1, intSelectC1)
        Call Schultag.GridFuellen(date1)
        ' The four text boxes are emptied before StundenInhalteTxt refills them, so the previous
        ' day's text does not remain.
        Vorhaben.Text = ""
        Durchgefuehrt.Text = ""
        Plan.Text = ""
        Bemerkung.Text = ""
        Call Stunden.StundenInhalte.StundenInhalteTxt(flgrSchultag, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
        ' Pink is replaced on the next line by the back colour of the day grid's current cell.
        ' flgrHighlight then receives that colour with False.
        Dim farbe As Color = Color.Pink
        farbe = flgrSchultag.GetCellStyle(flgrSchultag.Row, flgrSchultag.Col).BackColor
        Stunden.flgrHighlight(flgrSchultag, farbe, False)
        ' The week number comes from the selected date, not from datAktuellertag.
        StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(date1)) & "." & " " & "Schulwoche"
    End Sub

#Region "frmJahresplan: flgrJahresplan"
    ''' <summary>
    ''' Passes the selection corners to Jahresplan.cmnuFreieTage with the rows first (R1, R2, C1,
    ''' C2), together with the free-day context menu.
    ''' </summary>
    Private Sub flgrJahresplan_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flgrJahresplan.MouseDown
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrJahresplan_MouseDown
        '
        '   Kommentar: Datumbereich Kontextmenu (Mit der rechten Maustaste können im Jahresplan Datumsbereiche markiert werden)       
        '---------------------------------------------------------------------------------------------------------
        Call Jahresplan.cmnuFreieTage(flgrJahresplan, cmnuFreieTage, intSelectR1, intSelectR2, intSelectC1, intSelectC2)
    End Sub

    Private Sub flgrJahresplan_BeforeMouseDown(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles flgrJahresplan.BeforeMouseDown
        ' Set on every mouse-down in the year grid before the row or column changes.
        ' AfterRowColChange then hands it to Jahresplan.flgrHighLight.
        boolGrauBeforeMouseDown = True
    End Sub

    Private Sub flgrJahresplan_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrJahresplan.AfterRowColChange
        ' Re-highlights the year grid after each cursor move, using the flag set in
        ' BeforeMouseDown.
        Call Jahresplan.flgrHighLight(flgrJahresplan, boolGrauBeforeMouseDown)
    End Sub

    Private Sub flgrJahresplan_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrJahresplan.BeforeSelChange
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrJahresplan_BeforeSelChange
        '
        '   Kommentar: Datumbereich Kontextmenu (Mit der rechten Maustaste können im Jahresplan Datumsbereiche markiert werden)       
        '   
        '---------------------------------------------------------------------------------------------------------
        Dim strFreieTag As String
        ' Leaves without a tooltip when the current cell or the new range starts in row 0 or
        ' column 0.
        If flgrJahresplan.Row < 1 Or flgrJahresplan.Col < 1 Then Exit Sub
        If e.NewRange.r1 < 1 Or e.NewRange.c1 < 1 Then Exit Sub
        ' The tooltip is set only when the top-left date of the new range has a free-day entry.
        ' strFreieTag is read after the call as the text of that entry.
        If FreieTage.Vorhanden(Verwaltung.Datum(flgrJahresplan, e.NewRange.r1, e.NewRange.c1), strFreieTag) = True Then
            ' Removes only the first occurrence of each prefix. The removal lengths 7 and 9 are
            ' the lengths of "Ferien:" and "Feiertag:"; for example, "Ferien:X" becomes "X".
            If strFreieTag.IndexOf("Ferien:") >= 0 Then strFreieTag = strFreieTag.Remove(strFreieTag.IndexOf("Ferien:"), 7)
            If strFreieTag.IndexOf("Feiertag:") >= 0 Then strFreieTag = strFreieTag.Remove(strFreieTag.IndexOf("Feiertag:"), 9)
            ' The stripped text is passed through FeiertageNamen before it becomes the tooltip.
            ' For dates without an entry, the tooltip keeps its previous text.
            strFreieTag = FreieTage.FeiertageNamen(strFreieTag)
            ToolTipFlgr.SetToolTip(flgrJahresplan, strFreieTag)
        End If
    End Sub

    ''' <summary>
    ''' Hides the year tab page and selects the week tab.
    ''' </summary>
    Private Sub flgrJahresplan_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrJahresplan.DoubleClick
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrJahresplan_DoubleClick
        '
        '   Kommentar: Wechseln in die Schulwoche 
        '   
        '---------------------------------------------------------------------------------------------------------
        TabPageJahresplan.Visible = False
        TabControlModule.SelectedTab = TabPageSchulwoche
    End Sub
#End Region

#Region "frmJahresplan: flgrStundenplan"
    ''' <summary>
    ''' Makes the year tab page visible again before selecting it, reversing the year grid's
    ''' double-click.
    ''' </summary>
    Private Sub flgrStundenplan_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrStundenplan.DoubleClick
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrStundenplan_DoubleClick
        '
        '   Kommentar: TabPageJahresplan sichtbar machen;
        '               wechseln in den Jahresplan
        '---------------------------------------------------------------------------------------------------------
        TabPageJahresplan.Visible = True
        TabControlModule.SelectedTab = TabPageJahresplan
    End Sub
#End Region

#Region "frmJahresplan: flgrSchultag"
    ''' <summary>
    ''' Loads the clicked lesson into the text boxes. Depending on which lists are visible, it then
    ''' refreshes the notes layout, the grade list or the pupil list from the subject and class of
    ''' the current lesson.
    ''' </summary>
    Private Sub flgrSchultag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchultag.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Module:     frmJahresplan
        '   Sub:        flgrSchultag_Click
        '
        '   Kommentar:  Kurzanzeige des Kalenderblattes: 1 Tag, alle Stunden
        '---------------------------------------------------------------------------------------------------------
        Dim arl As New ArrayList
        ' Static keeps the class the pupil list was last filled for across calls, so the pupil
        ' grid is refilled only when the class changes. It starts as Nothing, which VB's = treats
        ' as equal to an empty string, so an empty class text does not cause a fill.
        Static singleVergleich As String
        ' Clicks in column 0 or column 25 return before the flag is set. Column 25 is also treated
        ' separately in AfterRowColChange, Leave and MouseDown.
        If flgrSchultag.Col = 0 Or flgrSchultag.Col = 25 Then Exit Sub
        ' The flag stays True for the rest of this handler and is reset at both exits.
        flgrSchultagClick = True
        'Neuer Inhalt: Tabelle Notiz: Spalten Vorhaben, Durchgefuehrt, Plan, Bemerkung, Schulstunde, Datum
        Call Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
        ' When the year grid is hidden, FlexGridVisible checks the seven grids and its result is
        ' stored as the shared print list. The notes grid is then initialised against that list.
        If flgrJahresplan.Visible = False Then
            Drucken.FlexGridDruckListe = Drucken.FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)
            Call Notiz.Initialisierung(flgrNotiz, Drucken.FlexGridDruckListe)
        End If
        If flgrSchuelerliste.Visible = True Or flgrNotenliste.Visible = True Then
            ' The first notes row is 115 high while the grade-note button is pushed and 19
            ' otherwise. This applies only when the pupil or grade list is visible.
            If ToolBarButtonNotenNotiz.Pushed = True Then
                flgrNotiz.Rows(0).Height = 115
            Else
                flgrNotiz.Rows(0).Height = 19
            End If
        End If
        'Aus irgendwelcher Ursache wird sonst: flgrSchultag_MouseDown aufgerufen
        If flgrSchultag.Row = 2 Then
            flgrSchultagClick = False
            Exit Sub
        End If
        Dim i As Int32
        Dim j As Int32
        If flgrNotenliste.Visible = True Then
            ' The grade grid's row and column are saved before the refill. If the refilled grid
            ' has fewer rows, its current row is used instead; for example, a saved row 30 with 20
            ' rows afterwards gives i >= 20.
            i = flgrNotenliste.Row
            j = flgrNotenliste.Col
            Call Stunden.FachKlasse(flgrSchultag)
            ' FachKlasse runs just before, and its shared subject and class strings are copied
            ' into the cbo2 boxes and then used for the refill.
            cbo2Fach.Text = strFachAktuelleStunde
            cbo2Klasse.Text = strKlasseAktuelleStunde
            Call Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            If i >= flgrNotenliste.Rows.Count Then i = flgrNotenliste.Row
            flgrNotenliste.Select(i, j)
            'Rahmen Halbjahr markieren
            Call Noten.ToolbarHalbjahr(Me.flgrNotenliste, Me.ToolBarButton1Halbesjahr)
            Call Noten.ToolbarHalbjahr(Me.flgrNotenliste, Me.ToolBarButton2Halbesjahr)
            Call Noten.ToolbarHalbjahr(Me.flgrNotenliste, Me.ToolBarButtonZeugnis)

        ElseIf flgrSchuelerliste.Visible = True Then
            ' Same subject and class lookup as in the grade branch. The pupil grid, however, is
            ' refilled only when the class differs from the last filled one.
            Call Stunden.FachKlasse(flgrSchultag)
            cbo2Fach.Text = strFachAktuelleStunde
            cbo2Klasse.Text = strKlasseAktuelleStunde
            If (singleVergleich = cbo2Klasse.Text) = False Then
                Call Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)
                singleVergleich = cbo2Klasse.Text
            End If
        End If
        ' The flag is reset on the normal exit as well as on the row 2 exit.
        flgrSchultagClick = False
    End Sub

#Region "flgrSchultag: Text in Allgemeinzelle"
    ''' <summary>
    ''' Each of the five Leave handlers hands its own control, together with the day grid and the
    ''' week grid, to StundenInhalte.Leave.
    ''' </summary>
    Private Sub txtVorhaben_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vorhaben.Leave
        Stunden.StundenInhalte.Leave(flgrSchultag, flgrStundenplan, Vorhaben)
    End Sub

    Private Sub txtDurchgefuehrt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Durchgefuehrt.Leave
        Stunden.StundenInhalte.Leave(flgrSchultag, flgrStundenplan, Durchgefuehrt)
    End Sub

    Private Sub txtPlan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Plan.Leave
        Stunden.StundenInhalte.Leave(flgrSchultag, flgrStundenplan, Plan)
    End Sub

    Private Sub txtBemerkung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bemerkung.Leave
        Stunden.StundenInhalte.Leave(flgrSchultag, flgrStundenplan, Bemerkung)
    End Sub

    Private Sub HyperLink4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLink4.Leave
        Stunden.StundenInhalte.Leave(flgrSchultag, flgrStundenplan, HyperLink4)
    End Sub

    ''' <summary>
    ''' Copies stored lesson contents into the info fields for the current cell of the visible grid,
    ''' unless that grid is write-protected.
    ''' </summary>
    Private Sub cmdVorhabenUebernahme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVorhabenUebernahme.Click
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Module:     frmJahresplan
        '   Sub:        cmdVorhabenUebernahme_Click
        '
        '   Kommentar:  Die Inhalte der Stunde, aus Datei Stundeninhalte
        '               ins Info Panel laden
        '---------------------------------------------------------------------------------------------------------
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid
        ' The day grid takes precedence when both grids are visible.
        If flgrSchultag.Visible = True Then
            grid = flgrSchultag
        ElseIf flgrStundenplan.Visible = True Then
            grid = flgrStundenplan
        End If
        ' A write-protected grid ends the handler before anything is copied.
        If Verwaltung.Schreibschutz(grid) = True Then Exit Sub
        ' The contents are chosen by the date in cell (0, 0), the lesson number, and the current
        ' cell's text converted to a string.
        Stunden.StundenInhalte.Uebernahme(Verwaltung.Datum(grid, 0, 0), Stunden.StundeNr(grid), CType(grid(grid.Row, grid.Col), String), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
    End Sub

    ''' <summary>
    ''' Toggles between the week tab and the year tab, decided by whether the year tab page is
    ''' visible.
    ''' </summary>
    Private Sub flgrSchultag_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchultag.DoubleClick
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrSchultag_DoubleClick
        '
        '   Kommentar: TabPageSchulwoche sichtbar machen, nach Pagewechsel 
        '               wird der Tag an der Focus-Zelle angezeigt 
        '               und falls dort kein Fokus ist, wird der aktuelle Tag angezeigt.
        '---------------------------------------------------------------------------------------------------------
        If TabPageJahresplan.Visible = True Then
            TabPageJahresplan.Visible = False
            TabPageSchulwoche.Visible = True
            TabControlModule.SelectedTab = TabPageSchulwoche
        Else
            TabPageJahresplan.Visible = True
            TabControlModule.SelectedTab = TabPageJahresplan
        End If
    End Sub

    ''' <summary>
    ''' Resets the focus border width on every cursor move. In column 25 the width is set to zero,
    ''' and for rows above 1 the highlight is redrawn with the cell's own back colour.
    ''' </summary>
    Private Sub flgrSchultag_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrSchultag.AfterRowColChange
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrSchultag_AfterRowColChange
        '
        '   Kommentar: Linker Border in Grösse 0, Focusebereich schluckt die Border und dies sieht komisch aus
        '               Leider wird eine Linie zwischen Tablehader und der ersten Zeile zu sehen sein
        '---------------------------------------------------------------------------------------------------------
        FlexGridFocus.BorderBreite(flgrSchultag)
        'Infozelle
        If flgrSchultag.Col = 25 Then
            FlexGridFocus.BorderBreiteZero(flgrSchultag)
            If CInt(flgrSchultag.Row) > 1 Then
                'Ereignisse: flgrSchultag_Leave
                Stunden.flgrHighlight(flgrSchultag, flgrSchultag.GetCellStyle(flgrSchultag.Row, flgrSchultag.Col).BackColor, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Highlights the day grid with the system Highlight colour before a mouse-down is processed.
    ''' </summary>
    Private Sub flgrSchultag_BeforeMouseDown(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles flgrSchultag.BeforeMouseDown
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrSchultag_BeforeMouseDown
        '
        '   Kommentar: um die Hintergrundfarbe von eingefärbten Zellen zu ändern
        '---------------------------------------------------------------------------------------------------------
        Stunden.flgrHighlight(flgrSchultag, Color.FromKnownColor(KnownColor.Highlight), True)
    End Sub

    ''' <summary>
    ''' In column 25 the border is zeroed and only rows above 1 are re-highlighted. In every other
    ''' column the highlight is always redrawn with the current cell's back colour.
    ''' </summary>
    Private Sub flgrSchultag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchultag.Leave
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrSchultag_Leave
        '
        '   Kommentar: wenn Highlight in gelb ist und es wird was im Jahresplan gemacht, 
        '               dann muss in der Schulwoche nach dem Focuswechsel die Markierung zurückgesetzt werden
        '               Event: flgrJahresplan_MouseDown / flgrJahresplan_AfterSelChange
        '---------------------------------------------------------------------------------------------------------
        If flgrSchultag.Col = 25 Then
            FlexGridFocus.BorderBreiteZero(flgrSchultag)
            If CInt(flgrSchultag.Row) > 1 Then
                'Ereignisse: flgrSchultag_Leave
                Stunden.flgrHighlight(flgrSchultag, flgrSchultag.GetCellStyle(flgrSchultag.Row, flgrSchultag.Col).BackColor, True)
            End If
        Else
            Stunden.flgrHighlight(flgrSchultag, flgrSchultag.GetCellStyle(flgrSchultag.Row, flgrSchultag.Col).BackColor, True)
        End If
    End Sub

    ''' <summary>
    ''' Ignores column 25. Visible combo groups are hidden first, and only when none is visible does
    ''' a right click open the lesson context menu.
    ''' </summary>
    Private Sub flgrSchultag_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flgrSchultag.MouseDown
        '---------------------------------------------------------------------------------------------------------
        '   NotenKalender
        '                
        '   Mudul: frmJahresplan
        '   Sub:   flgrSchultag_MouseDown
        '
        '   Kommentar: Mousedown wie im Stundenplan ausführen
        '---------------------------------------------------------------------------------------------------------
        If flgrSchultag.Col = 25 Then Exit Sub
        'Combofelder ausserhalb der if-then-else anweisung verstecken
        If cboFach.Visible = True Then
            ' A right click while either combo group is visible only hides that group, so the menu
            ' needs a further click.
            Call Stunden.Zelle.NotVisible(cboFach, cboKlasse, cboRaum, cboFarbe)
        ElseIf cboAufsichtRaum.Visible = True Then
            Call Stunden.Zelle.NotVisible(cboAufsichtRaum, cboAufsichtFarbe, Nothing, Nothing)
            'Kontextmenu
        ElseIf e.Button = MouseButtons.Right Then
            ' The cursor cell is moved to the mouse position, so JgCmnu works on the clicked cell
            ' and not on the previously focused one.
            flgrSchultag.Col = flgrSchultag.MouseCol
            flgrSchultag.Row = flgrSchultag.MouseRow
            Call Schulwoche.JgCmnu(flgrSchultag, cmnuStunde, cmnuFlgridAufsicht)
        End If
    End Sub

#End Region

#End Region
End Class
