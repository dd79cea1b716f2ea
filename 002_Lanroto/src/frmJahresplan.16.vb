' Event handlers for the form's settings tabs and menus. Room and supervision-area grids hand
' their New/Edit/Delete clicks to Grundeinstellungen, while the class grid runs its own two-mode
' flow. That flow keeps its mode as a button name in header cell (0,2) of flgrKlasse, and
' intRowOld, set in BeforeRowColChange, is read on the next Click. The user fields unlock one
' after another: old password, then name and new password, then confirmation. The other handlers
' pass their work to restore, archive, print, import and help routines.
Imports LehrerKalender
Imports System.Drawing.Printing

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region " Auswahl Raum bearbeiten, löschen "

    ''' <summary>
    ''' Grundeinstellungen.Aendern gets the room grid and both apply buttons, then cmdSchalter gets
    ''' False for the room buttons; the class-grid handler passes True to the same helper once an
    ''' entry is finished.
    ''' </summary>
    Private Sub cmdAendernRaum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAendernRaum.Click
        Grundeinstellungen.Aendern( _
            flgrRaum, cmdAendernRaum, cmdUebernehmenRaum, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter( _
            cmdNeuRaum, cmdAendernRaum, cmdLoeschenRaum, False)
    End Sub

    ''' <summary>
    ''' No cmdSchalter call follows the delete, so any button state after deleting comes from
    ''' Grundeinstellungen.Loeschen alone.
    ''' </summary>
    Private Sub cmdLoeschenRaum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoeschenRaum.Click
        Grundeinstellungen.Loeschen(flgrRaum, cmdLoeschenRaum, _
            cmdUebernehmenRaum, cmdUebernehmenAllgemein)
    End Sub
#End Region

#Region " Auswahl Aufsichtsbereich neu, bearbeiten, löschen "

    ''' <summary>
    ''' Same pattern as the room handlers, applied to the supervision-area grid and its own buttons.
    ''' </summary>
    Private Sub cmdNeuAufsichtsbereich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNeuAufsichtsbereich.Click
        Grundeinstellungen.Neu( _
            flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdUebernehmenAufsichtsbereich, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter( _
            cmdNeuAufsichtsbereich, cmdAendernAufsichtsbereich, cmdLoeschenAufsichtsbereich, False)
    End Sub

    Private Sub cmdAendernAufsichtsbereich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAendernAufsichtsbereich.Click
        Grundeinstellungen.Aendern( _
            flgrAufsichtsbereich, cmdAendernAufsichtsbereich, _
            cmdUebernehmenAufsichtsbereich, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter( _
            cmdNeuAufsichtsbereich, cmdAendernAufsichtsbereich, cmdLoeschenAufsichtsbereich, False)
    End Sub

    Private Sub cmdLoeschenAufsichtsbereich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoeschenAufsichtsbereich.Click
        Grundeinstellungen.Loeschen(flgrAufsichtsbereich, cmdLoeschenAufsichtsbereich, _
            cmdUebernehmenAufsichtsbereich, cmdUebernehmenAllgemein)
    End Sub
#End Region

#Region " Auswahl Benutzer bearbeiten "

    ''' <summary>
    ''' Editing the user begins with the old password: only txtPasswort is unlocked here, and the
    ''' other fields open from its TextChanged. Disabling this button is also the flag that
    ''' txtBenutzer_TextChanged checks.
    ''' </summary>
    Private Sub cmdAendernBenutzer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAendernBenutzer.Click
        txtPasswort.Enabled = True
        txtPasswort.Select()
        cmdAendernBenutzer.Enabled = False
    End Sub
#End Region

#Region " Auswahl Klassengrid "

    ''' <summary>
    ''' Header cell (0,2) holds the Name of the button that started the current mode, cmdNeuKlasse
    ''' or cmdAendernKlasse. When it holds neither, both branches are skipped and the click changes
    ''' nothing.
    ''' </summary>
    Private Sub flgrKlasse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrKlasse.Click

        If CStr(flgrKlasse.Item(0, 2)) = cmdNeuKlasse.Name Then 'Status Neu nach OK

            ' In New mode only the appended last row can be edited, so clicks on older rows cannot
            ' change existing classes.
            If (flgrKlasse.Row = flgrKlasse.Rows.Count - 1) Then         ' Neueste Zeile
                flgrKlasse.AllowEditing = True
            Else
                flgrKlasse.AllowEditing = False
            End If

            ' The new row counts as complete when column 0 has text other than the placeholder
            ' "Klasse eingeben" and column 1 holds one of the four combo values. For example, "5a"
            ' with "1-5" completes the row, but "5a" with an empty column 1 falls to the Else
            ' branch.
            If ((CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 0)) <> "Klasse eingeben") And _
                (CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 0)) <> Nothing) And _
                (CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1)) = "1-6" Or _
                 CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1)) = "0-15" Or _
                 CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1)) = "1-5" Or _
                 CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1)) = "6-1")) Then     ' Name eingegeben
                ' Finishing the entry restores the three buttons, enables both apply buttons,
                ' locks editing and clears the mode marker, so later clicks skip both branches.
                Grundeinstellungen.cmdSchalter( _
                    cmdNeuKlasse, cmdAendernKlasse, cmdLoeschenKlasse, True)
                cmdUebernehmenKlasse.Enabled = True

                flgrKlasse.AllowEditing = False                   'Keine Individualeinstellung Zelle
                flgrKlasse.Item(0, 2) = Nothing
                cmdUebernehmenAllgemein.Enabled = True
                flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 0)

                Exit Sub
            Else
                ' These checks run in order, and each returns early. An empty name or the
                ' placeholder keeps the cursor on the name cell, and only a real name lets the
                ' flow move on to column 1.
                If CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 0)) = Nothing Then     ' Erste Zelle
                    flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 0)
                    Exit Sub
                End If

                If CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 0)) = "Klasse eingeben" Then     ' Name eingeben
                    flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 0)
                    Exit Sub
                End If

                ' Column 1 gets the combo list only when it is still empty. The cell is selected
                ' before and after setting the list.
                If CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1)) = Nothing Then     ' Stunden und Einheiten eingeben
                    flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 1)
                    flgrKlasse.Cols(1).ComboList = "1-6|0-15|1-5|6-1"
                    flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 1)
                End If
            End If

            ' A click in column 1 fills in "1-6" when the last row's value is empty. This makes
            ' the row valid at once, so the next click passes the completeness test above and ends
            ' New mode.
            If flgrKlasse.Col = 1 Then
                If CStr(flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1)) = Nothing Then
                    flgrKlasse.Item(flgrKlasse.Row, 1) = "1-6"
                    flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 1)
                End If
                flgrKlasse.Cols(1).ComboList = "1-6|0-15|1-5|6-1"
            End If

        ElseIf CStr(flgrKlasse.Item(0, 2)) = cmdAendernKlasse.Name Then ' Status Bearbeiten 

            ' In Edit mode intRowOld is the row that was current before the last selection change.
            ' Editing stays allowed only while clicks stay in that row.
            If (flgrKlasse.Row = intRowOld) Then         ' gleiche Zeile
                flgrKlasse.AllowEditing = True
            Else                                                 ' Neue Zeile
                flgrKlasse.AllowEditing = False
            End If

