' Handles events of the main form's attendance grid, menus, year picker, grade-list context menu
' and settings page, mostly by passing the form's own grids, tab pages and buttons to shared
' modules that do the work. The form-level fields datAktuellertag, intStart, intTopRow,
' intBottomRow and strProgrammAktuell carry state between handlers. Every print menu handler first
' sets Drucken.DruckListeName and Drucken.C1PrintPreviewLanrotoTabListe.TabPageAktuell and only
' then calls the output routine. A right-click on either year button opens cboJahr, and picking a
' year there rebuilds the year plan and reinitialises the controls that depend on it.
#Region " Importe "

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing 'wegen FillPath
Imports System.Drawing.Drawing2D 'wegen FillPath
Imports System.Runtime.InteropServices 'wegen Me.CreateGraphics.Copy_From_Screen.UnmanagedCode
Imports Microsoft.Win32 'wegen Registrierungseditor
Imports System.Security.Principal 'UserIdentity Userabfrage
Imports Microsoft.VisualBasic.DateAndTime


#End Region

Partial Public Class frmJahresplan
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Columns 0 to 2 stay read-only and editing is allowed from column 3 on; because this runs
	''' after the cursor has moved, the flag always matches the newly selected cell.
	''' </summary>
	Private Sub flgrAnwesenheitsliste_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrAnwesenheitsliste.AfterRowColChange
		If flgrAnwesenheitsliste.Col < 3 Then
			flgrAnwesenheitsliste.AllowEditing = False
		Else
			flgrAnwesenheitsliste.AllowEditing = True
		End If
	End Sub


	Private Sub flgrAnwesenheitsliste_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flgrAnwesenheitsliste.AfterEdit
		' Rows 0 and 1 are skipped, so only rows from index 2 down are written as attendance data.
		If flgrAnwesenheitsliste.Row < 2 Then Exit Sub 'wenn Bedeutungsarten
		' The current day is refreshed from cell (0,0) of flgrStundenplan before writing, so the
		' absence is stored against the date shown in the timetable grid.
		datAktuellertag = Verwaltung.Datum(flgrStundenplan, 0, 0)
		' Columns 3 to 8 of the edited row are passed as Integer, two Booleans and three Strings;
		' a cell value that CInt or CBool cannot convert raises an exception here.
		Anwesenheit.SchuelerFehltSchreiben(flgrAnwesenheitsliste, flgrStundenplan, CInt(flgrAnwesenheitsliste.Item(flgrAnwesenheitsliste.Row, 3)), CBool(flgrAnwesenheitsliste.Item(flgrAnwesenheitsliste.Row, 4)), CBool(flgrAnwesenheitsliste.Item(flgrAnwesenheitsliste.Row, 5)), CStr(flgrAnwesenheitsliste.Item(flgrAnwesenheitsliste.Row, 6)), CStr(flgrAnwesenheitsliste.Item(flgrAnwesenheitsliste.Row, 7)), CStr(flgrAnwesenheitsliste.Item(flgrAnwesenheitsliste.Row, 8)))
	End Sub

	''' <summary>
	''' LeaveCell is handed the grid while the cell is being left, and the RowColChange handler
	''' below calls AfterLeaveCell once the new position is set.
	''' </summary>
	Private Sub flgrAnwesenheitsliste_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrAnwesenheitsliste.LeaveCell
		Anwesenheit.LeaveCell(Me.flgrAnwesenheitsliste)
	End Sub

	Private Sub flgrAnwesenheitsliste_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrAnwesenheitsliste.RowColChange
		Anwesenheit.AfterLeaveCell(Me.flgrAnwesenheitsliste)
	End Sub


	'##############################################################################################################################################
	'Einträge in das Menu START
	'##############################################################################################################################################
	Private Sub MenuItemNotenliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNotenliste.Click
		Me.Cursor = Cursors.WaitCursor
		' Only these two values, set before the call, tell the shared output routine which list to
		' build; the grid and tab-page arguments are the same in all three print handlers.
		Drucken.DruckListeName = Lanroto.Name.Notenliste
		Drucken.C1PrintPreviewLanrotoTabListe.TabPageAktuell = Me.TabPageNoten
		Drucken.C1PrintPreviewLanrotoTabListe.MenuItemAusgabelisten(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, Me.TabControlModule, Me.TabPageJahresplan, Me.TabPageSchulwoche, Me.TabPageNoten, Me.TabPageSchueler, Me.StatusBarPanelLeft, flgrAnwesenheitsVollliste)
		Me.Cursor = Cursors.Default
	End Sub

	Private Sub MenuItemSchuelerliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchuelerliste.Click
		Me.Cursor = Cursors.WaitCursor
		Drucken.DruckListeName = Lanroto.Name.Schuelerliste
		Drucken.C1PrintPreviewLanrotoTabListe.TabPageAktuell = Me.TabPageSchueler
		Drucken.C1PrintPreviewLanrotoTabListe.MenuItemAusgabelisten(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, Me.TabControlModule, Me.TabPageJahresplan, Me.TabPageSchulwoche, Me.TabPageNoten, Me.TabPageSchueler, Me.StatusBarPanelLeft, flgrAnwesenheitsVollliste)
		Me.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' Attendance output needs two preparation steps before the output routine: subject and class
	''' are taken from the visible timetable grid, and the full absence list is compiled.
	''' </summary>
	Private Sub MenuItemAnwesenheitsliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnwesenheitsliste.Click
		Me.Cursor = Cursors.WaitCursor
		Drucken.DruckListeName = Lanroto.Name.Anwesenheitsliste
		Drucken.C1PrintPreviewLanrotoTabListe.TabPageAktuell = Me.TabPageSchulwoche
		' Whichever of the week timetable or the single-day grid is visible supplies the subject
		' and class.
		If flgrStundenplan.Visible Then
			Stunden.FachKlasse(flgrStundenplan)
		Else
			Stunden.FachKlasse(flgrSchultag)
		End If
		' flgrAnwesenheitsVollliste is filled here, before it is passed as the last argument of
		' the output call.
		Anwesenheit.FehltageZusammenstellung(flgrAnwesenheitsVollliste)
		Drucken.C1PrintPreviewLanrotoTabListe.MenuItemAusgabelisten(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, Me.TabControlModule, Me.TabPageJahresplan, Me.TabPageSchulwoche, Me.TabPageNoten, Me.TabPageSchueler, Me.StatusBarPanelLeft, flgrAnwesenheitsVollliste)
		Me.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' Unlike the other print handlers, this one opens the frmDruckListe dialog instead of the
	''' shared output routine, and it does not change the cursor.
	''' </summary>
	Private Sub MenuItemStundenliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemStundenliste.Click
		Dim frmDrucker As frmDruckListe
		Drucken.DruckListeName = Lanroto.Name.Stundenliste
		Drucken.C1PrintPreviewLanrotoTabListe.TabPageAktuell = Me.TabPageJahresplan
		Drucken.FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)
		If flgrStundenplan.Visible Then
			Stunden.FachKlasse(flgrStundenplan)
		Else
			Stunden.FachKlasse(flgrSchultag)
		End If
		' When Drucken.IsDrukarka returns False the handler exits before the dialog is created, so
		' nothing is shown.
		If Drucken.IsDrukarka() = False Then Exit Sub
		frmDrucker = New frmDruckListe
		frmDrucker.ShowDialog()
	End Sub

	Private Sub MenuItemJahresplan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemJahresplan.Click
		' The page is made visible before it is selected; for the settings page this fires the
		' VisibleChanged handler further down.
		Me.TabPageJahresplan.Visible = True
		Me.TabControlModule.SelectedTab = Me.TabPageJahresplan
	End Sub

	Private Sub MenuItemSchulwoche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchulwoche.Click
		Me.TabPageSchulwoche.Visible = True
		Me.TabControlModule.SelectedTab = Me.TabPageSchulwoche
	End Sub

	Private Sub MenuItemNoten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNoten.Click
		Me.TabPageNoten.Visible = True
		Me.TabControlModule.SelectedTab = Me.TabPageNoten
	End Sub

	Private Sub MenuItemSchueler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchueler.Click
		Me.TabPageSchueler.Visible = True
		Me.TabControlModule.SelectedTab = Me.TabPageSchueler
	End Sub

	Private Sub MenuItemGrundeinstellungen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemGrundeinstellungen.Click
		Me.TabPageGrundeinstellungen.Visible = True
		Me.TabControlModule.SelectedTab = Me.TabPageGrundeinstellungen
	End Sub

	'##############################################################################################################################################
	'Einträge in das Menu ENDE
	'##############################################################################################################################################

	'##############################################################################################################################################
	'Versetzungsmotor START 
	'##############################################################################################################################################
	Private Sub lblHeute_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHeute.MouseHover
		' The tooltip text depends on which grid is shown: with the grade or student list visible
		' the label only shows today's date.
		If flgrNotenliste.Visible = True Or flgrSchuelerliste.Visible = True Then
			Me.ToolTipFast.SetToolTip(lblHeute, "Datum von Heute")
		Else
			Me.ToolTipFast.SetToolTip(lblHeute, "Gehe zu Heute")
		End If
	End Sub

	''' <summary>
	''' Only a right-click opens the year picker. Setting cboJahr.Text fires TextChanged, which
	''' hides the box, so Visible = True must come after the text and the fill.
	''' </summary>
	Private Sub cmdJahrVor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdJahrVor.MouseDown
		If e.Button = MouseButtons.Right Then
			Dim intZ As Integer
			' The preset year is the year of the school-year start for datAktuellertag, not the
			' calendar year of that day.
			cboJahr.Text = CStr(Schuljahr.Begin(datAktuellertag).Year)
			' The range 1929 to 2050 is added only while the list is still empty.
			If cboJahr.Items.Count = 0 Then
				For intZ = 1929 To 2050
					cboJahr.Items.Add(intZ)
				Next
			End If
			cboJahr.Visible = True
		End If
	End Sub

	''' <summary>
	''' Same picker logic as cmdJahrVor, so both buttons open the identical year list on
	''' right-click.
	''' </summary>
	Private Sub cmdJahrRueck_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdJahrRueck.MouseDown
		If e.Button = MouseButtons.Right Then
			Dim intZ As Integer
			cboJahr.Text = CStr(Schuljahr.Begin(datAktuellertag).Year)
			If cboJahr.Items.Count = 0 Then
				For intZ = 1929 To 2050
					cboJahr.Items.Add(intZ)
				Next
			End If
			cboJahr.Visible = True
		End If
	End Sub

	Private Sub cboJahr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJahr.TextChanged
		' Any text change hides the picker, including the text set when it is opened.
		cboJahr.Visible = False
	End Sub

	Private Sub cboJahr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJahr.SelectedValueChanged
		Dim datErster As DateTime
		StatusBarPanelLeft.Text = "Working..."
		' Example: cell (1,39) holds 15.09.2010 and 2008 is chosen, so intYears = 2; a later year
		' gives a negative value and AddYears then moves forward. Text that CInt cannot read
		' raises an exception.
		Dim intYears As Integer = CDate(flgrJahresplan.Item(1, 39)).Year - CInt(cboJahr.Text)
		' Shifting by intYears years gives a date in the chosen year: 15.09.2010 becomes
		' 15.09.2008. From 29 February into a non-leap year, AddYears gives 28 February.
		Dim datMonatAnfang As DateTime = CDate(flgrJahresplan.Item(1, 39)).AddYears(-intYears)
		' The day number of cell (0,39) minus one is subtracted; if that cell also shows day 15,
		' 15.09.2008 minus 14 days gives 01.09.2008.
		datErster = datMonatAnfang.AddDays(0 - CDate(flgrJahresplan.Item(0, 39)).Day + 1)
		Me.Cursor = Cursors.WaitCursor
		' The grid is refilled from the school-year start that contains datErster, not from
		' datErster itself.
		Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datErster), False)
		Me.Cursor = Cursors.Default
		' The current day is read back from cell (0,0) of the rebuilt grid, so it follows the new
		' year.
		datAktuellertag = Verwaltung.Datum(flgrJahresplan, 0, 0)
		'für Combobox-Inhalten löschen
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
		' The notes grid is reinitialised against the rebuilt year plan before the date frame and
		' zigzag markers are drawn on it.
		Notiz.Initialisierung(flgrNotiz, flgrJahresplan)
		' The date frame is placed at the grid position that DatumRahmen.RowColGet returns for
		' cell (0,0) of the year plan.
		DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")
		flgrSchultag.Select() 'Focus verstellen, add für Tastaturabfrage
		StatusBarPanelLeft.Text = Nothing
		DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
		' Hides the picker even when choosing a value left its text unchanged, so TextChanged did
		' not fire.
		cboJahr.Visible = False
	End Sub

	''' <summary>
	''' Losing focus or the mouse leaving also closes the picker, so it stays open only while it is
	''' being used.
	''' </summary>
	Private Sub cboJahr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJahr.Leave
		cboJahr.Visible = False
	End Sub

	Private Sub cboJahr_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJahr.MouseLeave
		cboJahr.Visible = False
	End Sub
	'##############################################################################################################################################
	'Versetzungsmotor ENDE
	'##############################################################################################################################################

	Private Sub TabControlModule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlModule.Click
		Select Case Me.TabControlModule.SelectedTab.Name
			Case Me.TabPageNoten.Name
		End Select
	End Sub

	Private Sub cmnuNotenMenuItemSchuelerEinfuegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuNotenMenuItemSchuelerEinfuegen.Click
		' The student is added for the class and subject in cbo2Klasse and cbo2Fach, and the grade
		' grid is then refilled with the same two keys so it shows the new row.
		Schueler.Einfüegen(Me.cbo2Klasse.Text, Me.cbo2Fach.Text)
		Noten.GridFuellen(flgrNotenliste, Me.cbo2Klasse.Text, Me.cbo2Fach.Text)
	End Sub

	Private Sub cmnuNotenMenuItemSchuelerLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuNotenMenuItemSchuelerLoeschen.Click
		' A message is shown when intBottomRow and intTopRow differ; the deletion below runs in
		' either case, since the call's result is not checked.
		If intBottomRow <> intTopRow Then
			Message.Schueler.Loeschen()
		End If
		' The student number comes from the grade grid and is combined with the class and subject
		' from the combo boxes.
		Schueler.Loeschen(Stammdaten.Schuelernummer(flgrNotenliste), cbo2Klasse.Text, cbo2Fach.Text)
		Noten.GridFuellen(flgrNotenliste, Me.cbo2Klasse.Text, Me.cbo2Fach.Text)
	End Sub

	Private Sub TabPageGrundeistellungen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageGrundeinstellungen.VisibleChanged
		' The first VisibleChanged events only count intStart up; once it has reached 3, later
		' events run the body. Starting from 0, the fourth event is the first to do work.
		If intStart < 3 Then
			intStart += 1
			Exit Sub
		End If
		StatusBarPanelLeft.Text = "Working..."
		Me.Cursor = Cursors.WaitCursor
		' Setup runs only when the page has become visible; when it is hidden, only the status
		' text and cursor are set and reset.
		If Me.TabPageGrundeinstellungen.Visible Then
			Me.Text = strProgrammName & " / Grundeinstellungen"
			' Calendar, print, page view, holiday list and note buttons, as well as both country
			' combo boxes, are disabled while the settings page is shown.
			ToolBarButtonKalender.Enabled = False
			ToolBarButtonDrucken.Enabled = False
			ToolBarButtonSeitenasicht.Enabled = False
			MenuItemFerienliste.Enabled = False
			ToolBarButtonNotenNotiz.Enabled = False
			ToolBarButtonSchuelerNotiz.Enabled = False
			'för Funktion cboBundesland
			cboLand.Enabled = False
			cboBundesland.Enabled = False
			'för initialiseren grid Stundeninhalte
			If strProgrammAktuell = flgrStundenplan.Name Then
				datAktuellertag = Verwaltung.Datum(flgrStundenplan, 0, 0)
				Schultag.Initialisierung(flgrSchultag)
				Schultag.GridFuellen(datAktuellertag)
				Me.fraSchulTag.Visible = True
			Else
				datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
			End If
			' The notes grid is bound to flgrSchultag in both branches, so it always follows the
			' single-day view here.
			Notiz.Initialisierung(flgrNotiz, flgrSchultag)
			Me.fraNotiz.Visible = True
			Me.lblStabTag.Visible = True
			Me.fraStundeninhalte.Visible = True
			' The settings grids, the federal-state combo box and the user, password and half-year
			' text boxes are filled by one shared call.
			Grundeinstellungen.Initiallisierung(flgrAllgemein, flgrFach, flgrKlasse, flgrRaum, flgrAufsichtsbereich, flgrPunktenschluessel, cboBundeslandGEin, txtErstesHalbJahrEnde, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)
			' The general OK button starts disabled after initialisation.
			Me.cmdOKAllgemein.Enabled = False
		End If
		Me.Cursor = Cursors.Default
		StatusBarPanelLeft.Text = Nothing
	End Sub

