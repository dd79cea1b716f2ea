' Handles the toolbar, context-menu, navigation-button and combo-box events of the annual-plan
' form, turning each user action into calls on shared helpers such as Schultag, Jahresplan, Noten,
' Notiz, Schueler and Bundesland. Most handlers read the current date from cell (0,0) of a grid
' through Verwaltung.Datum and store it in the form-wide datAktuellertag. They then refill the
' affected views in a fixed order: day grid, annual plan, marks or notes, day selection, lesson
' contents, half-year buttons and status bar. Pupil-list editing is coordinated through shared
' fields: AfterSelChange records the selection, the menu handlers set intSchuelerRowAendern, and
' the row/column events use that row to switch AllowEditing and to save a new or changed pupil.
' The calendar toolbar and combo boxes switch the annual plan between the standard calendar and
' one tied to the chosen Bundesland.
Option Strict Off
Option Explicit On 

Imports System.Threading.Thread
Imports C1.Win.C1FlexGrid
Imports ClassLibraryLehrerNotenKalender
Imports System.Math

Partial Public Class frmJahresplan
	Inherits System.Windows.Forms.Form

#Region "Toolleiste rechts Notiz"

    Private Sub ToolBarRight_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarRight.ButtonClick

        ' The first three buttons all drive the same note frame and grid through Notiz.Pushed.
        ' Each keeps its own flag, copied from the button's Pushed state before the call, so the
        ' flag always matches the button after a click.
        If e.Button Is ToolBarButtonSchuelerNotiz Then
            If ToolBarButtonSchuelerNotiz.Pushed Then
                ToolBarButtonSchuelerPushed = True
            Else
                ToolBarButtonSchuelerPushed = False
            End If

            Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonSchuelerPushed)

        ElseIf e.Button Is ToolBarButtonNotenNotiz Then

            If ToolBarButtonNotenNotiz.Pushed Then
                ToolBarButtonNotenPushed = True
            Else
                ToolBarButtonNotenPushed = False
            End If

            Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonNotenPushed)

        ElseIf e.Button Is ToolBarButtonFerien Then

            If ToolBarButtonFerien.Pushed Then
                ToolBarButtonFerienPushed = True
            Else
                ToolBarButtonFerienPushed = False
            End If

            Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonFerienPushed)

        ElseIf e.Button Is ToolBarButtonStundeninhalte Then

            If ToolBarButtonStundeninhalte.Pushed Then
                ToolBarButtonStundeninhaltePushed = True
            Else
                ToolBarButtonStundeninhaltePushed = False
            End If

            ' Lesson contents use their own frame and do not touch the note grid.
            Stunden.StundenInhalte.Pushed(fraStundeninhalte, ToolBarButtonStundeninhaltePushed)
        End If
    End Sub
#End Region

#Region "Toolleiste oben"

    Private Sub ToolBarTop_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarTop.ButtonClick

        If e.Button Is ToolBarButtonSpeichern Then
            Verwaltung.Speichern()

        ElseIf e.Button Is ToolBarButtonSeitenasicht Then

            ' The list that Drucken.FlexGridVisible builds from the seven grids is stored in
            ' Drucken.FlexGridDruckListe and then handed to the preview, so the preview works on
            ' that stored list.
            Drucken.FlexGridDruckListe = Drucken.FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)
            Drucken.C1PrintGridLanrotoAnsichten.ShowLanrotoPreview(Drucken.FlexGridDruckListe)

        ElseIf e.Button Is ToolBarButtonTagesInfo Then

            ' The day info dialog needs datAktuellertag set beforehand. It is taken from the
            ' timetable grid when that grid is shown, otherwise from the school-day grid.
            If flgrStundenplan.Visible Then
                datAktuellertag = Verwaltung.Datum(flgrStundenplan, 0, 0)
            Else
                datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
            End If

            Dim frmTagesInformation As System.Windows.Forms.Form = New frmTagesInfo()

            frmTagesInformation.ShowDialog()
            ' A form shown with ShowDialog is only hidden when it closes, so it is disposed
            ' explicitly here.
            frmTagesInformation.Dispose()

        End If
    End Sub
