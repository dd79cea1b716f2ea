' Connects the year-plan form's menus, combo boxes and tab pages to the shared helper modules
' (Schulwoche, Stunden, Jahresplan, Noten, Notiz, DatumRahmen). Each lesson or supervision menu
' item comes in a weekly and a single variant; the handler sets the form field
' boolStundeWoechentlich first and then delegates. That field stays set, so later combo and colour
' changes pass on the scope of the last menu choice. The tab handlers share datAktuellertag,
' intAktuelleStundeAlsRowCol and strProgrammAktuell. strProgrammAktuell records which grid was
' last active, so the next tab reads the current day and lesson from the right grid.
Option Explicit On 

Imports C1.Win.C1FlexGrid
Imports DavidVidmar.Windows.Forms

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region "Menu"
#Region "Stundeninhalte und Aufsicht"
    ''' <summary>
    ''' Weekly variant. The flag is stored in the form field as well as passed, because the combo
    ''' and colour handlers below read it later and so apply their edits with the same scope.
    ''' </summary>
    Private Sub cmnuStundeItemStundeWoechentlich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeWoechentlich.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeNeu(flgrSchultag, flgrStundenplan, cboFach, cboKlasse, cboRaum, cboFarbe, cb1Fach, cb1Klasse, cb1Raum, cb1Farbe, boolStundeWoechentlich)
    End Sub
    ''' <summary>
    ''' Single-occurrence variant of the new-lesson action. It differs from the weekly handler only
    ''' in setting the shared flag to False.
    ''' </summary>
    Private Sub cmnuStundeItemStunde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStunde.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeNeu(flgrSchultag, flgrStundenplan, cboFach, cboKlasse, cboRaum, cboFarbe, cb1Fach, cb1Klasse, cb1Raum, cb1Farbe, boolStundeWoechentlich)
    End Sub
    ''' <summary>
    ''' A supervision has no subject or class, so Nothing goes in both the school-day and week-grid
    ''' subject and class slots. Only the supervision room and colour combos are handed over.
    ''' </summary>
    Private Sub cmnuFlgridAufsichtItemAufsichtWoechentlich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemAufsichtWoechentlich.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeNeu(flgrSchultag, flgrStundenplan, Nothing, Nothing, cboAufsichtRaum, cboAufsichtFarbe, Nothing, Nothing, cb1AufsichtRaum, cb1AufsichtFarbe, boolStundeWoechentlich)
    End Sub
    Private Sub cmnuFlgridAufsichtItemAufsicht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemAufsicht.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeNeu(flgrSchultag, flgrStundenplan, Nothing, Nothing, cboAufsichtRaum, cboAufsichtFarbe, Nothing, Nothing, cb1AufsichtRaum, cb1AufsichtFarbe, boolStundeWoechentlich)
    End Sub
    ''' <summary>
    ''' StundeAendern takes no scope argument. The field set here is what the combo change handlers
    ''' later pass to StundeAktualisieren, so it decides whether the edits made after this menu
    ''' choice are weekly or single.
    ''' </summary>
    Private Sub cmnuStundeItemStundeAendern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeAendern.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeAendern(flgrSchultag, flgrStundenplan, cboFach, cboKlasse, cboRaum, cboFarbe, cb1Fach, cb1Klasse, cb1Raum, cb1Farbe)
    End Sub
    Private Sub cmnuStundeItemStundeAendernEinzel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeAendernEinzel.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeAendern(flgrSchultag, flgrStundenplan, cboFach, cboKlasse, cboRaum, cboFarbe, cb1Fach, cb1Klasse, cb1Raum, cb1Farbe)
    End Sub
    ''' <summary>
    ''' Passes the lesson subject and class combos together with the supervision room and colour
    ''' combos, for both grids.
    ''' </summary>
    Private Sub cmnuFlgridAufsichtItemAendernWochentlich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemAendernWochentlich.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeAendern(flgrSchultag, flgrStundenplan, cboFach, cboKlasse, cboAufsichtRaum, cboAufsichtFarbe, cb1Fach, cb1Klasse, cb1AufsichtRaum, cb1AufsichtFarbe)
    End Sub
    Private Sub cmnuFlgridAufsichtItemAendern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemAendern.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeAendern(flgrSchultag, flgrStundenplan, cboFach, cboKlasse, cboAufsichtRaum, cboAufsichtFarbe, cb1Fach, cb1Klasse, cb1AufsichtRaum, cb1AufsichtFarbe)
    End Sub
    ''' <summary>
    ''' Deleting takes only the two grids and the scope flag, so lesson and supervision deletes end
    ''' up in the same call.
    ''' </summary>
    Private Sub cmnuStundeItemStundeLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeLoeschen.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeLoeschen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich)
    End Sub
    Private Sub cmnuStundeItemStundeLoeschenEinzel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeLoeschenEinzel.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeLoeschen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich)
    End Sub
    ''' <summary>
    ''' Identical call to the lesson delete; only the menu it hangs on differs.
    ''' </summary>
    Private Sub cmnuFlgridAufsichtItemLöschenWochentlich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemLöschenWochentlich.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeLoeschen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich)
    End Sub
    Private Sub cmnuFlgridAufsichtItemLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemLöschen.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeLoeschen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich)
    End Sub
    ''' <summary>
    ''' HyperLink4 is handed to every insert, update and colour call in this form, alongside the
    ''' scope flag.
    ''' </summary>
    Private Sub cmnuStundeItemStundeEinfügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeEinfügen.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeEinfuegen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cmnuStundeItemStundeEinfügenEinzel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeEinfügenEinzel.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeEinfuegen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cmnuFlgridAufsichtItemEinfügenWochentlich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemEinfügenWochentlich.Click
        boolStundeWoechentlich = True
        Schulwoche.StundeEinfuegen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cmnuFlgridAufsichtItemEinfügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemEinfügen.Click
        boolStundeWoechentlich = False
        Schulwoche.StundeEinfuegen(flgrSchultag, flgrStundenplan, boolStundeWoechentlich, HyperLink4)
    End Sub
    ''' <summary>
    ''' Each of the three lesson combos sends all three current texts, not just its own. The
    ''' school-day cell therefore always gets a complete subject/class/room triple, whichever combo
    ''' changed.
    ''' </summary>
    Private Sub cboFach_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFach.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrSchultag, cboFach.Text, cboKlasse.Text, cboRaum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cboKlasse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKlasse.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrSchultag, cboFach.Text, cboKlasse.Text, cboRaum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cboRaum_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRaum.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrSchultag, cboFach.Text, cboKlasse.Text, cboRaum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub
    ''' <summary>
    ''' A supervision has only a room, so the same room text fills the subject, class and room
    ''' positions.
    ''' </summary>
    Private Sub cboAufsichtRaum_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAufsichtRaum.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrSchultag, cboAufsichtRaum.Text, cboAufsichtRaum.Text, cboAufsichtRaum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub

    '_____________________________________________________________________________________
    Private Sub cb1Fach_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb1Fach.SelectedValueChanged
        ' The cb1 combos belong to the week grid flgrStundenplan, while the cbo combos write to
        ' the school-day grid flgrSchultag.
        Schulwoche.StundeAktualisieren(flgrStundenplan, cb1Fach.Text, cb1Klasse.Text, cb1Raum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cb1Klasse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb1Klasse.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrStundenplan, cb1Fach.Text, cb1Klasse.Text, cb1Raum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cb1Raum_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb1Raum.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrStundenplan, cb1Fach.Text, cb1Klasse.Text, cb1Raum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cb1AufsichtRaum_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb1AufsichtRaum.SelectedValueChanged
        Schulwoche.StundeAktualisieren(flgrStundenplan, cb1AufsichtRaum.Text, cb1AufsichtRaum.Text, cb1AufsichtRaum.Text, boolStundeWoechentlich, HyperLink4)
    End Sub

    ''' <summary>
    ''' Farbe.Aktualisieren takes class before subject, the reverse of StundeAktualisieren's order,
    ''' so keep this argument order when editing. The colour dialog and the combo whose colour is
    ''' shown are passed in as well.
    ''' </summary>
    Private Sub cboFarbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFarbe.Click
        Stunden.Farbe.Aktualisieren(flgrSchultag, cboKlasse.Text, cboFach.Text, cboRaum.Text, cboFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cb1Farbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb1Farbe.Click
        Stunden.Farbe.Aktualisieren(flgrStundenplan, cb1Klasse.Text, cb1Fach.Text, cb1Raum.Text, cb1Farbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
    End Sub
    ''' <summary>
    ''' As with the room update, the single supervision room text stands in for class, subject and
    ''' room.
    ''' </summary>
    Private Sub cboAufsichtFarbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAufsichtFarbe.Click
        Stunden.Farbe.Aktualisieren(flgrSchultag, cboAufsichtRaum.Text, cboAufsichtRaum.Text, cboAufsichtRaum.Text, cboAufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
    End Sub
    Private Sub cb1AufsichtFarbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb1AufsichtFarbe.Click
        Stunden.Farbe.Aktualisieren(flgrStundenplan, cb1AufsichtRaum.Text, cb1AufsichtRaum.Text, cb1AufsichtRaum.Text, cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
    End Sub
#End Region
#Region ".Kontextmenü"
    ''' <summary>
    ''' Always treated as a single occurrence, since the flag is forced to False. The colour combo
    ''' is reset to white before the call. The target grid is the week grid when it is visible,
    ''' otherwise the school-day grid.
    ''' </summary>
    Private Sub cmnuStundeItemKonferenz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemKonferenz.Click
        boolStundeWoechentlich = False
        cb1AufsichtFarbe.BackColor = Color.White
        If flgrStundenplan.Visible = True Then
            Stunden.Farbe.Aktualisieren(flgrStundenplan, "Konferenz", "Konferenz", "Konferenz", cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
        Else
            Stunden.Farbe.Aktualisieren(flgrSchultag, "Konferenz", "Konferenz", "Konferenz", cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the conference entry, with the label "Vertretung" in all three text
    ''' positions.
    ''' </summary>
    Private Sub cmnuStundeItemVertretung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemVertretung.Click
        boolStundeWoechentlich = False
        cb1AufsichtFarbe.BackColor = Color.White
        If flgrStundenplan.Visible = True Then
            Stunden.Farbe.Aktualisieren(flgrStundenplan, "Vertretung", "Vertretung", "Vertretung", cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
        Else
            Stunden.Farbe.Aktualisieren(flgrSchultag, "Vertretung", "Vertretung", "Vertretung", cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern again, with "Sprechstunde" as the label.
    ''' </summary>
    Private Sub cmnuStundeItemSprechstunde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemSprechstunde.Click
        boolStundeWoechentlich = False
        cb1AufsichtFarbe.BackColor = Color.White
        If flgrStundenplan.Visible = True Then
            Stunden.Farbe.Aktualisieren(flgrStundenplan, "Sprechstunde", "Sprechstunde", "Sprechstunde", cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
        Else
            Stunden.Farbe.Aktualisieren(flgrSchultag, "Sprechstunde", "Sprechstunde", "Sprechstunde", cb1AufsichtFarbe, ColorDialogStunden, boolStundeWoechentlich, HyperLink4)
        End If
    End Sub
    ''' <summary>
    ''' Both copy handlers make the same StundeKopieren call. They differ only in which FlexGridCmnu
    ''' flag they set beforehand, and neither flag is reset here.
    ''' </summary>
    Private Sub cmnuStundeItemStundeKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuStundeItemStundeKopieren.Click
        FlexGridCmnu.StundeKopieren = True
        Schulwoche.StundeKopieren(flgrSchultag, flgrStundenplan)
    End Sub
    Private Sub cmnuFlgridAufsichtItemKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuFlgridAufsichtItemKopieren.Click
        FlexGridCmnu.AufsichtKopieren = True
        Schulwoche.StundeKopieren(flgrSchultag, flgrStundenplan)
    End Sub
#End Region
#End Region
#Region "Tabcontrol"
    ''' <summary>
    ''' Reads the current day from the school-day grid, reloads the free days, refills the year grid
    ''' from the start of that school year and redraws the date frame and zigzag marks. The wait
    ''' cursor covers the slow grid fill.
    ''' </summary>
    Private Sub TabPageGrundeinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageGrundeinstellungen.Click
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
        datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
        FreieTage.lesen()
        Me.Cursor = Cursors.WaitCursor
        Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), True)
        DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")
        DatumRahmen.ZickZack(imgZickZackLinks, imgZickZackOben, imgZickZackRechts, imgZickZackUnten, flgrJahresplan)
        Me.Cursor = Cursors.Default
        ' In Visual Basic a string compared with Nothing is also equal when it is empty. The
        ' federal-state label is therefore only rewritten when the panel already shows some text.
        If Not StatusBarPanelBundeskalender.Text = Nothing Then
            StatusBarPanelBundeskalender.Text = "Bundesland-Kalender : " & Bundesland.NameAktuell
        Else
        End If
        StatusBarPanelRight.Text = Bundesland.NameAktuell
        ' The week number is joined to a fixed suffix, e.g. a WeekCount of 12 gives "12.
        ' Schulwoche".
        StatusBarPanelLeft.Text = Schuljahr.WeekCount(datAktuellertag) & "." & " Schulwoche"
    End Sub

    ''' <summary>
    ''' While intStart is below 3 the event only counts up. Starting from 0, the first three
    ''' VisibleChanged events are skipped and the fourth is the first one handled.
    ''' </summary>
    Private Sub TabPageJahresplan_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageJahresplan.VisibleChanged
        If intStart < 3 Then
            intStart = intStart + 1
        Else
            StatusBarPanelLeft.Text = "Working..."
            Cursor = Cursors.WaitCursor
            If TabPageJahresplan.Visible = True Then
                Dim datSchulwoche As Date

                ' Keeps the day as it was before this tab switch, so the checks further down can
                ' tell whether the year grid must be refilled.
                datSchulwoche = datAktuellertag
                fraSchulTag.Visible = True
                fraStundeninhalte.Visible = True
                Text = strProgrammName & " / Jahresplan"
                Notiz.Initialisierung(flgrNotiz, flgrJahresplan)
                ToolBarButtonKalender.Enabled = True
                ToolBarButtonDrucken.Enabled = True
                ToolBarButtonSeitenasicht.Enabled = True
                MenuItemFerienliste.Enabled = True
                ToolBarButtonSeitenasicht.ToolTipText = "Kalender Seitenansicht"
                ToolBarButtonNotenNotiz.Enabled = False
                ToolBarButtonSchuelerNotiz.Enabled = False
                ToolBarButtonFerien.Enabled = True
                ToolBarButtonStundeninhalte.Enabled = False

                Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonFerienPushed)

                ' When the week grid was last active, the current lesson and day are taken from
                ' it. The day is only taken over if a column above 0 is selected and the grid
                ' returns a date; otherwise the old datAktuellertag stays.
                If strProgrammAktuell = flgrStundenplan.Name Then   'wichtig um dee Focus an die richtige Stelle zu setzen
                    intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrStundenplan)
                    If flgrStundenplan.Col > 0 And Verwaltung.Datum(flgrStundenplan, 0, 0) <> Nothing Then
                        datAktuellertag = Verwaltung.Datum(flgrStundenplan, 0, 0)
                    Else
                    End If
                Else
                    intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrSchultag)
                End If
                ' The school-day grid is rebuilt for datAktuellertag, which may just have been
                ' taken from the week grid.
                Schultag.Initialisierung(flgrSchultag)
                Schultag.GridFuellen(datAktuellertag)
                ' The year grid is only cleared when the old and new days lie in different school
                ' years, i.e. Schuljahr.Begin differs. Within the same school year it is refilled
                ' without clearing.
                If datSchulwoche <> datAktuellertag Then     'wenn der Eintrag  nicht in der neuen Woche ist - heisst die Schulwochen müssen für neue Woche gefüllt werden
                    If Schuljahr.Begin(datSchulwoche) <> Schuljahr.Begin(datAktuellertag) Then
                        flgrJahresplan.Clear()
                    End If
                    Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), False)
                ElseIf datAktuellertag <> Verwaltung.Datum(flgrJahresplan, 0, 0) Then  'dasselbe wenn die Woche zwar gleich bleibt , aber schwarze Rahmen gesetzt werden muss
                    Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag), False)
                Else    'wenn nix verändert muss nur die angesteuerte Zelle ( focus) aktualisiert werden.
                End If
                Bundesland.Landlesen()
                cboLand.Text = Bundesland.LandNameAktuell
                ' The country and federal-state combos can only be edited while the calendar
                ' toolbar button is pushed.
                If ToolBarButtonKalender.Pushed = True Then
                    cboLand.Enabled = True
                    cboBundesland.Enabled = True
                ElseIf ToolBarButtonKalender.Pushed = False Then
                    cboLand.Enabled = False
                    cboBundesland.Enabled = False
                End If

                ' The frame is drawn around the year grid's selected cell after any refill.
                ' strProgrammAktuell is then set so the next tab switch treats the year plan as
                ' the active grid.
                DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")
                strProgrammAktuell = flgrJahresplan.Name
            Else
            End If
            Cursor = Cursors.Default
            ' Runs whether the tab was shown or hidden, because it sits outside the visibility
            ' check. The week count then follows whatever datAktuellertag is now.
            StatusBarPanelLeft.Text = Nothing
            StatusBarPanelLeft.Text = Schuljahr.WeekCount(datAktuellertag) & "." & " Schulwoche"   'aktuelleWoche
        End If
    End Sub

    ''' <summary>
    ''' This handler has no intStart guard. The status text and wait cursor are set on both showing
    ''' and hiding.
    ''' </summary>
    Private Sub TabPageSchulwoche_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageSchulwoche.VisibleChanged
        StatusBarPanelLeft.Text = "Working..."
        Cursor = Cursors.WaitCursor
        If TabPageSchulwoche.Visible = True Then
            Text = strProgrammName & " / Schulwoche"
            fraSchulTag.Visible = False
            boolflgrJahresplanClick = False

            ' The current lesson and day come from the school-day grid before the week grid is
            ' loaded, so frmLoad opens on that day.
            intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrSchultag)
            datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
            intFlgrFocusZeile = 0 'damit immer vom schulweche start aus dann notiz gestartet wird
            intFlgrFocusSpalte = 0
            Notiz.Initialisierung(flgrNotiz, flgrStundenplan)
            fraNotiz.Visible = False
            ' frmLoad receives the focus row and column just reset to 0, together with the frame
            ' images, the content fields and the lesson combos.
            Schulwoche.frmLoad(flgrStundenplan, intFlgrFocusZeile, intFlgrFocusSpalte, imgObenS, imgLinksS, imgRechtsS, imgUntenS, lblHeuteBack, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4, lblHeute, cboFach, cboKlasse, cboRaum, cboFarbe)
            Stunden.FachKlasse(flgrStundenplan)
            Anwesenheit.GridFuellen(flgrAnwesenheitsliste, flgrStundenplan)
            ToolBarButtonNotenNotiz.Enabled = False
            ToolBarButtonSchuelerNotiz.Enabled = False
            ToolBarButtonFerien.Enabled = False
            ToolBarButtonStundeninhalte.Enabled = True
            Stunden.StundenInhalte.Pushed(fraStundeninhalte, ToolBarButtonStundeninhaltePushed)
            ToolBarButtonSeitenasicht.Enabled = True
            MenuItemFerienliste.Enabled = False
            ToolBarButtonSeitenasicht.ToolTipText = "Schulwoche Seitenansicht"
            cboLand.Enabled = False
            cboBundesland.Enabled = False

            flgrStundenplan.Select()
            ToolBarButtonKalender.Enabled = False
            ToolBarButtonDrucken.Enabled = False
        End If
        ' Outside the If, so the week grid is recorded as active even when this tab is being
        ' hidden.
        strProgrammAktuell = flgrStundenplan.Name   'wichtig um dee Focus an die richtige Stelle zu setzen

        Cursor = Cursors.Default
        StatusBarPanelLeft.Text = Nothing
        StatusBarPanelLeft.Text = Schuljahr.WeekCount(datAktuellertag) & "." & " Schulwoche"   'aktuelleWoche
    End Sub
    ''' <summary>
    ''' Shows the grade list for the class and subject of the current lesson, and sets the half-year
    ''' and report buttons from their stored pushed states.
    ''' </summary>
    Private Sub TabPageNoten_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageNoten.VisibleChanged
        StatusBarPanelLeft.Text = "Working..."
        Cursor = Cursors.WaitCursor
        If TabPageNoten.Visible = True Then
            Text = strProgrammName & " / Noten"
            Notiz.Initialisierung(flgrNotiz, flgrNotenliste)
            ToolBarButtonKalender.Enabled = False
            ToolBarButtonDrucken.Enabled = False
            ToolBarButtonSeitenasicht.Enabled = True
            MenuItemFerienliste.Enabled = False
            ToolBarButtonSeitenasicht.ToolTipText = "Noten Seitenansicht"

            cbo2Fach.Visible = True
            cbo2Klasse.Visible = True
            cbo2Fach.Enabled = True
            cbo2Klasse.Enabled = True
            fraSchulTag.Visible = True
            cbo2Notentabelle.Visible = False
            ToolBarButton1Halbesjahr.Visible = True
            ToolBarButton2Halbesjahr.Visible = True
            ToolBarButtonZeugnis.Visible = True
            ToolBarButton1Halbesjahr.Enabled = True
            ToolBarButton2Halbesjahr.Enabled = True
            ToolBarButtonZeugnis.Enabled = True
            ToolBarButtonNotenNotiz.Enabled = True
            ToolBarButtonSchuelerNotiz.Enabled = False
            ToolBarButtonFerien.Enabled = False
            ToolBarButtonStundeninhalte.Enabled = False
            cboLand.Enabled = False
            cboBundesland.Enabled = False

            Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonNotenPushed)
            ' The pushed state of each half-year and report button is restored from a form field
            ' rather than kept by the button itself.
            ToolBarButton1Halbesjahr.Pushed = ToolBarButton1HalbesjahrPushed
            ToolBarButton2Halbesjahr.Pushed = ToolBarButton2HalbesjahrPushed
            ToolBarButtonZeugnis.Pushed = ToolBarButtonZeugnisPushed
            ' Picks the grid that was last active as the source of day and lesson. Only the
            ' week-grid path rebuilds the school-day grid for the new day.
            If strProgrammAktuell = flgrStundenplan.Name Then
                datAktuellertag = Verwaltung.Datum(flgrStundenplan, 0, 0)
                intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrStundenplan)
                Stunden.FachKlasse(flgrStundenplan)
                Schultag.Initialisierung(flgrSchultag)
                Schultag.GridFuellen(datAktuellertag)
            Else
                intAktuelleStundeAlsRowCol = Stunden.Aktuell(flgrSchultag)
                datAktuellertag = Verwaltung.Datum(flgrSchultag, 0, 0)
                Stunden.FachKlasse(flgrSchultag)
            End If
            ' The combos are filled before their texts are set to the current lesson's class and
            ' subject. The averages are computed before Noten.GridFuellen reads the class and
            ' subject from those combos.
            Stunden.Zelle.CboBoxFuellen(cbo2Fach)
            Stunden.Zelle.CboBoxFuellen(cbo2Klasse)
            Beurteilung.DurchschnittBeurteilung()   'Halbjahereckzeile berechnen
            cbo2Klasse.Text = strKlasseAktuelleStunde
            cbo2Fach.Text = strFachAktuelleStunde
            Noten.GridFuellen(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton1Halbesjahr)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButton2Halbesjahr)
            Noten.ToolbarHalbjahr(flgrNotenliste, ToolBarButtonZeugnis)
            fraNotiz.Visible = True
            lblStabTag.Visible = True
            fraStundeninhalte.Visible = True
            strProgrammAktuell = flgrNotenliste.Name
            ' The pupil-list row is only selected in the grade grid when that row exists there, so
            ' a shorter grade list is not indexed past its end.
            If flgrSchuelerliste.Row <= flgrNotenliste.Rows.Count - 1 Then
                flgrNotenliste.Select(flgrSchuelerliste.Row, 1)
            End If
            Notiz.Zeigen(flgrNotiz, flgrNotenliste, cbo2Klasse, cbo2Fach)
            Notiz.Pushed(lblStabTag, fraNotiz, flgrNotiz, ToolBarButtonNotenPushed)
            flgrNotiz.Select(1, 0)
            flgrNotiz.Select()
        ElseIf TabPageSchueler.Visible = False Then
            cbo2Fach.Enabled = False
            cbo2Klasse.Enabled = False
            cbo2Notentabelle.Visible = False
            ToolBarButton1Halbesjahr.Enabled = False
            ToolBarButton2Halbesjahr.Enabled = False
            ToolBarButtonZeugnis.Enabled = False
        Else    'TabpageSchueler.Visible = true bleibt
        End If
        ' Runs in every branch and reselects the school-day grid's current cell, which matters
        ' when the tab is left for the pupil tab.
        flgrSchultag.Select(flgrSchultag.Row, flgrSchultag.Col) 'wenn aus Schüler Reiter aufgerufen
        Cursor = Cursors.Default
        StatusBarPanelLeft.Text = Nothing
        StatusBarPanelLeft.Text = Schuljahr.WeekCount(datAktuellertag) & "." & " Schulwoche"   'aktuelleWoche
    End Sub
#End Region
End Class