#Region "Ok"
	''' <summary>
	''' All OK handlers pass the same argument list except positions 27 to 29, which hold the
	''' clicked section's own OK, Cancel and Apply buttons; here the general section's buttons fill
	''' those positions and the general positions after them.
	''' </summary>
	Private Sub cmdOKAllgemein_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOKAllgemein.Click
		Grundeinstellungen.cmdOK_Click(flgrFach, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, flgrKlasse, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, flgrRaum, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, flgrAllgemein, cmdNeuAllgemein, cmdLoeschenAllgemein, cmdAendernAllgemein, StatusBarPanelRight, cboBundesland, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis, txtErstesHalbJahrEnde, cboBundeslandGEin)
	End Sub

	''' <summary>
	''' Passes the subject section's OK, Cancel and Apply buttons as the section-specific arguments.
	''' </summary>
	Private Sub cmdOKFach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOKFach.Click
		Grundeinstellungen.cmdOK_Click(flgrFach, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, flgrKlasse, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, flgrRaum, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, flgrAllgemein, cmdNeuAllgemein, cmdLoeschenAllgemein, cmdAendernAllgemein, StatusBarPanelRight, cboBundesland, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKFach, cmdAbbrechenFach, cmdUebernehmenFach, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis, txtErstesHalbJahrEnde, cboBundeslandGEin)
	End Sub

	''' <summary>
	''' Passes the class section's OK, Cancel and Apply buttons as the section-specific arguments.
	''' </summary>
	Private Sub cmdOKKlasse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOKKlasse.Click
		Grundeinstellungen.cmdOK_Click(flgrFach, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, flgrKlasse, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, flgrRaum, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, flgrAllgemein, cmdNeuAllgemein, cmdLoeschenAllgemein, cmdAendernAllgemein, StatusBarPanelRight, cboBundesland, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKKlasse, cmdAbbrechenKlasse, cmdUebernehmenKlasse, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis, txtErstesHalbJahrEnde, cboBundeslandGEin)
	End Sub

	''' <summary>
	''' Passes the room section's OK, Cancel and Apply buttons as the section-specific arguments.
	''' </summary>
	Private Sub cmdOKRaum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOKRaum.Click
		Grundeinstellungen.cmdOK_Click(flgrFach, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, flgrKlasse, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, flgrRaum, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, flgrAllgemein, cmdNeuAllgemein, cmdLoeschenAllgemein, cmdAendernAllgemein, StatusBarPanelRight, cboBundesland, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKRaum, cmdAbbrechenRaum, cmdUebernehmenRaum, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis, txtErstesHalbJahrEnde, cboBundeslandGEin)
	End Sub
#End Region

End Class 'frmJahresplan