#End Region

#Region "Toolleiste oben Noten"

    Private Sub ToolBarTopNoten_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarTopNoten.ButtonClick

        If e.Button Is ToolBarButton1Halbesjahr Then
            ' These flags are toggled with Not rather than read from the button, so they stay in
            ' step only if every button click passes through this handler.
            ToolBarButton1HalbesjahrPushed = Not ToolBarButton1HalbesjahrPushed
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
            ' Only the first half-year button also recalculates the assessment averages after the
            ' columns are switched.
            Beurteilung.DurchschnittBeurteilung(flgrNotenliste)

        ElseIf e.Button Is ToolBarButton2Halbesjahr Then
            ToolBarButton2HalbesjahrPushed = Not ToolBarButton2HalbesjahrPushed
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)

        ElseIf e.Button Is ToolBarButtonZeugnis Then
            ToolBarButtonZeugnisPushed = Not ToolBarButtonZeugnisPushed
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)

        End If
    End Sub
#End Region

#Region "flgrSchuelerliste"
    '---------------------------------------------------------------------------------
    'Verwaltung der Schülerliste
    '---------------------------------------------------------------------------------
    Private Sub flgrSchuelerliste_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchuelerliste.Leave

    End Sub
    ''' <summary>
    ''' Appends a row for a new pupil, numbers it and marks it as the row being edited. The save
    ''' happens later, in AfterRowColChange, once the cursor leaves that row.
    ''' </summary>
    Private Sub cmnuSchuelerItemSchuelerEinfügen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuSchuelerItemSchuelerEinfügen.Click

        With flgrSchuelerliste
            .Rows.Count = .Rows.Count + 1
            ' The running number continues from the row above. For example, if the last row holds
            ' 5, Rows.Count goes from 6 to 7 and the new row 6 gets 6 in column 0.
            flgrSchuelerliste(flgrSchuelerliste.Rows.Count - 1, 0) = CInt(flgrSchuelerliste(flgrSchuelerliste.Rows.Count - 2, 0)) + 1
            flgrSchuelerliste.Col = 1
            flgrSchuelerliste.Row = flgrSchuelerliste.Rows.Count - 1
            ' Storing this row lets AfterRowColChange recognise the new row and keep editing
            ' enabled while the cursor stays on it.
            intSchuelerRowAendern = flgrSchuelerliste.Rows.Count - 1
            flgrSchuelerliste.AllowEditing = True
            flgrSchuelerliste.Select()
        End With
    End Sub
	Private Sub cmnuSchuelerItemAendern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuSchuelerItemAendern.Click

		' Row is negative when nothing is selected, so the user is told to pick a pupil first.
		If flgrSchuelerliste.Row < 0 Then
			MessageBox.Show("Selektieren Sie einen Schüler, den Sie ändern wollen.", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
        End If

        intSchuelerRowAendern = flgrSchuelerliste.Row
        ' Moving one column right and back raises the row/column change events. AfterRowColChange
        ' then finds Row equal to intSchuelerRowAendern and turns AllowEditing on.
        flgrSchuelerliste.Col = flgrSchuelerliste.Col + 1
        flgrSchuelerliste.Col = flgrSchuelerliste.Col - 1


	End Sub
	Private Sub cmnuSchuelerItemLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuSchuelerItemLoeschen.Click


		'Selektion mehrerer Schüler
        If intBottomRow <> intTopRow Then
            ' When more than one row is selected, this message is shown, but the deletion below
            ' runs either way. It uses the pupil number that Stammdaten.Schuelernummer reads from
            ' the grid.
            Message.Schueler.Loeschen()
        End If

        Schueler.Loeschen(Stammdaten.Schuelernummer(flgrSchuelerliste), cbo2Klasse.Text)
        ' The grid is rebuilt from the stored data for the class in cbo2Klasse, so the deleted row
        ' disappears.
        Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)

    End Sub
	Private Sub flgrSchuelerliste_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flgrSchuelerliste.MouseDown
		'---------------------------------------------------------------------------------
		'Rechte Maustasste Einzelmenue anzeigen
		'---------------------------------------------------------------------------------
		If e.Button = System.Windows.Forms.MouseButtons.Right Then

            ' The context menu only opens once a class is chosen; without one, only the class
            ' message appears.
            If cbo2Klasse.Text = vbNullString Then
                Message.Schueler.Klasse()
            Else
                ' boolIsSingleCell comes from AfterSelChange. A multi-cell selection is kept as it
                ' is, so Kopieren and Loeschen can act on the whole range.
                If boolIsSingleCell Then 'Wenn nur eine Cell selektiert ist, kann in das selektierte Feld verzweigt werden
                    flgrSchuelerliste.Col = flgrSchuelerliste.MouseCol
                    flgrSchuelerliste.Row = flgrSchuelerliste.MouseRow
                End If
                FlexGridCmnu.MenuAnzeigen(flgrSchuelerliste, cmnuSchueler)
            End If

        End If
	End Sub
    ''' <summary>
    ''' i is Static and counts the calls since the list was last out of edit mode, so
    ''' AfterLeaveCell and the blank-name check run for the first five calls of each edit.
    ''' </summary>
    Private Sub flgrSchuelerliste_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchuelerliste.RowColChange
        '#######################################################################################################################
        ' C1FlexGrid06e.C1FlexGridXX.RowColChange wird bei 2.Col<>1 x-mal aufgerufen. Bei beim ersten Aufruf geht es 
        ' ein Hinunterhüpfen erfolgt. Erst beim dritten Mal ist die Möglichkeit gegeben in das Anfangfeld aufrurufen.
        ' Also wird die _Row_column_change mehrmal aufgerufen, darum wird mit i gesteuert. Verwendet wird er lediglich
        ' für Datumsabfrage
        '#######################################################################################################################

        Static i As Integer = 0
        Dim strAntwort As System.Windows.Forms.DialogResult

        ' Leaving edit mode resets the counter, so each new edit starts counting again from zero.
        If Not flgrSchuelerliste.AllowEditing Then i = 0
        If ((i > 4) Or (Not flgrSchuelerliste.AllowEditing) = True) Then
            i = i + 1
        Else
            i = i + 1
            Schueler.AfterLeaveCell(flgrSchuelerliste)

            ' The blank test always looks at column 1 of the last row, where a newly added pupil's
            ' name goes, whichever row the cursor is in.
            If RaldeRix.IsBlank(CStr(flgrSchuelerliste(flgrSchuelerliste.Rows.Count - 1, 1))) Or CStr(flgrSchuelerliste(flgrSchuelerliste.Rows.Count - 1, 1)) = vbNullString Then

                strAntwort = MessageBox.Show("flgrSchuelerliste_RowColChange  " & System.Environment.NewLine & "Wollen Sie die Angabe korriegieren ? ", "LehrerNotenKalender", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Select Case strAntwort
                    Case System.Windows.Forms.DialogResult.OK

                        ' On OK, the cursor goes back to the name cell of the last row. Editing is
                        ' re-enabled only if the current row is the one being edited.
                        If flgrSchuelerliste.Row = intSchuelerRowAendern Then
                            flgrSchuelerliste.AllowEditing = True
                        End If

                        flgrSchuelerliste.Row = flgrSchuelerliste.Rows.Count - 1
                        flgrSchuelerliste.Col = 1
                        flgrSchuelerliste.Select()

                    Case System.Windows.Forms.DialogResult.Cancel

                End Select
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Decides, after each cursor move, whether the pupil list stays editable and whether an added
    ''' or changed pupil must be saved.
    ''' </summary>
    Private Sub flgrSchuelerliste_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrSchuelerliste.AfterRowColChange

        ' While the cursor stays on the row being edited, editing stays enabled.
        If flgrSchuelerliste.Row = intSchuelerRowAendern Then
            flgrSchuelerliste.AllowEditing = True
        ElseIf (flgrSchuelerliste.Rows.Count - 1) = intSchuelerRowAendern AndAlso CStr(flgrSchuelerliste(intSchuelerRowAendern, 3)) = Nothing Then
            ' Only the row that Schüler neu added has no pupil number yet; a changed last pupil is saved below.
            ' False is stored as 0, which marks that no row is being edited. The test further down
            ' treats any non-zero value as an edit in progress.
            intSchuelerRowAendern = False
            flgrSchuelerliste.AllowEditing = False
            ' A new pupil is written for the current class and the grid is refilled, so the row
            ' gets its stored values.
            Schueler.Neu(flgrSchuelerliste, cbo2Klasse.Text)
            Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)
        Else
            ' With Option Strict Off, the Integer is tested as a Boolean, so any non-zero row
            ' number counts as True.
            If intSchuelerRowAendern Then
                If flgrSchuelerliste.Row <> intSchuelerRowAendern Then ' True bei direkter Mausselektion 
                    intSchuelerRowAendern = False
                    flgrSchuelerliste.AllowEditing = False
                    ' Editing is switched off and the row marker cleared before Schueler.Aendern
                    ' saves the changed row.
                    Schueler.Aendern(flgrSchuelerliste)
                Else
                    intSchuelerRowAendern = False
                    flgrSchuelerliste.AllowEditing = False
                End If
            Else
                ' No edit is in progress, so any move simply keeps the grid read-only.
                flgrSchuelerliste.AllowEditing = False
            End If
        End If


    End Sub
    Private Sub flgrSchuelerliste_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchuelerliste.MouseLeave
    End Sub
    Private Sub flgrSchuelerliste_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchuelerliste.LeaveCell
        ' Schueler.LeaveCell gets the grid on every cell exit, including during an edit.
        Schueler.LeaveCell(flgrSchuelerliste)
    End Sub
    Private Sub flgrSchuelerliste_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flgrSchuelerliste.AfterEdit
        If flgrSchuelerliste.AllowEditing = True Then

        End If
    End Sub

    Private Sub flgrSchuelerliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrSchuelerliste.Click
        ' A click shows the notes for the clicked pupil, using the current class and subject from
        ' the combo boxes.
        Notiz.Zeigen(flgrNotiz, flgrSchuelerliste, cbo2Klasse, cbo2Fach)

    End Sub

    ''' <summary>
    ''' Records the latest selection in form fields. MouseDown, Loeschen and Kopieren read these
    ''' fields instead of asking the grid.
    ''' </summary>
    Private Sub flgrSchuelerliste_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrSchuelerliste.AfterSelChange
        boolIsSingleCell = e.NewRange.IsSingleCell
        intTopRow = e.NewRange.TopRow
        intBottomRow = e.NewRange.BottomRow

    End Sub


    Private Sub cmnuSchuelerItemKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSchuelerItemKopieren.Click
        ' Copies the range from intTopRow to intBottomRow, the rows recorded by the last
        ' AfterSelChange.
        Schueler.Kopieren(flgrSchuelerliste, intTopRow, intBottomRow)
    End Sub
    Private Sub cmnuSchuelerItemEinfügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSchuelerItemEinfügen.Click

        ' Pasted pupils are added to the class in cbo2Klasse, and the grid is then refilled to
        ' show them.
        Schueler.Einfüegen(cbo2Klasse.Text)
        Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)

    End Sub

