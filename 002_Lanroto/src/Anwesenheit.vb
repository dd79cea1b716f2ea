''' <summary>
''' Fills and maintains an attendance grid for the current lesson, and builds absence summaries from
''' the shared dataset modLehrerkalenderIni.dsLehrerkalender. GridFuellen lists each NotenDaten row
''' with NotenNr '0' for the current class and subject within the school year. For each one it reads
''' that lesson's AnwesenheitsDaten record through SchuelerFehltLesen, then sets headers and widths
''' through Initialisierung. SchuelerFehltSchreiben writes one student's edited values back into
''' AnwesenheitsDaten. LeaveCell and AfterLeaveCell share LastRow and LastCol, so LeaveCell must run
''' first for the date check on columns 6 and 7 to target the cell just left. The two
''' FehltageZusammenstellung overloads total absences per student, one into a printed grid and one
''' to the console.
''' </summary>
Public Class Anwesenheit
    ''' <summary>
    ''' Cell position saved by LeaveCell and read by AfterLeaveCell; being Shared, it is one pair
    ''' for every grid that calls these methods.
    ''' </summary>
    Shared LastRow, LastCol As Integer

#Region "  Anwesenheitsliste Zeile 188"

    ''' <summary>
    ''' Column layout: 0 running number, 1 surname, 2 first name, 3 hidden student number, 4 absent,
    ''' 5 excused, 6 and 7 absent-from and absent-to dates, 8 remark; data rows begin at
    ''' Schueler.intSchuelerTopRow.
    ''' </summary>
    Public Shared Sub GridFuellen(ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim boolFehlt, boolEntschuldigt As Boolean
        Dim intSchuelerNr As Integer = 0
        Dim intRow As Integer = 0

        Dim strFehltVon As String
        Dim strFehltBis As String
        Dim strNachname As String
        Dim strVorname As String
        Dim strIdent As String
        Dim strWeitereAngabe1 As String
        Dim strWeitereAngabe2 As String
        Dim strBemerkung As String

        ' Clearing both content and custom styles keeps rows or formatting from a previously shown
        ' lesson from surviving into this one.
        flgrAnwesenheitsliste.Clear()
        flgrAnwesenheitsliste.Styles.Clear()

        Dim strFilter As String
        strFilter = "NotenNr='0' AND Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde & "' AND Fach='" & modLehrerkalenderIni.strFachAktuelleStunde _
            & "' AND Datum >= '" & Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag) & "'"
        Dim drFehlt() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Select(strFilter)

        ' One grid row per matching NotenDaten row below the top rows, so a student with several
        ' matching rows appears several times; for example 25 matches with a top row index of 4
        ' give 29 rows.
        flgrAnwesenheitsliste.Rows.Count = drFehlt.Length + Schueler.intSchuelerTopRow
        flgrAnwesenheitsliste.Rows(2).Visible = False
        flgrAnwesenheitsliste.Rows(3).Visible = False
        If drFehlt.Length > 0 Then

            For indexRowCount As Integer = 0 To drFehlt.Length - 1
                intRow = indexRowCount + Schueler.intSchuelerTopRow
                ' The student number goes into hidden column 3 so each row still identifies its
                ' student after sorting.
                intSchuelerNr = drFehlt(indexRowCount).Item("schuelernummer")
                flgrAnwesenheitsliste(intRow, 3) = intSchuelerNr

                'schülername eintragen
                Schueler.Ident(intSchuelerNr, strNachname, strVorname, strIdent, strWeitereAngabe1, strWeitereAngabe2)

                flgrAnwesenheitsliste(intRow, 1) = strNachname
                flgrAnwesenheitsliste(intRow, 2) = strVorname

                ' Columns 4 to 8 are filled only when exactly one attendance record exists for
                ' this lesson; otherwise they stay empty.
                If SchuelerFehltLesen(flgrAnwesenheitsliste, flgrStundenplan, intSchuelerNr, boolFehlt, boolEntschuldigt, strFehltVon, strFehltBis, strBemerkung) Then
                    flgrAnwesenheitsliste(intRow, 4) = boolFehlt
                    flgrAnwesenheitsliste(intRow, 5) = boolEntschuldigt
                    ' Only parseable dates are written, so the single-space default from
                    ' SchuelerFehltLesen leaves the cell blank; the yyy pattern prints at least
                    ' three year digits, so a four-digit year appears in full.
                    If Not strFehltVon = Nothing And IsDate(strFehltVon) Then
                        flgrAnwesenheitsliste(intRow, 6) = CDate(strFehltVon).ToString("dd.MM.yyy")
                    End If
                    If Not strFehltBis = Nothing And IsDate(strFehltBis) Then
                        flgrAnwesenheitsliste(intRow, 7) = CDate(strFehltBis).ToString("dd.MM.yyy")
                    End If
                    flgrAnwesenheitsliste(intRow, 8) = strBemerkung
                End If
            Next

            ' Rows are sorted by surname before numbering.
            flgrAnwesenheitsliste.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 1)
            flgrAnwesenheitsliste.Sort(C1.Win.C1FlexGrid.SortFlags.None, 1)
            ' Numbering runs after the sort, so column 0 counts 1, 2, 3 in alphabetical order.
            For indexRowCount As Integer = 0 To flgrAnwesenheitsliste.Rows.Count - 1 - Schueler.intSchuelerTopRow
                intRow = indexRowCount + Schueler.intSchuelerTopRow
                flgrAnwesenheitsliste(intRow, 0) = indexRowCount + 1
            Next
            ' Both branches call Initialisierung, so an empty list still gets its headers and
            ' column widths.
            Initialisierung(flgrAnwesenheitsliste)
        Else
            Initialisierung(flgrAnwesenheitsliste)
        End If
    End Sub


    Public Shared Sub Initialisierung(ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid)
        Noten.RangeNr(flgrAnwesenheitsliste)

        flgrAnwesenheitsliste(0, 0) = " "
        flgrAnwesenheitsliste(0, 1) = "Name"
        flgrAnwesenheitsliste(0, 2) = "Vorname"
        flgrAnwesenheitsliste(0, 4) = "Fehlt"
        flgrAnwesenheitsliste(0, 5) = "Entsch."
        flgrAnwesenheitsliste(0, 6) = "Fehlt" & Environment.NewLine & "von"
        flgrAnwesenheitsliste(0, 7) = "Fehlt" & Environment.NewLine & "bis"
        flgrAnwesenheitsliste(0, 8) = "Bemerkung"

        ' Row 1 repeats the captions of row 0, so both fixed header rows carry the same text.
        flgrAnwesenheitsliste(1, 1) = flgrAnwesenheitsliste(0, 1)
        flgrAnwesenheitsliste(1, 2) = flgrAnwesenheitsliste(0, 2)
        flgrAnwesenheitsliste(1, 4) = flgrAnwesenheitsliste(0, 4)
        flgrAnwesenheitsliste(1, 5) = flgrAnwesenheitsliste(0, 5)
        flgrAnwesenheitsliste(1, 6) = flgrAnwesenheitsliste(0, 6)
        flgrAnwesenheitsliste(1, 7) = flgrAnwesenheitsliste(0, 7)
        flgrAnwesenheitsliste(1, 8) = flgrAnwesenheitsliste(0, 8)

        flgrAnwesenheitsliste.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Spill

        flgrAnwesenheitsliste.Cols(1).AllowMerging = True
        flgrAnwesenheitsliste.Cols(2).AllowMerging = True
        flgrAnwesenheitsliste.Cols(4).AllowMerging = True
        flgrAnwesenheitsliste.Cols(5).AllowMerging = True
        flgrAnwesenheitsliste.Cols(6).AllowMerging = True
        flgrAnwesenheitsliste.Cols(7).AllowMerging = True
        flgrAnwesenheitsliste.Cols(8).AllowMerging = True

        Dim rangeFlexgrid As C1.Win.C1FlexGrid.CellRange

        With flgrAnwesenheitsliste
            .Rows(0).Height = 17
            .Rows(1).Height = 18
            .Cols(0).Width = 36
            .Cols(1).Width = 110
            .Cols(2).Width = 90
            .Cols(3).Visible = False

            ' Lists with more than 22 rows shrink the Fehlt and Entsch. columns from 53 to 37
            ' wide.
            If flgrAnwesenheitsliste.Rows.Count > 22 Then
                .Cols(4).Width = 37
                .Cols(5).Width = 37
            Else
                .Cols(4).Width = 53
                .Cols(5).Width = 53
            End If
            .Cols(6).Width = 60
            .Cols(7).Width = 60
            .Cols(8).Width = 97
        End With

        ' Centres the header text in rows 0 and 1 across columns 1 to 8.
        rangeFlexgrid = flgrAnwesenheitsliste.GetCellRange(0, 1, 1, 8)
        rangeFlexgrid.StyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        flgrAnwesenheitsliste.Styles.Frozen.BackColor = Color.White
    End Sub

