' Event handlers for the main planner form connect the tab pages, the week buttons, the timetable
' grid and the grades grid to helper modules that do the actual filling. The handlers share state
' through module fields: the current day (datAktuellertag), the current lesson, the name of the
' grid that was last active (strProgrammAktuell), and the saved focus cell
' (intFlgrFocusZeile/Spalte). Every week jump repeats one fixed sequence: move the date, rebuild
' the timetable, frame the date, load the lesson texts, restore the highlight, update subject and
' class, then fill the attendance list. In the grades grid, AfterEdit sets boolAfterEdit. The next
' Click clears it and takes the date from the day grid instead of the grade column. Most handlers
' finish by writing the school week number to the status bar.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports ClassLibraryLehrerNotenKalender
Imports System.ComponentModel

Partial Public Class frmJahresplan
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler runs both when the student tab appears and when it disappears. The wait cursor
    ''' and the "Working..." text are set first and reset at the end, in both branches.
    ''' </summary>
    Private Sub TabPageSchueler_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageSchueler.VisibleChanged
        StatusBarPanelLeft.Text = "Working..."
        Me.Cursor = Cursors.WaitCursor
        ' When the tab is shown, the toolbar is set for the student view: only page view and
        ' student notes stay enabled, the class combo is enabled, and the subject combo is
        ' disabled.
        If TabPageSchueler.Visible = True Then
            Me.Text = modLehrerkalenderIni.strProgrammName & " / Schüler"
            Notiz.Initialisierung(flgrNotiz, flgrSchuelerliste)
            fraNotiz.Visible = True
            lblStabTag.Visible = True
            fraStundeninhalte.Visible = True
            ToolBarButtonKalender.Enabled = False
            ToolBarButtonDrucken.Enabled = False
            ToolBarButtonSeitenasicht.Enabled = True
            MenuItemFerienliste.Enabled = False
            ToolBarButtonSeitenasicht.ToolTipText = "Schüler Seitenansicht"
            fraSchulTag.Visible = True
            cbo2Fach.Enabled = False
            cbo2Klasse.Enabled = True
            cbo2Notentabelle.Visible = False
            ToolBarButton1Halbesjahr.Enabled = False
            ToolBarButton2Halbesjahr.Enabled = False
            ToolBarButtonZeugnis.Enabled = False
            ToolBarButtonNotenNotiz.Enabled = False
            ToolBarButtonSchuelerNotiz.Enabled = True
            ToolBarButtonFerien.Enabled = False
            ToolBarButtonStundeninhalte.Enabled = False
            cboLand.Enabled = False
            cboBundesland.Enabled = False
            ' The current day and lesson come from whichever grid was active before the switch. If
            ' that was the timetable, the day grid is also rebuilt for the day read from it;
            ' otherwise the values come from the day grid itself.
            If modLehrerkalenderIni.strProgrammAktuell = CType(flgrStundenplan.Name, String) Then
                modLehrerkalenderIni.datAktuellertag = CType(Verwaltung.Datum(flgrStundenplan, 0, 0), System.DateTime)
                modLehrerkalenderIni.intAktuelleStundeAlsRowCol = CType(Stunden.Aktuell(flgrStundenplan), Integer)
                Stunden.FachKlasse(flgrStundenplan)
                Schultag.Initialisierung(flgrSchultag)
                Schultag.GridFuellen(modLehrerkalenderIni.datAktuellertag)
            Else
                modLehrerkalenderIni.intAktuelleStundeAlsRowCol = CType(Stunden.Aktuell(flgrSchultag), Integer)
                modLehrerkalenderIni.datAktuellertag = CType(Verwaltung.Datum(flgrSchultag, 0, 0), System.DateTime)
                Stunden.FachKlasse(flgrSchultag)
            End If
            ' Both branches above call Stunden.FachKlasse before the class combo is filled and set
            ' to strKlasseAktuelleStunde.
            Stunden.Zelle.CboBoxFuellen(cbo2Klasse)
            cbo2Klasse.Text = modLehrerkalenderIni.strKlasseAktuelleStunde
            ' The student grid is cleared and initialised before filling, so nothing from the
            ' previous class remains.
            flgrSchuelerliste.Clear()
            Schueler.Initialisierung(flgrSchuelerliste)
            Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)
            ' Records the student list as the active grid so that the next tab switch reads its
            ' state from here.
            modLehrerkalenderIni.strProgrammAktuell = flgrSchuelerliste.Name
            ' A row index of 2 exists only when there are more than two rows. For example, with
            ' Rows.Count = 2 nothing is selected; with 5 rows, row 2, column 1 is selected.
            If flgrSchuelerliste.Rows.Count > 2 Then
                flgrSchuelerliste.Row = 2
                flgrSchuelerliste.Col = 1
                flgrSchuelerliste.Select()
            End If
            ' Reuses the grades grid's row when it fits. For example, grade row 5 and a student
            ' list of 8 rows (last index 7) selects row 5; grade row 9 leaves the earlier
            ' selection in place.
            If flgrNotenliste.Row <= CInt(flgrSchuelerliste.Rows.Count - 1) Then
                flgrSchuelerliste.Select(flgrNotenliste.Row, 1)
            End If
            ' The note panel is filled for the selected student of the chosen class, then its
            ' visible state follows the student toolbar button.
            Notiz.Zeigen(flgrNotiz, flgrSchuelerliste, cbo2Klasse, cbo2Fach)
            Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonSchuelerPushed)
        Else
            ' When the tab is hidden, the class and subject combos are disabled only if the grades
            ' tab is not visible either, because that tab still uses them.
            If TabPageNoten.Visible = False Then
                cbo2Fach.Enabled = False
                cbo2Klasse.Enabled = False
                cbo2Notentabelle.Visible = False
            End If
        End If
        ' Runs in both branches, so focus always returns to the day grid after a tab change.
        flgrSchultag.Select()
        Me.Cursor = Cursors.Default
        ' The status text is cleared and then replaced with the week number of the current day,
        ' for example "12. Schulwoche".
        StatusBarPanelLeft.Text = Nothing   'Kein Applicationtext
        StatusBarPanelLeft.Text = Schuljahr.WeekCount(CType(modLehrerkalenderIni.datAktuellertag, System.DateTime)) & "." & " Schulwoche"
    End Sub
    '>>>>>
    Private Sub MenuItemBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemBeenden.Click
        ' The menu path calls Ende without an argument; the No choice in the closing dialog passes
        ' False instead.
        Verwaltung.Ende()
    End Sub
    '>>>>>

    Private Sub frmJahresplan_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
    End Sub
    '>>>>>
    Private Sub frmJahresplan_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles Me.Closing
        ' The close dialog decides the outcome. Yes calls Ende(). No calls Ende(False) and then
        ' End, which stops the process at once. Cancel sets e.Cancel so the form stays open. Any
        ' other result lets the close go ahead without Ende.
        Select Case Message.Verwaltung.LanrotoClosed()
            Case DialogResult.Yes
                Verwaltung.Ende()
            Case DialogResult.No
                Verwaltung.Ende(False)
                End
            Case DialogResult.Cancel
                e.Cancel = True
        End Select
    End Sub
    '>>>>>

    Private Sub cmdWochezurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWochezurueck.Click
        ' Moves back exactly one week, so the weekday stays the same (Wednesday to the previous
        ' Wednesday).
        datAktuellertag = datAktuellertag.AddDays(-7)

        ' The focus cell is saved before Initialisierung resets the grid, so that GridFuellen can
        ' put the focus back on the same row and column in the new week.
        intFlgrFocusSpalte = flgrStundenplan.Col
        intFlgrFocusZeile = flgrStundenplan.Row
        Schulwoche.Initialisierung(flgrStundenplan)
        Schulwoche.GridFuellen(flgrStundenplan, datAktuellertag, intFlgrFocusZeile, intFlgrFocusSpalte)

        'DatumRahmen Blinken:
        DatumRahmen.Rahmen(imgLinksS, imgObenS, imgRechtsS, _
                           imgUntenS, lblHeuteBack, DatumRahmen.RowColGet(flgrStundenplan, 0, 0), "flgrStundenplan")
        'Unterrichtsdaten Lesen
        Stunden.StundenInhalte.StundenInhalteTxt(flgrStundenplan, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4, intFlgrFocusSpalte)
        '^Unterrichtsdaten

        If CType(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col), String) = Nothing Then

            ' An empty cell is restored with white; a filled cell keeps its own background colour
            ' from its cell style.
            Stunden.flgrHighlight(flgrStundenplan, Color.White, False)
        Else
            Stunden.flgrHighlight(flgrStundenplan, flgrStundenplan.GetCellStyle(flgrStundenplan.Row, flgrStundenplan.Col).BackColor, False)
        End If
        ' The week number is recomputed from the shifted date, so it moves by one on each click
        ' within the school year.
        StatusBarPanelLeft.Text = Schuljahr.WeekCount(CType(datAktuellertag, System.DateTime)) & "." & " Schulwoche"
        ' Subject, class and the attendance list follow the focused lesson of the newly shown
        ' week.
        Stunden.FachKlasse(flgrStundenplan)
        Anwesenheit.GridFuellen(flgrAnwesenheitsliste, flgrStundenplan)
        '^Anwesenheitsliste
    End Sub
    '>>>>>

    Private Sub cmdWocheweiter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWocheweiter.Click
        ' Mirror of the back button: seven days forward, followed by the same rebuild sequence in
        ' the same order.
        datAktuellertag = datAktuellertag.AddDays(7)

        intFlgrFocusSpalte = flgrStundenplan.Col
        intFlgrFocusZeile = flgrStundenplan.Row
        Schulwoche.Initialisierung(flgrStundenplan)
        Schulwoche.GridFuellen(flgrStundenplan, datAktuellertag, intFlgrFocusZeile, intFlgrFocusSpalte)

        'DatumRahmen Blinken:
        DatumRahmen.Rahmen(imgLinksS, imgObenS, imgRechtsS, _
                           imgUntenS, lblHeuteBack, DatumRahmen.RowColGet(flgrStundenplan, 0, 0), "flgrStundenplan")
        ' Lesson texts are read for the saved focus column, which Schulwoche.GridFuellen has just
        ' restored.
        Stunden.StundenInhalte.StundenInhalteTxt(flgrStundenplan, Vorhaben, _
                Durchgefuehrt, _
                Plan, _
                Bemerkung, HyperLink4, intFlgrFocusSpalte)

        ' Same highlight restore as in the back handler: white for an empty cell, otherwise the
        ' cell's own colour.
        If CType(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col), String) = Nothing Then
            Stunden.flgrHighlight(flgrStundenplan, Color.White, False)
        Else
            Stunden.flgrHighlight(flgrStundenplan, flgrStundenplan.GetCellStyle(flgrStundenplan.Row, flgrStundenplan.Col).BackColor, False)
        End If

        StatusBarPanelLeft.Text = Schuljahr.WeekCount(CType(datAktuellertag, System.DateTime)) & "." & " Schulwoche"
        Stunden.FachKlasse(flgrStundenplan)
        Anwesenheit.GridFuellen(flgrAnwesenheitsliste, flgrStundenplan)
        '^Anwesenheitsliste
    End Sub
    '>>>>>

    Private Sub flgrStundenplan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrStundenplan.Click
        ' A click loads the planned, done, plan and remark texts for the date and lesson number of
        ' the clicked cell, then updates subject, class and attendance for that lesson.
        Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrStundenplan, 0, 0), _
                                        Stunden.StundeNr(flgrStundenplan), _
                                        Vorhaben, _
                                        Durchgefuehrt, _
                                        Plan, _
                                        Bemerkung, HyperLink4)
        Stunden.FachKlasse(flgrStundenplan)
        Anwesenheit.GridFuellen(flgrAnwesenheitsliste, flgrStundenplan)
        '^Anwesenheitsliste
        StatusBarPanelLeft.Text = Schuljahr.WeekCount(CType(datAktuellertag, System.DateTime)) & "." & " Schulwoche"
    End Sub
    '>>>>>

    Private Sub flgrStundenplan_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flgrStundenplan.MouseDown
            ' If a set of editing combos is open over the grid, a mouse press only hides it; the
            ' selection and the saved focus stay unchanged.
            If cb1Fach.Visible = True Then
                Stunden.Zelle.NotVisible(cb1Fach, cb1Klasse, cb1Raum, cb1Farbe)
            ElseIf cb1AufsichtRaum.Visible = True Then
                Stunden.Zelle.NotVisible(cb1AufsichtRaum, cb1AufsichtFarbe, Nothing, Nothing)
            Else
                ' A right click first moves the selection to the cell under the mouse, so the
                ' chosen context menu and the loaded lesson texts refer to that cell.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    flgrStundenplan.Col = flgrStundenplan.MouseCol
                    flgrStundenplan.Row = flgrStundenplan.MouseRow
                    Schulwoche.JgCmnu(flgrStundenplan, cmnuStunde, cmnuFlgridAufsicht)
                    Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrStundenplan, 0, 0), _
                                                    Stunden.StundeNr(flgrStundenplan), _
                                                    Vorhaben, _
                                                    Durchgefuehrt, _
                                                    Plan, _
                                                    Bemerkung, HyperLink4)
                End If
                ' For any button, when no editing combos are open, the current cell is saved as
                ' the focus cell used by the week buttons.
                intFlgrFocusSpalte = flgrStundenplan.Col
                intFlgrFocusZeile = flgrStundenplan.Row
            End If
    End Sub
    '>>>>>

    Private Sub flgrStundenplan_BeforeMouseDown(ByVal sender As Object, _
            ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) _
            Handles flgrStundenplan.BeforeMouseDown
        ' The cell is painted in the system highlight colour before the mouse press is processed;
        ' Leave restores its normal colour.
        Stunden.flgrHighlight(flgrStundenplan, Color.FromKnownColor(KnownColor.Highlight), True)
    End Sub
    '>>>>>

    Private Sub flgrStundenplan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrStundenplan.Leave

        ' When focus leaves the grid, the cell gets back white if empty or its own style colour if
        ' filled.
        If CType(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col), String) = Nothing Then
            Stunden.flgrHighlight(flgrStundenplan, Color.White, True)
        Else
            Stunden.flgrHighlight(flgrStundenplan, flgrStundenplan.GetCellStyle(flgrStundenplan.Row, flgrStundenplan.Col).BackColor, True)
        End If
    End Sub
    '>>>>>

    Private Sub flgrStundenplan_AfterRowColChange(ByVal sender As System.Object, _
           ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrStundenplan.AfterRowColChange
        ' Every row or column change redraws the focus border for the new cell.
        FlexGridFocus.BorderBreite(flgrStundenplan)
    End Sub
    '>>>>>

    Private Sub cbo2Klasse_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo2Klasse.SelectionChangeCommitted
        ' A class change refreshes whichever list is visible. The grades grid needs both class and
        ' subject, and the three half-year and report buttons are re-evaluated from the refilled
        ' grid. If neither list is visible, nothing happens.
        If flgrNotenliste.Visible = True Then
            Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
        ElseIf flgrSchuelerliste.Visible = True Then
            Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)
        Else

        End If
    End Sub
    '>>>>>

    Private Sub cbo2Fach_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo2Fach.SelectionChangeCommitted
        ' A subject change concerns only the grades grid, so it is refilled without checking
        ' visibility, and the half-year buttons follow it.
        Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
    End Sub
    '>>>>>

    Private Sub cbo2Fach_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo2Fach.TextChanged
        ' Each text change passes the combo and the current lesson's subject to
        ' RaldeRix.cboTextUnchanged.
        RaldeRix.cboTextUnchanged(cbo2Fach, strFachAktuelleStunde)
    End Sub
    '>>>>>

    Private Sub cbo2Klasse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo2Klasse.TextChanged
        ' Same call for the class combo, with the current lesson's class.
        RaldeRix.cboTextUnchanged(cbo2Klasse, strKlasseAktuelleStunde)
    End Sub

    '>>>>>

    Private Sub flgrNotenliste_MouseDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) Handles flgrNotenliste.MouseDown
        ' A right click on a grid with at most 4 rows checks the class. If it has no students
        ' (count 0), a message is shown and no menu appears.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If flgrNotenliste.Rows.Count <= 4 Then
                If Schueler.ListKlasse(cbo2Klasse).Count <= 0 Then
                    Message.Noten.Klasse()
                    Exit Sub
                End If
            End If
            'Kalnderjahr
            If Noten.IsKorrekturhilfe(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text) = True Then Exit Sub
            ' The menu is shown only outside Korrekturhilfe mode. The column of the clicked cell
            ' then decides its items: columns 0 to 2 get the name items, later columns get
            ' assessment items flagged by whether the column is a correction assessment.
            FlexGridCmnu.MenuAnzeigen(flgrNotenliste, cmnuNoten)
            flgrNotenliste.Col = flgrNotenliste.MouseCol
            flgrNotenliste.Row = flgrNotenliste.MouseRow
            If flgrNotenliste.Col < 3 Then
                FlexGridCmnu.Noten.Namen()
            Else
                Dim boolKorrektur As Boolean = Beurteilung.IsKorrekturBeurteilung(flgrNotenliste, flgrNotenliste.Col, cbo2Klasse.Text, cbo2Fach.Text)
                FlexGridCmnu.Noten.Beurteilung(boolKorrektur)
            End If
        End If
    End Sub
    '>>>>>

    Private Sub flgrNotenliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrNotenliste.Click
        ' A negative row or column means no cell was hit, so nothing is evaluated.
        If flgrNotenliste.Row < 0 Or flgrNotenliste.Col < 0 Then Exit Sub 'frmJahresplan.flgrNotenliste_Click
        '>>>Gelbe Felder für Berechnungsformel readonly
        If flgrNotenliste.Col <= intPhi1M Then
            ' Columns up to intPhi1M are editable only when header row 1 holds "ZZ" or "JZ"; every
            ' other such column is set read-only.
            If CType(flgrNotenliste.Item(1, flgrNotenliste.Col), String) = "ZZ" _
                Or CType(flgrNotenliste.Item(1, flgrNotenliste.Col), String) = "JZ" Then
                flgrNotenliste.Cols(flgrNotenliste.Col).AllowEditing = True

            Else
                flgrNotenliste.Cols(flgrNotenliste.Col).AllowEditing = False

            End If
        End If
        '>>>Kalenderjahr
        If Noten.IsKorrekturhilfe(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text) _
                            = True Then
            ' In Korrekturhilfe mode the selection jumps to the column after the assessments. For
            ' example, NextBeurteilungAnzahl = 4 with intPhi1M = 6 selects column 10 in the same
            ' row.
            flgrNotenliste.Select(flgrNotenliste.Row, _
                Noten.NextBeurteilungAnzahl(cbo2Klasse.Text, cbo2Fach.Text) _
                + intPhi1M)
            Exit Sub 'Für Kalenderjahr Keine Beurteilung
        ElseIf CType(flgrNotenliste.Item(1, flgrNotenliste.Col), String) = Nothing Then
            ' With an empty header cell, the note grid's column 0 is cleared from row 1 down,
            ' keeping row 0.
            flgrNotiz.Clear(C1.Win.C1FlexGrid.ClearFlags.All, 1, 0, flgrNotiz.Rows.Count - 1, 0)
            Exit Sub
        ElseIf Noten.NextBeurteilungAnzahl(cbo2Klasse.Text, cbo2Fach.Text) + intPhi1M _
            = flgrNotenliste.Col And flgrNotenliste.Row = 1 Then
            '^>>>Kalenderjahr
            flgrNotenliste.Cols(flgrNotenliste.Col).Visible = False
            ' Clicking header row 1 of the column right after the last assessment hides that
            ' column and stops.
            Exit Sub
        ElseIf CType(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col), _
                String) = Nothing Then
            ' With an empty grade cell, the notes are cleared. The handler continues only right
            ' after an edit, so a grade that was just deleted still moves the day.
            flgrNotiz.Clear(C1.Win.C1FlexGrid.ClearFlags.All, 1, 0, flgrNotiz.Rows.Count - 1, 0)
            If boolAfterEdit = True Then
                '>>>flgrNotiz kalender wird gelöscht:
                'Note in 2 Halbjahr
            Else
                Exit Sub 'flgrNotenliste_Click
            End If
        End If
        ' Row and column are saved because Noten.GridFuellen below rebuilds the grid and its
        ' selection.
        Dim intzeile, intFokusSpalteNotenliste As Integer
        Dim datNoten As Date
        intzeile = flgrNotenliste.Row
        intFokusSpalteNotenliste = flgrNotenliste.Col
        ' The flag set by AfterEdit is used once and cleared here. After an edit the date comes
        ' from the day grid; otherwise it comes from the clicked grade column.
        If boolAfterEdit = True Then
            'Anwahl des aktuelle Tag aus Modul Diverse verhindern
            boolAfterEdit = False
            datNoten = CType(Verwaltung.Datum(flgrSchultag, 0, 0), System.DateTime)
        Else
            datNoten = Noten.Datum(flgrNotenliste, cbo2Klasse, cbo2Fach)
        End If
        ' A date equal to Nothing (the default DateTime) means no date was found, so the day grid
        ' and grades stay as they are.
        If datNoten <> Nothing Then
            datAktuellertag = datNoten
            ' The day grid is rebuilt for the grade's date and the grades grid is refilled. The
            ' saved cell is then selected again, and TagSelect runs before and after the grades
            ' grid takes focus.
            Schultag.Initialisierung(flgrSchultag)
            Schultag.GridFuellen(datAktuellertag)
            Schultag.TagSelect()
            Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            StatusBarPanelLeft.Text = Schuljahr.WeekCount(CType(datAktuellertag, System.DateTime)) & "." & " Schulwoche"
            flgrNotenliste.Select(intzeile, intFokusSpalteNotenliste)
            flgrNotenliste.Select()
            Schultag.TagSelect()
            ' Lesson texts are loaded from the day grid's date and lesson, not from the timetable.
            Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), _
                                           Stunden.StundeNr(flgrSchultag), _
                                           Vorhaben, _
                                           Durchgefuehrt, _
                                           Plan, _
                                           Bemerkung, HyperLink4)

            ' Notes and toolbar buttons are updated last, after the grid has been refilled and
            ' reselected.
            Notiz.Zeigen(flgrNotiz, flgrNotenliste, cbo2Klasse, cbo2Fach)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
        Else
        End If
    End Sub
    '>>>>>

    Private Sub flgrNotenliste_BeforeEdit(ByVal sender As Object, _
            ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flgrNotenliste.BeforeEdit
        ' The cell value before editing is passed to Noten.BeforeEdit and also kept in
        ' Noten.LastNote_Before for the edit that follows.
        Noten.BeforeEdit(CType(flgrNotenliste.Item(flgrNotenliste.Row, _
                flgrNotenliste.Col), String))
        '>>>Vor der Bearbeitung von der Note eine Kopie setzen
        Noten.LastNote_Before = CType(flgrNotenliste.Item(flgrNotenliste.Row, _
                                      flgrNotenliste.Col), String)
        '^>>>Vor der Bearbeitung von der Note eine Kopie setzen

    End Sub
    '>>>>>

    Private Sub flgrNotenliste_AfterEdit(ByVal sender As Object, _
            ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flgrNotenliste.AfterEdit
        ' The flag is set before Noten.AfterEdit. The following Click on the grid reads it to take
        ' the date from the day grid.
        boolAfterEdit = True
        Noten.AfterEdit(flgrNotenliste, cbo2Klasse, cbo2Fach)
    End Sub
    '>>>>>

    Private Sub flgrNotenliste_SelChange(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles flgrNotenliste.SelChange
        ' Acts only when the selection starts at row 2 and header row 1 of the column is not
        ' empty. In Korrekturhilfe mode, Nachschreiber runs first, then the whole column is
        ' cleared and set to width 34.
        If flgrNotenliste.Selection.TopRow = 2 Then
            If CType(flgrNotenliste.Item(1, flgrNotenliste.Col), String) = Nothing Then
                Exit Sub 'Blöde Null-Strings
            Else
                If Noten.IsKorrekturhilfe(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text) _
                                        = True Then
                    'Kalenderjahr
                    Noten.Nachschreiber(flgrNotenliste, cbo2Klasse, cbo2Fach)
                    flgrNotenliste.Clear(C1.Win.C1FlexGrid.ClearFlags.All, 0, flgrNotenliste.Col, flgrNotenliste.Rows.Count - 1, flgrNotenliste.Col)
                    flgrNotenliste.Cols(flgrNotenliste.Col).Width = 34
                End If
            End If   'Blöde Null-Strings
        End If
    End Sub
    '>>>>>

    Private Sub cmnuNotenMenuItemBeurteilung_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles cmnuNotenMenuItemBeurteilung.Click
        ' A new assessment is inserted at column NextBeurteilungAnzahl + intPhi1M, the column
        ' after the existing ones; this is blocked in Korrekturhilfe mode.
        If Noten.IsKorrekturhilfe(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text) _
                    = True Then Exit Sub 'Für Kalenderjahr Keine Beurteilung
        Beurteilung.Einfuegen(flgrNotenliste, _
                              Noten.NextBeurteilungAnzahl( _
                              cbo2Klasse.Text, cbo2Fach.Text) + intPhi1M, _
                              cbo2Klasse.Text, cbo2Fach.Text)
    End Sub
    '>>>>>

    Private Sub cmnuNotenMenuItemLoeschen_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles cmnuNotenMenuItemLoeschen.Click
        ' Deleting changes the column layout, so the grid is refilled completely before the
        ' toolbar buttons are re-evaluated.
        Beurteilung.Loeschen(flgrNotenliste, flgrNotenliste.Col, cbo2Klasse.Text, _
            cbo2Fach.Text)
        Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
    End Sub
    '>>>>>

    Private Sub cmnuNotenMenuItemAendern_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles cmnuNotenMenuItemAendern.Click
        'Kalenderjahr
        Beurteilung.Aendern(flgrNotenliste, flgrNotenliste.Col, _
                            cbo2Klasse.Text, cbo2Fach.Text)
        ' After changing an assessment, only the toolbar buttons are re-evaluated; the grid is not
        ' refilled here.
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
        Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
    End Sub
    '>>>>>

    Private Sub cmnuNotenMenuItemKorrekturNotenAendern_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles cmnuNotenMenuItemKorrekturNotenAendern.Click
        ' The assessment definition is changed first. The correction field is then set at the
        ' column after the assessments, and the correction grades are changed for the selected
        ' column last.
        Beurteilung.AendernBeurteilungsDef(flgrNotenliste, flgrNotenliste.Col, _
                                           cbo2Klasse, cbo2Fach)
        Beurteilung.KorrekturFeld(flgrNotenliste, _
                                  Noten.NextBeurteilungAnzahl(cbo2Klasse.Text, cbo2Fach.Text) _
                                  + intPhi1M)
        Noten.AendernKorrekturNoten(flgrNotenliste, flgrNotenliste.Col, cbo2Klasse, cbo2Fach)
    End Sub
    '>>>>>

    Private Sub MenuItemSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSpeichern.Click
        ' Saving comes first; the adapter is then filled again from the database.
        Verwaltung.Speichern()
        DBAccess.AdoAdapterFill()
    End Sub
    '>>>>>
    Private Sub cmdTagesInfo_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs)
        ' The info form is shown modally and disposed explicitly, because a form shown with
        ' ShowDialog is not disposed when it closes.
        Dim frmInfo As System.Windows.Forms.Form
        frmInfo = New frmTagesInfo
        frmInfo.ShowDialog()
        frmInfo.Dispose()
    End Sub
    '>>>>>
End Class