#End Region

#Region "Flachleiste unten links"
    '---------------------------------------------------------------------------------
    'Verwaltung der Flachleiste unten
    '---------------------------------------------------------------------------------

    Private Sub cmdWochezurueckTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWochezurueckTag.Click

        ' Week and day navigation all follow one pattern. Passing True to NextUntericht or NextTag
        ' moves backwards and False moves forwards. A False result means the move would leave the
        ' school-year range, so only the message is shown and no grid is changed.
        Stunden.FachKlasse(flgrSchultag)
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)

        If Schultag.NextUntericht(datAktuellertag, True) = False Then
            Message.Schuljahr.Jahresbereich()
        Else

            Schultag.Initialisierung(flgrSchultag)
            Schultag.GridFuellen(datAktuellertag)

            ' This backward-week handler refills the annual plan even when it is hidden; the
            ' forward handlers refill it only when it is visible.
            Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), False)

            If flgrNotenliste.Visible Then
                Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            ElseIf TabPageGrundeinstellungen.Visible Then
				' The note grid is rebuilt only when the marks grid is hidden and the settings tab
				' is visible.
				Notiz.Initialisierung(flgrNotiz, flgrSchultag)
			End If

			Schultag.TagSelect()
			' The lesson contents use the date now in the refilled day grid and its lesson number,
			' not datAktuellertag.
			Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)

            If flgrNotenliste.Visible Then
                ' All three half-year buttons are applied again, because Noten.GridFuellen has
                ' just rebuilt the marks grid.
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
            End If

            ' The status bar shows the school week, e.g. a WeekCount of 12 gives "12. Schulwoche".
            StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " Schulwoche"

        End If
	End Sub
    Private Sub cmdWocheweiterTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWocheweiterTag.Click
        Dim intRow, intCol As Integer

        ' intRow and intCol hold the day grid's cursor before the move.
        intRow = flgrSchultag.Row
        intCol = flgrSchultag.Col
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)

        Stunden.FachKlasse(flgrSchultag)

        ' False moves forwards a week; a False result leaves every grid unchanged.
        If Schultag.NextUntericht(datAktuellertag, False) = False Then
            Message.Schuljahr.Jahresbereich()
        Else
            Schultag.Initialisierung(flgrSchultag)
            Schultag.GridFuellen(datAktuellertag)

            'Jahresplanübergang mit _TopRow etc. abfangen.
            If flgrJahresplan.Visible Then
                Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), False)
            End If

            If flgrNotenliste.Visible Then
                Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            ElseIf TabPageGrundeinstellungen.Visible Then
				Notiz.Initialisierung(flgrNotiz, flgrSchultag)
			End If

			Schultag.TagSelect()


			Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)

            If flgrNotenliste.Visible Then
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
            End If

            StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " Schulwoche"

        End If
	End Sub
    Private Sub cmdTagweiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTagweiter.Click

        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
        Stunden.FachKlasse(flgrSchultag)

        ' Moves one teaching day forwards, or stops with the range message when no day is left in
        ' the school year.
        If Schultag.NextTag(datAktuellertag, False) = False Then
            Message.Schuljahr.Jahresbereich()
        Else
            Schultag.Initialisierung(flgrSchultag)
            Schultag.GridFuellen(datAktuellertag)

            'Jahresplanübergang mit _TopRow etc. abfangen.
            If flgrJahresplan.Visible Then
                Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), False)
            End If

            If flgrNotenliste.Visible Then
                Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            ElseIf TabPageGrundeinstellungen.Visible Then
                Notiz.Initialisierung(flgrNotiz, flgrSchultag)
            End If

            Schultag.TagSelect()
            Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)

            'Fach, Klassenbausteinen abfangen
            Stunden.FachKlasseRefresh(flgrSchultag, cbo2Fach, cbo2Klasse)
            If flgrNotenliste.Visible Then
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
            End If

            StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " Schulwoche"

        End If

	End Sub
    Private Sub cmdTagzurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTagzurueck.Click

        Stunden.FachKlasse(flgrSchultag)
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)

        ' True moves one day back.
        If Schultag.NextTag(datAktuellertag, True) = False Then
            Message.Schuljahr.Jahresbereich()
        Else

            Schultag.Initialisierung(flgrSchultag)
            Schultag.GridFuellen(datAktuellertag)

            'Jahresplanübergang mit _TopRow etc. abfangen.
            Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), False)

            If flgrNotenliste.Visible Then
                Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            ElseIf TabPageGrundeinstellungen.Visible Then
                Notiz.Initialisierung(flgrNotiz, flgrSchultag)
            End If

            Schultag.TagSelect()
            Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)

            'Fach, Klassenbausteinen abfangen
            Stunden.FachKlasseRefresh(flgrSchultag, cbo2Fach, cbo2Klasse)

            If flgrNotenliste.Visible Then
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
                Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
            End If

            StatusBarPanelLeft.Text = CStr(Schuljahr.WeekCount(datAktuellertag)) & "." & " Schulwoche"


        End If


    End Sub
	Private Sub cbo2Fach_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo2Fach.SelectedIndexChanged
		'==================================================================================================================
		'Synchroniserung Schultag mit cbo2Fach und cbo2Klasse
		'==================================================================================================================

		If flgrSchultagClick = True Then
			Exit Sub
		End If

		' The chosen subject is stored in strFachAktuelleStunde before Schultag.NextFach picks the
		' date to show.
		strFachAktuelleStunde = cbo2Fach.Text
		datAktuellertag = Schultag.NextFach()
		Schultag.Initialisierung(flgrSchultag)
		Schultag.GridFuellen(datAktuellertag)

		' The marks grid is refilled whether or not it is visible, and the half-year buttons are
		' applied to it afterwards.
		Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)

		Schultag.TagSelect()
		Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)

		Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
		Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
		Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)

	End Sub
	Private Sub cbo2Klasse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo2Klasse.SelectedIndexChanged
		'==================================================================================================================
		'Synchroniserung Schultag mit cbo2Fach und cbo2Klasse
		'==================================================================================================================
        If flgrSchultagClick = True Then
            Exit Sub
        End If

		' The class is stored before the date is chosen. With the marks grid shown, NextFach is
		' called without an argument; with the pupil list shown, it gets True. If neither grid is
		' visible, datAktuellertag keeps its previous value.
		strKlasseAktuelleStunde = cbo2Klasse.Text
        If flgrNotenliste.Visible = True Then
            datAktuellertag = Schultag.NextFach()
        ElseIf flgrSchuelerliste.Visible = True Then
            datAktuellertag = Schultag.NextFach(True)
        End If

        Schultag.Initialisierung(flgrSchultag)
        Schultag.GridFuellen(datAktuellertag)

		' Only the marks grid is refilled here; the pupil list branch does nothing.
		If flgrNotenliste.Visible = True Then
			Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
		ElseIf flgrSchuelerliste.Visible = True Then
        End If
		Schultag.TagSelect()

		Stunden.StundenInhalte.Fuellen(Verwaltung.Datum(flgrSchultag, 0, 0), Stunden.StundeNr(flgrSchultag), Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)

		Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
		Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
		Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)

	End Sub