#End Region

#Region "  SchuelerFehltLesen Zeile 238"

    ''' <summary>
    ''' Returns True only for exactly one record matching student, class, subject, date and lesson.
    ''' The ByRef values are set only in that case, apart from the two dates, which start as " ", and
    ''' the note, which starts empty.
    ''' </summary>
    Public Shared Function SchuelerFehltLesen(ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSchuelernummer As Integer, ByRef boolFehlt As Boolean, ByRef boolEntschuldigt As Boolean, ByRef strFehltVon As String, ByRef strFehltBis As String, ByRef strBemerkung As String) As Boolean
        'prüfen, ob Schüler im Fehlt Datensatz vorhanden ist
        strFehltVon = " "
        strFehltBis = " "
        strBemerkung = Nothing
        Dim strFilter As String
        ' The lesson date comes from the timetable grid, while SchuelerFehltSchreiben keys on
        ' modLehrerkalenderIni.datAktuellertag; both must denote the same day for a written record
        ' to be found here again.
        Dim strDatum As Date = Verwaltung.Datum(flgrStundenplan, 0, 0)

        '### Alle Datensätze finden, die eine Änderung zuließen und sollten vom "sichtbaren" Bereich sortiert werden
        strFilter = "schuelernummer=" & intSchuelernummer & " AND Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde & "' AND Fach='" & modLehrerkalenderIni.strFachAktuelleStunde & "' AND Datum = '" _
            & strDatum & "' AND Stunde='" & Stunden.StundeNr(flgrStundenplan) & "'"
        Dim dr() As DataRow

        dr = modLehrerkalenderIni.dsLehrerkalender.Tables("AnwesenheitsDaten").Select(strFilter)

        ' Both no match and duplicate matches return False, so GridFuellen leaves that student's
        ' attendance cells empty.
        If dr.Length <= 0 Then
            Return False
        ElseIf dr.Length > 1 Then
            Return False
        Else
            boolFehlt = dr(0).Item("Fehlt")
            boolEntschuldigt = dr(0).Item("Entschuldigt")

            ' Each optional column is copied only when DataRowNotNull passes; otherwise the
            ' default set at the top of the function remains.
            If RaldeRix.DataRowNotNull(dr(0), "FehltVon", Nothing, Nothing, Nothing, Nothing) Then strFehltVon = dr(0).Item("FehltVon")
            If RaldeRix.DataRowNotNull(dr(0), "FehltBis", Nothing, Nothing, Nothing, Nothing) Then strFehltBis = dr(0).Item("FehltBis")
            If RaldeRix.DataRowNotNull(dr(0), "Bemerkung", Nothing, Nothing, Nothing, Nothing) Then strBemerkung = dr(0).Item("Bemerkung")
            Return True
        End If
    End Function

#End Region

#Region "  SchuelerFehltSchreiben Zeile 267"

    ''' <summary>
    ''' Writes one student's attendance for the current class, subject, day and lesson. Exactly one
    ''' match is overwritten in place, no match adds a fully keyed new row, and several matches
    ''' change nothing and return False. Changes stay in the in-memory DataTable.
    ''' </summary>
    Public Shared Function SchuelerFehltSchreiben(ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSchuelernummer As Integer, ByVal boolFehlt As Boolean, ByVal boolEntschuldigt As Boolean, ByVal strFehltVon As String, ByVal strFehltBis As String, ByVal strBemerkung As String) As Boolean
        Dim strFilter As String
        Dim drNeueZeile As DataRow
        Dim drAendung() As DataRow
        Dim intStunde As Integer = Stunden.StundeNr(flgrStundenplan)
        Dim boolSortiert As Boolean

        '### Alle Datensätze finden, die eine Änderung zuließen und sollten vom "sichtbaren" Bereich sortiert werden
        strFilter = "schuelernummer=" & intSchuelernummer & " AND Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde & "' AND Fach='" & _
        modLehrerkalenderIni.strFachAktuelleStunde & "' AND Datum = '" & modLehrerkalenderIni.datAktuellertag & "' AND Stunde='" & intStunde & "'"
        drAendung = modLehrerkalenderIni.dsLehrerkalender.Tables("AnwesenheitsDaten").Select(strFilter)

        If drAendung.Length < 0 Then
            boolSortiert = False
        ElseIf drAendung.Length > 1 Then
            boolSortiert = False
        ElseIf drAendung.Length = 1 Then
            drAendung(0).Item("Fehlt") = boolFehlt
            drAendung(0).Item("Entschuldigt") = boolEntschuldigt
            drAendung(0).Item("FehltVon") = strFehltVon
            drAendung(0).Item("FehltBis") = strFehltBis
            drAendung(0).Item("Bemerkung") = strBemerkung
            boolSortiert = True
        ElseIf drAendung.Length = 0 Then
            ' The new row gets every key field used by the filter above, so a later call for the
            ' same student and lesson finds and updates it instead of adding another row.
            drNeueZeile = modLehrerkalenderIni.dsLehrerkalender.Tables("AnwesenheitsDaten").NewRow
            drNeueZeile.Item("Datum") = modLehrerkalenderIni.datAktuellertag
            drNeueZeile.Item("Stunde") = intStunde
            drNeueZeile.Item("Fach") = modLehrerkalenderIni.strFachAktuelleStunde
            drNeueZeile.Item("Klasse") = modLehrerkalenderIni.strKlasseAktuelleStunde
            drNeueZeile.Item("schuelernummer") = intSchuelernummer
            drNeueZeile.Item("Fehlt") = boolFehlt
            drNeueZeile.Item("Entschuldigt") = boolEntschuldigt
            drNeueZeile.Item("FehltVon") = strFehltVon
            drNeueZeile.Item("FehltBis") = strFehltBis
            drNeueZeile.Item("Bemerkung") = strBemerkung
            modLehrerkalenderIni.dsLehrerkalender.Tables("AnwesenheitsDaten").Rows.Add(drNeueZeile)
            boolSortiert = True

        Else
        End If

        Return boolSortiert
    End Function