#Region "Zellen komplett schreiben"
            ' Leaving the edited row ends Edit mode. Example: editing row 3 and then clicking row
            ' 5 gives intRowOld 3 ≠ Row 5, so the buttons return, column 1 loses its combo list
            ' and the marker is cleared.
            If intRowOld <> flgrKlasse.Row Then

                Grundeinstellungen.cmdSchalter( _
                    cmdNeuKlasse, cmdAendernKlasse, cmdLoeschenKlasse, True)
                cmdUebernehmenKlasse.Enabled = True

                flgrKlasse.Cols(1).ComboList = Nothing
                flgrKlasse.Item(0, 2) = Nothing
                cmdUebernehmenAllgemein.Enabled = True
            Else
                ' Inside the edited row, column 1 gets the same treatment as in New mode: "1-6"
                ' fills an empty cell and the four-value list is offered.
                If flgrKlasse.Col = 1 Then
                    If CStr(flgrKlasse.Item(flgrKlasse.Row, 1)) = Nothing Then
                        flgrKlasse.Item(flgrKlasse.Row, 1) = "1-6"
                        flgrKlasse.Select(flgrKlasse.Row, 1)
                    End If
                    flgrKlasse.Cols(1).ComboList = "1-6|0-15|1-5|6-1"
                    flgrKlasse.Select(flgrKlasse.Row, 1)
                End If
            End If