#End Region

#Region "Toolbar Kalender"
    Private Sub ToolBarTopKalender_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarTopKalender.ButtonClick

        ' Marks that the calendar mode was switched, then sets boolLanrotoStandard from the button
        ' state.
        boolLanrotoStandardChange = True
        If ToolBarButtonKalender.Pushed Then
            boolLanrotoStandard = False
        ElseIf ToolBarButtonKalender.Pushed = False Then
            ' When switching back to the standard calendar, the user's own Bundesland, its country
            ' and the free days are read again. This happens before the annual plan is refilled
            ' with them.
            boolLanrotoStandard = True
            Bundesland.BenutzerBundesland()
            Bundesland.Landlesen()
            cboLand.Text = Bundesland.LandNameAktuell
            FreieTage.lesen()

        End If
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
        Cursor = Cursors.WaitCursor
        ' Passing True as the last argument, unlike the navigation handlers, refills the annual
        ' plan after a calendar change. The wait cursor covers this refill only.
        Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), True)
        Cursor = Cursors.Default

        ' The date frame and today marker are redrawn at the position DatumRahmen.RowColGet finds
        ' in the refilled annual plan.
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, _
                                lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")

        ' The state and country combo boxes can be changed only in Bundesland mode. In both modes
        ' they are set to the current names.
        If ToolBarButtonKalender.Pushed = True Then
            cboLand.Enabled = True
            cboBundesland.Enabled = True
            StatusBarPanelBundeskalender.Text = "Bundesland-Kalender : " & Bundesland.NameAktuell
            cboBundesland.Text = Bundesland.NameAktuell
            cboLand.Text = Bundesland.LandNameAktuell
        ElseIf ToolBarButtonKalender.Pushed = False Then
            cboLand.Enabled = False
            cboBundesland.Enabled = False
            cboBundesland.Text = Bundesland.NameAktuell
            cboLand.Text = Bundesland.LandNameAktuell
        End If

        ' The zigzag border is drawn after the grid refill and the combo updates.
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)


        ' Focus goes back to the school-day grid after the toolbar click.
        flgrSchultag.Select()

    End Sub

    Private Sub cboBundesland_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBundesland.SelectedIndexChanged

        ' The date is read before the calendar changes, so the refilled annual plan starts at the
        ' school year of the shown day.
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
        ' Changing the state reloads its country and free days. This comes before the annual plan
        ' is refilled, so the new holidays appear in it.
        Bundesland.NameChange(cboBundesland.Text)
        Bundesland.Landlesen()
        cboLand.Text = Bundesland.LandNameAktuell
        FreieTage.lesen()

        Cursor = Cursors.WaitCursor
        Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), True)


        '21.11.2006
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten _
                    , lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")
        Cursor = Cursors.Default

        StatusBarPanelBundeskalender.Text = "Bundesland-Kalender : " & Bundesland.NameAktuell
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
    End Sub
    Private Sub cboBundesland_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBundesland.TextChanged

        ' On every text change, the combo box and the current state name are passed to
        ' RaldeRix.cboTextUnchanged.
        RaldeRix.cboTextUnchanged(cboBundesland, Bundesland.NameAktuell)

	End Sub
    Private Sub cboLand_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLand.TextChanged
        ' Same handling as the state combo, but compared against the current country name.
        RaldeRix.cboTextUnchanged(cboLand, Bundesland.LandNameAktuell)
    End Sub
    Private Sub cboLand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLand.SelectedIndexChanged
        ' The state list is rebuilt for the chosen country, taking account of whether Bundesland
        ' mode is on. The country is then read again and its icon set on the calendar button.
        Bundesland.CboBoxFuellen(cboBundesland, cboLand, ToolBarButtonKalender.Pushed)
        Bundesland.Landlesen()
        Bundesland.icon(cboLand, ToolBarButtonKalender)
    End Sub