#End Region

#Region "  DatumFormat Zeile 309"

    ''' <summary>
    ''' Returns True and leaves Datum unchanged when it is Nothing or blank, and returns True after
    ''' rewriting it as dd.MM.yyy when IsDate accepts it. Otherwise it shows
    ''' Message.Anwesenheit.DatumFormat and returns False, clearing Datum only when that prompt does
    ''' not return True.
    ''' </summary>
    Public Shared Function DatumFormat(ByRef Datum As String) As Boolean

        If Datum = Nothing Then
        ElseIf RaldeRix.IsBlank(Datum) Then
        ElseIf IsDate(Datum) Then
            Datum = (CDate(Datum).ToString("dd.MM.yyy"))
        Else
            If Message.Anwesenheit.DatumFormat() = True Then
            Else
                Datum = Nothing
            End If
            Return False
        End If
        Return True
    End Function

#End Region

#Region "  LeaveCell Zeile 325"

    ''' <summary>
    ''' Stores the grid's current cell before the selection moves, for AfterLeaveCell to check
    ''' afterwards.
    ''' </summary>
    Public Shared Sub LeaveCell(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        'wird aufgerufen wenn eine neue Zeile selektoert wird

        LastRow = FlexGrid.Row
        LastCol = FlexGrid.Col
    End Sub

#End Region

#Region "  AfterLeaveCell Zeile 332"

    Public Shared Sub AfterLeaveCell(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        'wird aufgerufen wenn eine neue Zeile selektoert wird

        If LastCol = 6 Or LastCol = 7 Then    'aktuelle Zelle Datum
            ' VB copies a property passed ByRef back after the call, so the reformatted or cleared
            ' text lands in the cell just left. On False the selection returns to that cell and
            ' the grid regains focus, so the date can be corrected.
            If DatumFormat(FlexGrid(LastRow, LastCol)) = True Then
            Else
                FlexGrid.Select(LastRow, LastCol)
                FlexGrid.Select()
            End If
        Else
        End If
    End Sub

#End Region

#Region "  Fehltage Zeile 348"

    ''' <summary>
    ''' Builds a printable per-student absence list for the current class over the school year.
    ''' Columns 0 to 8 are fixed, and from column 9 each subject gets its own column, added as it
    ''' first appears.
    ''' </summary>
    Public Shared Sub FehltageZusammenstellung(ByVal FlexGridDruckListeAnwesenheit As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim intSpaltenstart As Integer = 9
        Dim RowStart As Integer = Schueler.intSchuelerTopRow - 0

        ' Resetting to the header rows and nine columns drops the subject columns of any earlier
        ' run, so subject columns always start at index 9.
        FlexGridDruckListeAnwesenheit.Rows.Count = Schueler.intSchuelerTopRow
        FlexGridDruckListeAnwesenheit.Cols.Count = intSpaltenstart
        FlexGridDruckListeAnwesenheit(0, 0) = "Nr."
        FlexGridDruckListeAnwesenheit(0, 1) = "Name"
        FlexGridDruckListeAnwesenheit(0, 2) = "Vorname"
        FlexGridDruckListeAnwesenheit(0, 3) = "Schülernummer"
        FlexGridDruckListeAnwesenheit(0, 4) = "Datum"
        FlexGridDruckListeAnwesenheit(0, 5) = "Zusammen"
        FlexGridDruckListeAnwesenheit(0, 6) = "Unentschuldigt"

        FlexGridDruckListeAnwesenheit(0, 7) = "Verspätung"
        FlexGridDruckListeAnwesenheit(0, 8) = "Unentschuldigt"

        Dim strFilter As String
        ' Only records with Fehlt True count here, in any subject, unlike the subject-bound filter
        ' in GridFuellen.
        strFilter = "Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde & "' AND Fehlt='True'" & _
                    " AND Datum >= '" & Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag) & "'"

        Dim drFehlt() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("AnwesenheitsDaten").Select(strFilter)

        If drFehlt.Length <= 0 Then

        Else
            Dim intZaehler As Integer
            Dim intRow As Integer
            Dim intSpalte As Integer
            Dim gefunden As Boolean
            Dim drvergleich As String
            Dim vorname, nachname As String
            For intZaehler = 0 To drFehlt.Length - 1
                gefunden = False
                ' This is a linear search on column 3. On a hit, Exit For leaves intRow on the
                ' found row, and the counting below uses it.
                For intRow = RowStart To FlexGridDruckListeAnwesenheit.Rows.Count - 1

                    drvergleich = FlexGridDruckListeAnwesenheit(intRow, 3)
                    If CStr(FlexGridDruckListeAnwesenheit(intRow, 3)) = CStr(drFehlt(intZaehler).Item("schuelernummer")) Then

                        gefunden = True
                        Exit For
                    End If
                Next
                If gefunden = False Then
                    ' A student not yet listed gets a new last row, whose number in column 0 is
                    ' one more than the row above.
                    FlexGridDruckListeAnwesenheit.Rows.Count = FlexGridDruckListeAnwesenheit.Rows.Count + 1
                    intRow = FlexGridDruckListeAnwesenheit.Rows.Count - 1

                    If RaldeRix.DataRowNotNull(drFehlt(intZaehler), "schuelernummer", Nothing, Nothing, Nothing, Nothing) Then

                        FlexGridDruckListeAnwesenheit(intRow, 3) = CStr(drFehlt(intZaehler).Item("schuelernummer"))
                        FlexGridDruckListeAnwesenheit(intRow, 0) = CInt(FlexGridDruckListeAnwesenheit(intRow - 1, 0)) + 1

                        'schülername eintragen
                        Schueler.Ident(FlexGridDruckListeAnwesenheit(intRow, 3), nachname, vorname)

                        FlexGridDruckListeAnwesenheit(intRow, 1) = nachname
                        FlexGridDruckListeAnwesenheit(intRow, 2) = vorname
                    End If
                End If
                gefunden = False

                ' Searches header row 0 for the record's subject; on a hit, intSpalte keeps the
                ' matching column.
                For intSpalte = intSpaltenstart To FlexGridDruckListeAnwesenheit.Cols.Count - 1
                    If CStr(FlexGridDruckListeAnwesenheit(0, intSpalte)) = CStr(drFehlt(intZaehler).Item("Fach")) Then
                        gefunden = True
                        Exit For
                    End If
                Next
                If gefunden = True Then
                    FlexGridDruckListeAnwesenheit(intRow, intSpalte) = CInt(FlexGridDruckListeAnwesenheit(intRow, intSpalte)) + 1
                Else
                    ' A subject not seen before gets a new column headed with its name, and this
                    ' record counts as 1 there.
                    FlexGridDruckListeAnwesenheit.Cols.Count = FlexGridDruckListeAnwesenheit.Cols.Count + 1
                    FlexGridDruckListeAnwesenheit(0, FlexGridDruckListeAnwesenheit.Cols.Count - 1) = CStr(drFehlt(intZaehler).Item("Fach"))
                    FlexGridDruckListeAnwesenheit(intRow, FlexGridDruckListeAnwesenheit.Cols.Count - 1) = 1
                End If
                ' For now, column 6 counts excused absences; the final loop turns it into the
                ' unexcused count.
                If drFehlt(intZaehler).Item("Entschuldigt") Then
                    FlexGridDruckListeAnwesenheit(intRow, 6) = CInt(FlexGridDruckListeAnwesenheit(intRow, 6)) + 1
                End If

                ' Column 4 collects every absence date of the student, joined with ";".
                If CStr(FlexGridDruckListeAnwesenheit(intRow, 4)) = Nothing Then
                    FlexGridDruckListeAnwesenheit(intRow, 4) = CStr(drFehlt(intZaehler).Item("Datum"))
                Else
                    FlexGridDruckListeAnwesenheit(intRow, 4) = CStr(FlexGridDruckListeAnwesenheit(intRow, 4)) & ";" & CStr(drFehlt(intZaehler).Item("Datum"))
                End If
            Next

            ' Column 5 becomes the sum of all subject columns, and column 6 becomes that total
            ' minus the excused count. For example, 3 in one subject and 2 in another with one
            ' excused give 5 and 4.
            For intRow = Schueler.intSchuelerTopRow To FlexGridDruckListeAnwesenheit.Rows.Count - 1
                For intSpalte = intSpaltenstart To FlexGridDruckListeAnwesenheit.Cols.Count - 1
                    FlexGridDruckListeAnwesenheit(intRow, 5) = CInt(FlexGridDruckListeAnwesenheit(intRow, 5)) + CInt(FlexGridDruckListeAnwesenheit(intRow, intSpalte))
                Next
                FlexGridDruckListeAnwesenheit(intRow, 6) = CInt(FlexGridDruckListeAnwesenheit(intRow, 5)) - CInt(FlexGridDruckListeAnwesenheit(intRow, 6))
            Next

            ' Printing happens only when at least one absence record matched.
            RaldeRix.c1FlexGridDrucken(FlexGridDruckListeAnwesenheit)
        End If

    End Sub

    ''' <summary>
    ''' Counts attendance records per student for the current class and subject in the school year
    ''' and writes the collected fields to the console.
    ''' </summary>
    Public Shared Sub FehltageZusammenstellung()
        Dim values(0 To 4, 0 To 59) As String
        ' The 5 by 60 array has length 300, and 300 / 5 gives 60 slots, one per record index.
        Dim intFeldFehltage As Integer = values.Length / 5
        Dim neuzeile As Integer
        Dim i As Integer

        Dim strFilter As String
        strFilter = "Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde & "' AND Fach='" & modLehrerkalenderIni.strFachAktuelleStunde & _
                   "' AND Datum >= '" & Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag) & "'"

        Dim drFehlt() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("AnwesenheitsDaten").Select(strFilter)
        If drFehlt.Length <= 0 Then

        Else
            Dim gefunden As Boolean
            For neuzeile = 0 To drFehlt.Length - 1
                gefunden = False
                ' When the record index reaches the slot count, the second dimension grows; ReDim
                ' Preserve may only resize the last dimension, which is why records are indexed
                ' there.
                If intFeldFehltage <= neuzeile Then
                    ReDim Preserve values(0 To 4, 0 To neuzeile)
                    intFeldFehltage = values.Length / 5
                End If
                ' Looks in earlier slots for the same student number, counting it as a hit only
                ' when the current record has Fehlt True.
                For i = 0 To neuzeile - 1
                    If CStr(drFehlt(neuzeile).Item("schuelernummer")) = values(3, i) Then
                        If CBool(drFehlt(neuzeile).Item("Fehlt")) Then
                            gefunden = True
                            Exit For
                        End If
                    End If
                Next

                If gefunden = True Then

                    ' On a hit, Exit For leaves i on the matching slot, whose count in row 4 goes
                    ' up by one.
                    values(4, i) = CStr(CInt(values(4, i)) + 1)

                Else
                    ' Without a hit, the completed loop leaves i equal to neuzeile, so a new entry
                    ' goes into the slot of its own record index; for example, record 7 with no
                    ' earlier match fills slot 7.
                    values(0, i) = CStr(drFehlt(neuzeile).Item("Datum"))
                    values(1, i) = CStr(drFehlt(neuzeile).Item("Fach"))
                    values(2, i) = CStr(drFehlt(neuzeile).Item("Klasse"))
                    values(3, i) = CStr(drFehlt(neuzeile).Item("schuelernummer"))
                    ' The starting count is the record's Fehlt flag as converted by
                    ' RaldeRix.BoolToInteger.
                    values(4, i) = CStr(RaldeRix.BoolToInteger(CBool(drFehlt(neuzeile).Item("Fehlt"))))
                End If
            Next

            ' Output always covers slots 0 to 59, five fields each, in slot order.
            For intzaehler2 As Integer = 0 To 59
                For intzaehler As Integer = 0 To 4
                    Console.WriteLine(values(intzaehler, intzaehler2))
                Next
            Next
        End If

    End Sub

#End Region

End Class