#End Region

        End If
    End Sub

    Private Sub flgrKlasse_BeforeRowColChange(ByVal sender As Object, _
        ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flgrKlasse.BeforeRowColChange

        ' This runs before the selection moves and stores the top row of the range being left.
        ' flgrKlasse_Click later compares that value with the new Row.
        intRowOld = e.OldRange.r1
    End Sub
#End Region

#Region " TabPages Enabled "

    ''' <summary>
    ''' Each time a tab is shown or hidden, its own OK, Cancel and Apply buttons copy the enabled
    ''' state of the general buttons, so a pending change shows on every tab.
    ''' </summary>
    Private Sub TabPageFach_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageFach.VisibleChanged
        cmdOKFach.Enabled = cmdOKAllgemein.Enabled
        cmdAbbrechenFach.Enabled = cmdAbbrechenAllgemein.Enabled
        cmdUebernehmenFach.Enabled = cmdUebernehmenAllgemein.Enabled
    End Sub

    Private Sub TabPageKlasse_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageKlasse.VisibleChanged
        cmdOKKlasse.Enabled = cmdOKAllgemein.Enabled
        cmdAbbrechenKlasse.Enabled = cmdAbbrechenAllgemein.Enabled
        cmdUebernehmenKlasse.Enabled = cmdUebernehmenAllgemein.Enabled
    End Sub

    Private Sub TabPageRaum_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageRaum.VisibleChanged
        cmdOKRaum.Enabled = cmdOKAllgemein.Enabled
        cmdAbbrechenRaum.Enabled = cmdAbbrechenAllgemein.Enabled
        cmdUebernehmenRaum.Enabled = cmdUebernehmenAllgemein.Enabled
    End Sub

    Private Sub TabPageAufsichtsbereich_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAufsichtsbereich.VisibleChanged
        cmdOKAufsichtsbereich.Enabled = cmdOKAllgemein.Enabled
        cmdAbbrechenAufsichtsbereich.Enabled = cmdAbbrechenAllgemein.Enabled
        cmdUebernehmenAufsichtsbereich.Enabled = cmdUebernehmenAllgemein.Enabled
    End Sub

    Private Sub TabPagePunktenschlüssel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPagePunktenschlüssel.VisibleChanged
        cmdOKPunktenschluessel.Enabled = cmdOKAllgemein.Enabled
        cmdAbbrechenPunktenschluessel.Enabled = cmdAbbrechenAllgemein.Enabled
        cmdUebernehmenPunktenschluessel.Enabled = cmdUebernehmenAllgemein.Enabled
    End Sub

#End Region

#Region " Change Benutzerverwaltung "
    ''' <summary>
    ''' Typing a name enables apply only while an edit is in progress, which is when
    ''' cmdAendernBenutzer is disabled.
    ''' </summary>
    Private Sub txtBenutzer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenutzer.TextChanged
        If cmdAendernBenutzer.Enabled = False Then
            cmdUebernehmenBenutzer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The field is locked on leave. If the name differs from the stored one, BenutzernamenNeu
    ''' decides whether it is accepted; when it returns False, focus goes back and the user must
    ''' enter the name again. An unchanged name leaves the field locked and apply untouched.
    ''' </summary>
    Private Sub txtBenutzer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenutzer.Leave
        txtBenutzer.Enabled = False
        If txtBenutzer.Text <> Lanroto.Passwort.Benutzernamen Then                 ' falls vorhandner Usenamen unterschiedlich ist 
            If Lanroto.Passwort.BenutzernamenNeu(txtBenutzer.Text) Then
                cmdUebernehmenBenutzer.Enabled = True
            Else
                txtBenutzer.Enabled = True
                txtBenutzer.Select()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any typing in the old-password box unlocks the name and new-password fields, before Proba
    ''' checks the text in Leave.
    ''' </summary>
    Private Sub txtPasswort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswort.TextChanged
        txtBenutzer.Enabled = True
        txtPasswortNeu.Enabled = True
    End Sub

    ''' <summary>
    ''' The check runs on leave. Because clearing the text fires TextChanged above, which re-enables
    ''' txtPasswortNeu, the failure branch has to disable that field again after clearing. On
    ''' success the real entry is overwritten by a fixed placeholder text.
    ''' </summary>
    Private Sub txtPasswort_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswort.Leave
        txtPasswort.Enabled = False
        If Lanroto.Passwort.Proba(txtPasswort.Text) = False Then
            txtPasswort.Text = Nothing
            txtPasswort.Enabled = True
            txtPasswortNeu.Enabled = False
            txtPasswort.Select()
        Else
            txtPasswort.Text = "Geheim Passpoword"
            txtPasswort.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Typing a new password unlocks the confirmation field. If the name has also changed, apply is
    ''' withdrawn until the confirmation box is typed into.
    ''' </summary>
    Private Sub txtPasswortNeu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswortNeu.TextChanged
        txtPasswortBis.Enabled = True
        If txtBenutzer.Text <> Lanroto.Passwort.Benutzernamen Then                           ' Usernamen ist geändert
            cmdUebernehmenBenutzer.Enabled = False
        End If
    End Sub

    Private Sub txtPasswortNeu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswortNeu.Leave
        ' A non-blank new password shorter than 3 characters is rejected. For example, "ab" shows
        ' ZuKurz, clears the box, refocuses it and locks the confirmation field again.
        If txtPasswortNeu.Text <> Nothing And Not IsBlank(txtPasswortNeu.Text) And txtPasswortNeu.Text.Length < 3 And txtPasswortNeu.Text.Length >= 0 Then
            Message.Passwort.ZuKurz()
            txtPasswortNeu.Text = Nothing
            txtPasswortNeu.Enabled = True
            txtPasswortBis.Enabled = False
            txtPasswortNeu.Select()
        Else
            ' An empty box leaves on this line without storing anything.
            If txtPasswortNeu.Text = Nothing Then Exit Sub
            ' The password is stored before being masked, because masking overwrites Text and runs
            ' TextChanged again.
            Lanroto.Passwort.BenutzerkennwortNeu = txtPasswortNeu.Text
            If txtPasswortNeu.Text <> Nothing Then txtPasswortNeu.Text = "Geheim Passpoword"
            txtPasswortNeu.Enabled = False
        End If
    End Sub

    Private Sub txtPasswortBis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswortBis.TextChanged
        cmdUebernehmenBenutzer.Enabled = True
    End Sub

    ''' <summary>
    ''' Like the other user fields, the confirmation box locks after one pass.
    ''' </summary>
    Private Sub txtPasswortBis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswortBis.Leave
        txtPasswortBis.Enabled = False
    End Sub
#End Region

#Region " Menu Lanroto Info "

    Private Sub MenuItemLanrotoInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLanrotoInfo.Click
        Dim form As New frmProgInfo
        form.ShowDialog()
    End Sub

#End Region

#Region " Lanroto Registrieen "

    ''' <summary>
    ''' Nothing happens unless ProgrammAktivierung returns True. The key read by LanrotoVersionLesen
    ''' then goes to LanrotoVersionPor: a result of 2 disables this menu item, 4 clears
    ''' boolTrzydziesciDni, and any other value changes neither.
    ''' </summary>
    Private Sub MenuItemProgReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemProgReg.Click
        Dim strKey As String
        If ProgrammAktivierung() = False Then Exit Sub

        strKey = LanrotoVersionLesen()

        Select Case LanrotoVersionPor(strKey)
            Case 2
                MenuItemProgReg.Enabled = False
                Exit Sub
            Case 4
                boolTrzydziesciDni = False
        End Select
    End Sub

#End Region

#Region "Beispieldaten"

    ''' <summary>
    ''' User data is restored first and sample data after it.
    ''' </summary>
    Private Sub MenuItemBeispieldatenWiederherstellen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemBeispieldatenWiederherstellen.Click
        BeispielBenutzerRestore()
        BeispielDatenRestore()
    End Sub

#End Region

#Region "Benutzerdaten"

    Private Sub MenuItemBenutzerdatenWiederherstellen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemBenutzerdatenWiederherstellen.Click
        BenutzerRestore()
    End Sub

    Private Sub MenuItemBenutzerdatenArchivieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemBenutzerdatenArchivieren.Click
        BenutzerArchivieren()
    End Sub

#End Region

#Region "Alledaten"

    Private Sub MenuItemGesamteDatenLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemGesamteDatenLoeschen.Click
        AllRestore()
    End Sub

    Private Sub MenuItemSchuljahrLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSchuljahrLoeschen.Click
        Schuljahr.Loeschen()
    End Sub

#End Region


#Region "Schuljahr - Planen"
    ''' <summary>
    ''' The notes grid is previewed only while the year-plan grid is visible; otherwise the click
    ''' does nothing.
    ''' </summary>
    Private Sub MenuItemFerienliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemFerienliste.Click
        If flgrJahresplan.Visible Then Drucken.C1PrintGridLanrotoAnsichten.ShowLanrotoPreview(flgrNotiz)
    End Sub
#End Region

#Region "Druck"
    Private Sub MenuItemSeitenansicht_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSeitenansicht.Click
        ' FlexGridVisible chooses among the seven grids, and its result is kept in the shared
        ' Drucken.FlexGridDruckListe before being previewed.
        Drucken.FlexGridDruckListe = Drucken.FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)
        Drucken.C1PrintGridLanrotoAnsichten.ShowLanrotoPreview(Drucken.FlexGridDruckListe)

    End Sub

#End Region

#Region "Hilfe"
    Private Sub MenuItemHilfe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemHilfe.Click
        Message.Hilfe.f()
    End Sub

    Private Sub MenuItemDemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemDemo.Click
        ' The status text and wait cursor stay in place while Hilfe.Demo runs and are reset only
        ' after it returns.
        StatusBarPanelLeft.Text = "Working..."
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call Hilfe.Demo()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        StatusBarPanelLeft.Text = Nothing
        Dim dat As Date
    End Sub

#End Region

    ''' <summary>
    ''' Same wait pattern. The student grid is refilled after the import so that imported rows
    ''' appear, filtered through cbo2Klasse.
    ''' </summary>
    Private Sub MenuItemDatenImportieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemDatenImportieren.Click
        StatusBarPanelLeft.Text = "Working..."
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Hier die Excel tabelle  auswerten

        ExcelAutomation.process_xl_file()
        ' Hier Schüler Grid aktualisieren 
        Schueler.GridFuellen(flgrSchuelerliste, cbo2Klasse)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        StatusBarPanelLeft.Text = Nothing
    End Sub
    Private Sub PrintDocument1ZumLoeschen_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1ZumLoeschen.PrintPage

    End Sub
End Class