#End Region

#Region "flgrNotiz"
    '############################################################################
    'fraNotiz und flgrNotiz einrichten meldungsfeld
    '############################################################################
    Private Sub flgrNotiz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrNotiz.Leave
        ' The note is saved against whichever list is visible, the marks grid first. If neither
        ' list is shown, nothing is saved.
        If flgrNotenliste.Visible Then
            Notiz.Speichern(flgrNotiz, flgrNotenliste, cbo2Klasse, cbo2Fach)
        ElseIf flgrSchuelerliste.Visible Then
            Notiz.Speichern(flgrNotiz, flgrSchuelerliste, cbo2Klasse, cbo2Fach)
        End If

        ' Row 1 is shown again only when it exists, so a note grid with just a header row is left
        ' as it is.
        If flgrNotiz.Rows.Count > 1 Then
            flgrNotiz.Rows(1).Visible = True
        End If

    End Sub


    ''' <summary>
    ''' After an edit, Notiz.Teilen gets the note grid together with the visible list, the marks
    ''' grid taking precedence.
    ''' </summary>
    Private Sub flgrNotiz_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flgrNotiz.AfterEdit
        'Spaltenbreite des FlexGrids justieren
        If flgrNotenliste.Visible Then
            Notiz.Teilen(flgrNotiz, flgrNotenliste)
        ElseIf flgrSchuelerliste.Visible Then
            Notiz.Teilen(flgrNotiz, flgrSchuelerliste)
        End If
    End Sub
#End Region

End Class
