''' <summary>
''' Builds and maintains a week timetable in a C1FlexGrid. Initialisierung lays out 23 rows (weekday
''' header, date row, then alternating supervision and lesson rows) and six day columns. GridFuellen
''' then writes each day's date, free-day label and lessons from the "Stunden" table of
''' dsLehrerkalender. StundeEintragen and the StundeFarbeEintragen overloads map a lesson number to
''' a cell, differently for grids named "flgrStundenplan" and "flgrSchultag", and give that cell its
''' own coloured style. The editing entry points (change, delete, insert, copy, new) work on
''' flgrSchultag when it is visible, otherwise on flgrStundenplan, and pass the data work to
''' Stunden; frmLoad shows the required call order.
''' </summary>
Public Class Schulwoche
    ''' <summary>
    ''' Fills row 1 with dates and each day column with free days and lessons for the Monday to
    ''' Saturday week around datScroll. intFlgrFocusRow and intFlgrFocusCol are ByRef. Focus moves
    ''' to the cell of datScroll's date only when the caller passes a row of 0; otherwise the
    ''' caller's position is kept. The grid's Row and Col are set to the result at the end.
    ''' </summary>
    Public Shared Sub GridFuellen(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datScroll As Date, ByRef intFlgrFocusRow As Integer, ByRef intFlgrFocusCol As Integer)

        'Wochentage + Datum in Zeile 1 eintragen
        Dim datMontag As Date
        Dim intRow, intCol As Integer

        ' Subtracting DayOfWeek (Sunday = 0) gives the Sunday on or before datScroll, so
        ' AddDays(intCol) for 1 to 6 yields Monday to Saturday. Example: a Wednesday (DayOfWeek 3)
        ' goes back three days to Sunday, and column 1 becomes the following Monday. A Sunday
        ' datScroll stays itself, so the following week is shown.
        datMontag = datScroll.AddDays(-datScroll.DayOfWeek)
        intRow = 1
        ' The column index equals the DayOfWeek of the date shown (Monday = 1 to Saturday = 6).
        ' StundeEintragen and FreieTageEintragen rely on this when they place entries by the
        ' date's DayOfWeek.
        For intCol = 1 To 6
            'Datum ----------------------------------------------------------------------- d.MM.yyy
            flgrStundenplan.Item(intRow, intCol) = datMontag.AddDays(intCol).ToString("d.MM.yyy")

            'Zelleninformation
            DatumRahmen.RowColPut(flgrStundenplan, datMontag.AddDays(intCol), intRow, datMontag.AddDays(intCol).DayOfWeek, 0, 0)
            ' Runs after the date cell is written, so free-day labels and lessons for this day
            ' land below it in the same column.
            JgSchulwocheStundeFuellen(flgrStundenplan, datMontag.AddDays(intCol), intCol)

            'Heute - --------------------------------------------- mit Strich markieren
            If datScroll = datMontag.AddDays(intCol) And intFlgrFocusRow = 0 Then
                ' Only the first match sets focus, because the row is no longer 0 afterwards. If
                ' datScroll is a Sunday, no column matches and the passed-in focus stays.
                intFlgrFocusRow = 1
                intFlgrFocusCol = intCol
            End If
        Next

        'Heute - -------------------------------------------------------------------- mit Strich markieren
        flgrStundenplan.Row = intFlgrFocusRow
        ' With a passed row of 0 and no matching date, the cursor stays in the header row.
        flgrStundenplan.Col = intFlgrFocusCol
    End Sub

    ''' <summary>
    ''' Writes one day. It first writes a free-day label into row 3 (the first lesson row), then
    ''' every lesson stored for datSchulwocheDatum.
    ''' </summary>
    Public Shared Sub JgSchulwocheStundeFuellen(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datSchulwocheDatum As Date, ByVal intDayOfWeek As Integer)
        Dim colFarbe As Color
        Dim blnStundeWiederholung() As Data.DataRow
        Dim ia, intStunde As Integer
        intStunde = 0

        'Freie Tage - ----------------------------------------------------------------------- nach unten versetzt
        FreieTageEintragen(flgrStundenplan, 3, datSchulwocheDatum.DayOfWeek, datSchulwocheDatum)
        '
        'Stunden - ---------------------------------------------------------------------------- nach unten versetzt
        Dim strWoche, strFach, strKlasse, strRaum As String
        ' Filter expression for DataTable.Select that compares the Datum column with the date
        ' written between # signs, the delimiter DataTable filters use for date literals.
        Dim strDatum As String = "Datum = " & datSchulwocheDatum.ToString("#M/d/yy#")
        ' The selected rows serve only as a count; the field values of each record are read again
        ' through JgStundenDatenSatz by position.
        blnStundeWiederholung = dsLehrerkalender.Tables("Stunden").Select(strDatum)

        If blnStundeWiederholung.Length > 0 Then 'Es gibt Stunden für diesen Schultag
            ' ia runs from 0 to count minus 1 and is used as the record index into Stunden.Daten
            ' for the same date.
            For ia = 0 To blnStundeWiederholung.Length - 1

                'Stundendatensatz auslesen
                '----------------------------------------------------------------------------------
                JgStundenDatenSatz(datSchulwocheDatum, ia, intStunde, strWoche, strFach, strKlasse, strRaum, colFarbe)

                'Stundeneintragung nach strWoche eintragen
                '----------------------------------------------------------------------------------
                If intStunde <= 10 Then
                    ' Lesson numbers up to 10 are full lessons: subject, class, room and week
                    ' marker go into the cell.
                    StundeEintragen(datSchulwocheDatum, flgrStundenplan, intStunde, strFach, strKlasse, strRaum, strWoche, colFarbe)

                ElseIf intStunde > 10 Then
                    ' Numbers above 10 pass only the room, in the subject slot, with class, room
                    ' and week set to Nothing. StundeEintragen therefore writes just the room text
                    ' followed by a line break.
                    StundeEintragen(datSchulwocheDatum, flgrStundenplan, intStunde, strRaum, Nothing, Nothing, Nothing, colFarbe)

                ElseIf intStunde <= 0 Or intStunde > 20 Then
                    MessageBox.Show("Fehler #0001# in der Datenbank, " & Environment.NewLine & Environment.NewLine & "bitte den Hersteller informieren.", "Lehrerkalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Fehler #0002# in der Datenbank: intStunde=, " & intStunde & Environment.NewLine & Environment.NewLine & "bitte den Hersteller informieren.", "Lehrerkalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Next ia
        End If
    End Sub

    ''' <summary>
    ''' Writes one lesson's text and colour into the grid; nothing is written on a day for which
    ''' FreieTage.FerienTag is True. The target cell depends on the grid's Name. In
    ''' "flgrStundenplan" the row comes from Stunden.StundenReihe and the column from the weekday.
    ''' In "flgrSchultag" the row is the grid's current row and the column comes from StundenReihe.
    ''' Any other name shows a message and then continues with row and column both 0.
    ''' </summary>
    Public Shared Sub StundeEintragen(ByVal datDatum As Date, ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intStunde As Integer, ByVal strFach As String, ByVal strKlasse As String, ByVal strRaum As String, ByVal strWoche As String, ByVal colFarbe As Color)
        Dim cstFarbe As C1.Win.C1FlexGrid.CellStyle
        Dim intStundeRow, intStundeCol As Integer
        Dim strStundeInhalt As String

        'Feiertag - ------------------------------------------------------------------------------------------ 2003
        If FreieTage.FerienTag(datDatum) Then Exit Sub

        If flgrFlexGrid.Name = "flgrStundenplan" Then
            ' StundenReihe turns the lesson number into a grid position: a row in flgrStundenplan,
            ' but a column in flgrSchultag, where the day view is laid out the other way round.
            intStundeRow = Stunden.StundenReihe(intStunde)
            intStundeCol = datDatum.DayOfWeek
        ElseIf flgrFlexGrid.Name = "flgrSchultag" Then 'Eine neue Zuweisung, wenn Row neu ist
            intStundeRow = flgrFlexGrid.Row
            intStundeCol = Stunden.StundenReihe(intStunde)
            'Verzicht auf die Fach-Info zu Gunsten der Raum-Info
            If intStundeRow = 2 Then
                ' In the day view, row 2 holds room entries. The room replaces the subject text
                ' and the column moves one to the right, the same +1 offset AufsichtEintragen
                ' uses.
                strFach = strRaum
                intStundeCol = intStundeCol + 1
            End If
        Else
            MessageBox.Show("Schulwoche.StundeEintragen, " & Environment.NewLine & Environment.NewLine & "Fehler #0045#", "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Feiertag - ------------------------------------------------------------------------------------------ 2003
        If FreieTage.Vorhanden(datDatum) And Stunden.AnDemTagVorhanden(datDatum) Then
            FreieTageMitStunden(flgrFlexGrid, datDatum, intStundeRow, intStundeCol, strFach, strKlasse)
            SchemaDarstellung.SetFlgrStyleDate(flgrFlexGrid, datDatum, intStundeRow, intStundeCol)
        Else
            If FreieTage.Vorhanden(datDatum) Then
                ' For a free day without lessons, all four parts are joined unconditionally. A
                ' Nothing part becomes an empty string, and the line breaks and space stay in
                ' place.
                flgrFlexGrid.Item(intStundeRow, intStundeCol) = strFach & Environment.NewLine & strKlasse & Environment.NewLine & strRaum & " " & strWoche
                SchemaDarstellung.SetFlgrStyleDate(flgrFlexGrid, datDatum, intStundeRow, intStundeCol)
            Else
                'Stundeinformationen in die Zelle eintragen
                If Not strFach Is Nothing Then strStundeInhalt = strStundeInhalt & strFach & Environment.NewLine
                ' In VB, comparing a String with Nothing by <> treats Nothing as "", so empty
                ' class, room or week strings are skipped too. The Is Nothing test above only
                ' skips a missing subject. Example from the room-only call: subject "R1" with the
                ' rest Nothing gives "R1" plus a line break.
                If strKlasse <> Nothing Then strStundeInhalt = strStundeInhalt & strKlasse & Environment.NewLine
                If strRaum <> Nothing Then strStundeInhalt = strStundeInhalt & strRaum
                ' The week marker follows the room on the same line after a space.
                ' StundeAktualisieren passes " " here, which is not empty, so the text ends with
                ' two spaces.
                If strWoche <> Nothing Then strStundeInhalt = strStundeInhalt & " " & strWoche
                flgrFlexGrid.Item(intStundeRow, intStundeCol) = strStundeInhalt
                '
                'Stundefarbe in die Zelle eintragen
                cstFarbe = flgrFlexGrid.Styles.Add("csStundenfarbe" & intStundeRow & intStundeCol & datDatum.Day & intStunde)
                cstFarbe.BackColor = colFarbe
                flgrFlexGrid.SetCellStyle(intStundeRow, intStundeCol, cstFarbe)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colour-only update of a lesson cell with a System.Drawing.Color; the cell text is left
    ''' unchanged. Placement follows StundeEintragen, but there is no holiday check here. In
    ''' flgrSchultag, a lesson number above 10 is forced to row 2.
    ''' </summary>
    Public Shared Sub StundeFarbeEintragen(ByVal datDatum As Date, ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intStunde As Integer, ByVal colFarbe As Color)
        Dim cstFarbe As C1.Win.C1FlexGrid.CellStyle
        Dim intStundeRow, intStundeCol As Integer

        If flgrFlexGrid.Name = "flgrStundenplan" Then
            intStundeRow = Stunden.StundenReihe(intStunde)
            intStundeCol = datDatum.DayOfWeek
        ElseIf flgrFlexGrid.Name = "flgrSchultag" Then 'Eine neue Zuweisung, wenn Row neu ist
            intStundeRow = flgrFlexGrid.Row
            intStundeCol = Stunden.StundenReihe(intStunde)
            ' Numbers above 10 are room entries, whose row in the day view is 2. The next line
            ' then shifts the column by one, as StundeEintragen does.
            If intStunde > 10 Then intStundeRow = 2
            If intStundeRow = 2 Then intStundeCol = intStundeCol + 1
        Else
            MessageBox.Show("Schulwoche.StundeFarbeEintragen, " & Environment.NewLine & Environment.NewLine & "Fehler #0045#", "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Stundefarbe in die Zelle eintragen
        cstFarbe = flgrFlexGrid.Styles.Add("csStundenfarbe" & intStundeRow & intStundeCol & datDatum.Day & intStunde)
        cstFarbe.BackColor = colFarbe
        flgrFlexGrid.SetCellStyle(intStundeRow, intStundeCol, cstFarbe)
    End Sub

    ''' <summary>
    ''' Same as the Color overload, except the colour arrives as an integer and
    ''' SchemaDarstellung.Farbe turns it into a Color. This overload uses the current row as it is,
    ''' without forcing row 2 for numbers above 10.
    ''' </summary>
    Public Shared Sub StundeFarbeEintragen(ByVal datDatum As Date, ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intStunde As Integer, ByVal colFarbe As Integer)
        Dim cstFarbe As C1.Win.C1FlexGrid.CellStyle
        Dim intStundeRow, intStundeCol As Integer

        If flgrFlexGrid.Name = "flgrStundenplan" Then
            intStundeRow = Stunden.StundenReihe(intStunde)
            intStundeCol = datDatum.DayOfWeek
        ElseIf flgrFlexGrid.Name = "flgrSchultag" Then 'Eine neue Zuweisung, wenn Row neu ist
            intStundeRow = flgrFlexGrid.Row
            intStundeCol = Stunden.StundenReihe(intStunde)
            If intStundeRow = 2 Then intStundeCol = intStundeCol + 1
        Else
            MessageBox.Show("Schulwoche.StundeFarbeEintragen, " & Environment.NewLine & Environment.NewLine & "Fehler #0045#", "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Stundefarbe in die Zelle eintragen
        cstFarbe = flgrFlexGrid.Styles.Add("csStundenfarbe" & intStundeRow & intStundeCol & datDatum.Day & intStunde)
        cstFarbe.BackColor = SchemaDarstellung.Farbe(colFarbe)
        flgrFlexGrid.SetCellStyle(intStundeRow, intStundeCol, cstFarbe)
    End Sub

    ''' <summary>
    ''' Clears a lesson cell: the text is set to Nothing and the cell's named style gets a white
    ''' background. Holidays are skipped first, as in StundeEintragen, and the cell position is
    ''' found the same way.
    ''' </summary>
    Public Shared Sub StundeFarbeEintragen(ByVal datDatum As Date, ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intStunde As Integer)
        Dim cstFarbe As C1.Win.C1FlexGrid.CellStyle
        Dim intStundeRow, intStundeCol As Integer

        'Feiertag - ------------------------------------------------------------------------------------------ 2003
        If FreieTage.FerienTag(datDatum) Then Exit Sub

        If flgrFlexGrid.Name = "flgrStundenplan" Then
            intStundeRow = Stunden.StundenReihe(intStunde)
            intStundeCol = datDatum.DayOfWeek
        ElseIf flgrFlexGrid.Name = "flgrSchultag" Then 'Eine neue Zuweisung, wenn Row neu ist
            intStundeRow = flgrFlexGrid.Row
            intStundeCol = Stunden.StundenReihe(intStunde)
            If intStundeRow = 2 Then intStundeCol = intStundeCol + 1
        Else
            MessageBox.Show("Schulwoche.StundeEintragen, " & Environment.NewLine & Environment.NewLine & "Fehler #0045#", "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Zelle leeren und Stundefarbe zurücksetzen
        flgrFlexGrid.Item(intStundeRow, intStundeCol) = Nothing
        ' The style name is built exactly as in StundeEintragen for this cell, date and lesson
        ' number.
        cstFarbe = flgrFlexGrid.Styles.Add("csStundenfarbe" & intStundeRow & intStundeCol & datDatum.Day & intStunde)
        cstFarbe.BackColor = Color.White
        flgrFlexGrid.SetCellStyle(intStundeRow, intStundeCol, cstFarbe)
    End Sub

    ''' <summary>
    ''' Writes a room entry into row 2 of a day view, one column right of the lesson column from
    ''' StundenReihe, and colours it. The style name is built from room and lesson number only, so
    ''' two calls with the same room and lesson produce the same style name.
    ''' </summary>
    Public Shared Sub AufsichtEintragen(ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intStunde As Integer, ByVal strRaum As String, ByVal colFarbe As Color)
        flgrFlexGrid.Item(2, Stunden.StundenReihe(intStunde) + 1) = strRaum

        Dim cstFarbe As C1.Win.C1FlexGrid.CellStyle = flgrFlexGrid.Styles.Add("csStundenfarbe" & strRaum & intStunde)
        cstFarbe.BackColor = colFarbe
        flgrFlexGrid.SetCellStyle(2, Stunden.StundenReihe(intStunde) + 1, cstFarbe)
    End Sub

    ''' <summary>
    ''' Saves an edited lesson and then redraws it. Date, lesson number and colour are taken from
    ''' the grid's current selection and plan. Stunden.Speichern stores them together with the combo
    ''' texts and the weekly flag. Only then does StundeEintragen write the cell, so the display
    ''' matches what was stored.
    ''' </summary>
    Public Shared Sub StundeAktualisieren(ByVal flgC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cboFachText As String, ByVal cboKlasseText As String, ByVal cboRaumText As String, ByVal boolStundeWoechentlich As Boolean, ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox)
        Dim colFarbe As Color
        Dim datDatum As Date = Verwaltung.Datum(flgC1FlexGrid, 0, 0)
        Dim intStunde As Integer = Stunden.StundeNr(flgC1FlexGrid)

        colFarbe = Stunden.Farbe.VonPlanHollen(flgC1FlexGrid)

        Stunden.Speichern(datDatum, intStunde, HyperLink4, colFarbe, cboFachText, cboKlasseText, cboRaumText, boolStundeWoechentlich)

        StundeEintragen(datDatum, flgC1FlexGrid, intStunde, cboFachText, cboKlasseText, cboRaumText, " ", colFarbe)
    End Sub

    ''' <summary>
    ''' Lesson rows are the odd rows 3 to 21 set up by Initialisierung: ten lessons, from row 3 for
    ''' lesson 1 to row 21 for lesson 10.
    ''' </summary>
    Public Shared Function JgSchulwocheUnterricht(ByVal flgrStundenplanRow As Integer) As Boolean
        If flgrStundenplanRow = 3 Or _
           flgrStundenplanRow = 5 Or _
           flgrStundenplanRow = 7 Or _
           flgrStundenplanRow = 9 Or _
           flgrStundenplanRow = 11 Or _
           flgrStundenplanRow = 13 Or _
           flgrStundenplanRow = 15 Or _
           flgrStundenplanRow = 17 Or _
           flgrStundenplanRow = 19 Or _
           flgrStundenplanRow = 21 _
              Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Supervision rows are the even rows 2 to 22; 2 to 20 each sit just above a lesson row, and 22
    ''' follows the last one. Rows 0 and 1 (weekdays and dates) belong to neither group.
    ''' </summary>
    Public Shared Function JgSchulwocheAufsicht(ByVal flgrStundenplanRow As Integer) As Boolean
        If flgrStundenplanRow = 2 Or _
           flgrStundenplanRow = 4 Or _
           flgrStundenplanRow = 6 Or _
           flgrStundenplanRow = 8 Or _
           flgrStundenplanRow = 10 Or _
           flgrStundenplanRow = 12 Or _
           flgrStundenplanRow = 14 Or _
           flgrStundenplanRow = 16 Or _
           flgrStundenplanRow = 18 Or _
           flgrStundenplanRow = 20 Or _
           flgrStundenplanRow = 22 _
              Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the empty week layout: 23 rows and 7 columns, fonts per row type, widths and
    ''' heights, weekday names in row 0, lesson numbers in column 0, and a white style on every
    ''' content cell. It clears the grid, so it must run before GridFuellen, as frmLoad does.
    ''' </summary>
    Public Shared Sub Initialisierung(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim csAufsichtfont, csDummy, cstDatumsfont As C1.Win.C1FlexGrid.CellStyle
        Dim Zeile As Integer = 0
        Dim Spalte As Integer = 0

        Dim jgIntAufsichtszeile, jgIntSpaltenbreite As Integer
        Dim jgIntZeilenhoehe As Integer = 43
        jgIntAufsichtszeile = 15
        jgIntSpaltenbreite = 0

        ' Created before Clear and applied at the end to rows 2 to 22 of the day columns. This
        ' gives every content cell a plain white background before any lesson is coloured.
        csDummy = flgrStundenplan.Styles.Add("csStundenfarbeHighlightBorderColor") : csDummy.BackColor = Color.White
        flgrStundenplan.Clear()
        flgrStundenplan.Rows.Count = 23
        flgrStundenplan.Cols.Count = 7
        'Fontstyles in cs-Feldern zwischenspeichern
        cstDatumsfont = flgrStundenplan.Styles.Add("Datumsfont") : cstDatumsfont.Font = New Font("Arial", 10, FontStyle.Regular)
        Dim csStundenfont As C1.Win.C1FlexGrid.CellStyle = flgrStundenplan.Styles.Add("Stundenfont") : csStundenfont.Font = New Font("Arial", 8, FontStyle.Regular)
        csAufsichtfont = flgrStundenplan.Styles.Add("Aufsichtfont") : csAufsichtfont.Font = New Font("Arial", 7, FontStyle.Regular)
        Dim csWochentagfont As C1.Win.C1FlexGrid.CellStyle = flgrStundenplan.Styles.Add("Wochentagfont") : csWochentagfont.Font = New Font("Arial", 9, FontStyle.Regular)
        '
        If WocheMitSamstag() = True Then
            ' Six columns of 105 and five of 126 both total 630, so the day area keeps its width
            ' with or without Saturday. All six columns receive the chosen width either way.
            jgIntSpaltenbreite = 105
        Else
            jgIntSpaltenbreite = 126
        End If
        '
        With flgrStundenplan
            'Wochentagfont - ----------------------------------------------------------------------- Wochentage
            .Rows(0).Style = csWochentagfont
            .Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
            '
            'Datumsfont - ------------------------------------------------------------------------------ Datum
            .Rows(1).Style = cstDatumsfont
            '
            'Freie-Spalte, eine Zeile - ------------------------------------------------ Spalte: Stundennummer
            .Cols(0).Width = 36
            '
            'Spaltenbreite der Wochentage
            For Zeile = 1 To 6
                .Cols(Zeile).Width = jgIntSpaltenbreite
            Next Zeile
            .Rows(0).Height = 17 : .Rows(1).Height = 16
            '
            For Zeile = 3 To flgrStundenplan.Rows.Count - 1 Step 2
                .Rows(Zeile - 1).Style = .Styles("Aufsichtfont")
                .Rows(Zeile).Style = .Styles("Stundenfont")
                .Rows(Zeile - 1).Height = jgIntAufsichtszeile
                .Rows(Zeile).Height = jgIntZeilenhoehe
            Next Zeile
        End With
        '
        'Wochentageinteilung
        flgrStundenplan.Item(0, 1) = "Montag"
        flgrStundenplan.Item(0, 2) = "Dienstag"
        flgrStundenplan.Item(0, 3) = "Mittwoch"
        flgrStundenplan.Item(0, 4) = "Donnerstag"
        flgrStundenplan.Item(0, 5) = "Freitag"
        flgrStundenplan.Item(0, 6) = "Samstag"

        'Stundennummern
        For Zeile = 3 To flgrStundenplan.Rows.Count - 1 Step 2
            ' (Zeile - 1) / 2 gives the lesson number: row 3 gives 1 and row 21 gives 10. The same
            ' label is copied to the supervision row above, so column 0 has equal neighbouring
            ' cells.
            flgrStundenplan.Item(Zeile, 0) = (Zeile - 1) / 2 & "." : flgrStundenplan.Item((Zeile) - 1, 0) = flgrStundenplan.Item(Zeile, 0)
        Next Zeile
        flgrStundenplan.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll
        ' With merging restricted but allowed in column 0, the equal labels of a supervision row
        ' and its lesson row can merge into one number cell.
        flgrStundenplan.Cols(0).AllowMerging = True
        For Zeile = 2 To flgrStundenplan.Rows.Count - 1
            For Spalte = 1 To 6
                flgrStundenplan.SetCellStyle(Zeile, Spalte, csDummy)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes a short free-day label into the given cell, but only when no lessons exist on that
    ''' date; the date style is applied either way. FreieTage.Vorhanden fills strBeschriftung by
    ''' reference. A "Ferien:" or "Feiertag:" prefix is removed before FreieTage.FeiertageNamen
    ''' reworks the text.
    ''' </summary>
    Public Shared Sub FreieTageEintragen(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intRow As Integer, ByVal intCol As Integer, ByVal datSchulwocheDatum As Date)
        Dim strBeschriftung As String = Nothing
        If Not Stunden.AnDemTagVorhanden(datSchulwocheDatum) Then
            'strBeschriftung wird von FreieTage.Vorhanden als Referenz gefüllt
            FreieTage.Vorhanden(datSchulwocheDatum, strBeschriftung)

            '--------------------------------------------------------------- Feiertage werden in der Schulwoche nur stichwortartig angezeigt
            If strBeschriftung <> Nothing Then
                ' The <> Nothing test above also skips an empty string, so IndexOf only runs on
                ' real text.
                If strBeschriftung.IndexOf("Ferien:") >= 0 Then
                    ' Remove takes out the seven characters of "Ferien:" wherever they are found,
                    ' so "Ferien:Herbst" becomes "Herbst" before FeiertageNamen. The "Feiertag:"
                    ' check below runs on this result and removes nine characters.
                    strBeschriftung = FreieTage.FeiertageNamen(strBeschriftung.Remove(strBeschriftung.IndexOf("Ferien:"), 7))
                End If
                If strBeschriftung.IndexOf("Feiertag:") >= 0 Then
                    strBeschriftung = FreieTage.FeiertageNamen(strBeschriftung.Remove(strBeschriftung.IndexOf("Feiertag:"), 9))
                End If
            End If

            ' When no label was found, strBeschriftung is still Nothing, which clears the cell.
            flgrStundenplan.Item(intRow, intCol) = strBeschriftung
        End If
        SchemaDarstellung.SetFlgrStyleDate(flgrStundenplan, datSchulwocheDatum, intRow, intCol)
    End Sub

    ''' <summary>
    ''' Used for a free day that also has lessons. The lesson cell shows subject, class and the
    ''' teacher's absence reason, checked in the order Krankheit, Weiterbildung, Klassenfahrt, so
    ''' the first that applies wins. If none applies, the cell text stays unchanged; the date style
    ''' is applied in every case.
    ''' </summary>
    Public Shared Sub FreieTageMitStunden(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datDatum As Date, ByVal intStundenReihe As Integer, ByVal intDayOfWeek As Integer, ByVal strFach As String, ByVal strKlasse As String)
        If FreieTage.LehrerFreierTagAbfrage(datDatum, "Krankheit") = True Then
            flgrStundenplan.Item(intStundenReihe, intDayOfWeek) = strFach & Environment.NewLine & strKlasse & Environment.NewLine & "Krankheit"
        ElseIf FreieTage.LehrerFreierTagAbfrage(datDatum, "Weiterbildung") = True Then
            flgrStundenplan.Item(intStundenReihe, intDayOfWeek) = strFach & Environment.NewLine & strKlasse & Environment.NewLine & "Weiterbildung"
        ElseIf FreieTage.LehrerFreierTagAbfrage(datDatum, "Klassenfahrt") = True Then
            flgrStundenplan.Item(intStundenReihe, intDayOfWeek) = strFach & Environment.NewLine & strKlasse & Environment.NewLine & "Klassenfahrt"
        End If
        SchemaDarstellung.SetFlgrStyleDate(flgrStundenplan, datDatum, intStundenReihe, intDayOfWeek)
    End Sub

    ''' <summary>
    ''' Reads one lesson record for a date into the ByRef outputs. Stunden.access loads the date
    ''' first, then each field is read by record index from Stunden.Daten. The index must be below
    ''' the number of records for that date. Stunde and Farbe go through CInt, so a non-numeric
    ''' value throws. Farbe is stored as an OLE colour and turned back with ColorTranslator.FromOle.
    ''' </summary>
    Public Shared Sub JgStundenDatenSatz(ByVal datWochentagDatum As Date, ByVal intStundenDatensatzNr As Integer, ByRef intStunde As Integer, ByRef strWoche As String, ByRef strFach As String, ByRef strKlasse As String, ByRef strRaum As String, ByRef colFarbe As Color)
        Stunden.access(datWochentagDatum)
        strFach = Stunden.Daten.lesen("Fach", intStundenDatensatzNr)
        strKlasse = Stunden.Daten.lesen("Klasse", intStundenDatensatzNr)
        strRaum = Stunden.Daten.lesen("Raum", intStundenDatensatzNr)
        strWoche = Stunden.Daten.lesen("Woche", intStundenDatensatzNr)
        intStunde = CInt(Stunden.Daten.lesen("Stunde", intStundenDatensatzNr))
        colFarbe = ColorTranslator.FromOle(CInt(Stunden.Daten.lesen("Farbe", intStundenDatensatzNr)))
    End Sub

    ''' <summary>
    ''' Reads the mitSamstag flag from the first row of the "Rozpoznawcza" table. An empty table
    ''' makes dataRow(0) throw, and a DBNull value makes CBool throw.
    ''' </summary>
    Public Shared Function WocheMitSamstag() As Boolean
        Dim dataRow As Data.DataRow() = dsLehrerkalender.Tables("Rozpoznawcza").Select()
        Return CBool(dataRow(0).Item("mitSamstag"))
    End Function

    ''' <summary>
    ''' Loads the selected cell's lesson into the combo boxes for editing. The day view wins when
    ''' visible, otherwise the week grid; one of the two must be visible, or flgrMov stays Nothing.
    ''' The cell text is split at line breaks, and a write-protected lesson stops here. Otherwise
    ''' the cell's background colour is appended as the last item, the combos are filled, and
    ''' Stunden.Zelle.ZelleComboBox takes over.
    ''' </summary>
    Public Shared Sub StundeAendern(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cboFach As System.Windows.Forms.ComboBox, ByVal cboKlasse As System.Windows.Forms.ComboBox, ByVal cboRaum As System.Windows.Forms.ComboBox, ByVal cboFarbe As System.Windows.Forms.ComboBox, ByVal cb1Fach As System.Windows.Forms.ComboBox, ByVal cb1Klasse As System.Windows.Forms.ComboBox, ByVal cb1Raum As System.Windows.Forms.ComboBox, ByVal cb1Farbe As System.Windows.Forms.ComboBox)
        Dim arrayItem As New ArrayList

        '
        Dim jgCbo1, jgCbo4, jgCbo2, jgCbo3 As ComboBox
        '
        Dim flgrMov As C1.Win.C1FlexGrid.C1FlexGrid

        If flgrSchultag.Visible = True Then         'Min. eine Stunde anzeigen
            flgrMov = flgrSchultag
            jgCbo1 = cboFach : jgCbo2 = cboKlasse : jgCbo3 = cboRaum : jgCbo4 = cboFarbe
        ElseIf flgrStundenplan.Visible = True Then   'Erweiterte Klappdarstellung
            flgrMov = flgrStundenplan
            jgCbo1 = cb1Fach : jgCbo2 = cb1Klasse : jgCbo3 = cb1Raum : jgCbo4 = cb1Farbe
        End If
        '
        'Zelleninhalt analysieren und in die Comboboxen eintragen -----------------------------------------------------------------
        RaldeRix.TextMitNewLineHollen(CStr(flgrMov.Item(flgrMov.Row, flgrMov.Col)), arrayItem)

        'Abfrage ob Stunde geschützt ---------------------------------------------------------------------------------------------
        If Verwaltung.Schreibschutz(flgrMov) = True Then Exit Sub

        'Die FarbenDarstellung abfragen ------------------------------------------------------------------------------------------
        arrayItem.Add(ColorTranslator.ToWin32(flgrMov.GetCellStyle(flgrMov.Row, flgrMov.Col).BackColor))

        ' After the colour is appended the list always holds at least one item. This branch
        ' therefore needs three text lines (subject, class, room), with the colour at index 3.
        If arrayItem.Count > 3 Then   '(Fach, Klasse, Raum, Farbe) Dieses Vorgehen funktioniert auch für die Aufsichten
            jgCbo1.Text = CStr(arrayItem(0)) : jgCbo2.Text = CStr(arrayItem(1)) : jgCbo3.Text = CStr(arrayItem(2))
            jgCbo4.BackColor = ColorTranslator.FromOle(CInt(arrayItem(3)))
        ElseIf arrayItem.Count > 0 Then
            '---------------------------------- Wenn die Raumdarstellung - Aufsicht gewählt ist, darf es keinen Eintrag in der Klasse geben, 
            'sonst wirft es alle Werte des Raum durcheinander. Darum wird die Klasse per Nothing abgemeldet, weil die Raumarbeit wichtiger ist.
            jgCbo1 = Nothing : jgCbo2 = Nothing
            ' Fewer than three text lines are read as a room entry: the first line goes to the
            ' room combo and the colour follows at index 1. Example: cell "R1" gives ["R1",
            ' colour]. Setting jgCbo1 and jgCbo2 to Nothing only changes the local variables, so
            ' ZelleComboBox receives Nothing for subject and class.
            jgCbo3.Text = CStr(arrayItem(0))
            jgCbo4.BackColor = ColorTranslator.FromOle(CInt(arrayItem(1)))
        End If
        ' The colour combo shows the caption "Farbe", while its BackColor carries the actual cell
        ' colour.
        jgCbo4.Text = "Farbe"
        '
        Stunden.Zelle.ZelleComboBox(flgrMov, jgCbo1, jgCbo2, jgCbo3, jgCbo4)
    End Sub

    ''' <summary>
    ''' Deletes the selected lesson after a write-protect check and a Yes answer in the confirmation
    ''' dialog; the day view is used when visible, otherwise the week grid. Date and lesson number
    ''' come from the grid's selection, and the weekly flag is passed through to Stunden.Loeschen.
    ''' </summary>
    Public Shared Sub StundeLoeschen(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal boolStundeWoechentlich As Boolean)
        Dim flgrStundeLoeschen As C1.Win.C1FlexGrid.C1FlexGrid
        If flgrSchultag.Visible = True Then
            flgrStundeLoeschen = flgrSchultag
        ElseIf flgrStundenplan.Visible = True Then '---------------------------------------------------------- erweiterter Stundenplan
            flgrStundeLoeschen = flgrStundenplan
        End If

        If Verwaltung.Schreibschutz(flgrStundeLoeschen) = True Then Exit Sub
        Dim resDialogAntwort As DialogResult = Message.Schulwoche.StundeLoeschen()
        If resDialogAntwort = DialogResult.Yes Then
            Stunden.Loeschen(flgrStundeLoeschen, Verwaltung.Datum(flgrStundeLoeschen, 0, 0), Stunden.StundeNr(flgrStundeLoeschen), boolStundeWoechentlich)
        End If
    End Sub

    ''' <summary>
    ''' Inserts a lesson at the selected position of the visible grid (day view first). It hands the
    ''' grid, link box, lesson number and weekly flag to Stunden.Einfuegen.
    ''' </summary>
    Public Shared Sub StundeEinfuegen(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal boolStundeWoechentlich As Boolean, ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox)
        Dim flgrStundeEinfuegen As C1.Win.C1FlexGrid.C1FlexGrid
        If flgrSchultag.Visible = True Then
            flgrStundeEinfuegen = flgrSchultag
        ElseIf flgrStundenplan.Visible = True Then '---------------------------------------------------------- erweiterter Stundenplan
            flgrStundeEinfuegen = flgrStundenplan
        End If
        Stunden.Einfuegen(flgrStundeEinfuegen, HyperLink4, Stunden.StundeNr(flgrStundeEinfuegen), 0, boolStundeWoechentlich)
    End Sub

    ''' <summary>
    ''' Copies the selected lesson of the visible grid, day view first, through Stunden.kopieren.
    ''' </summary>
    Public Shared Sub StundeKopieren(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim flgrStundeKopieren As C1.Win.C1FlexGrid.C1FlexGrid
        If flgrSchultag.Visible = True Then
            flgrStundeKopieren = flgrSchultag
        ElseIf flgrStundenplan.Visible = True Then    'Die Erweiterte Klappdarstellung eine Gesamtstunde
            flgrStundeKopieren = flgrStundenplan
        End If
        '
        Stunden.kopieren(flgrStundeKopieren)
    End Sub

    ''' <summary>
    ''' Prepares the combo boxes for entering a new lesson. After the same grid choice and
    ''' write-protect check as StundeAendern, the combos show prompt texts and a white colour.
    ''' Stunden.Zelle.ZelleComboBox then links them to the selected cell.
    ''' </summary>
    Public Shared Sub StundeNeu(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cboFach As System.Windows.Forms.ComboBox, ByVal cboKlasse As System.Windows.Forms.ComboBox, ByVal cboRaum As System.Windows.Forms.ComboBox, ByVal cboFarbe As System.Windows.Forms.ComboBox, ByVal cb1Fach As System.Windows.Forms.ComboBox, ByVal cb1Klasse As System.Windows.Forms.ComboBox, ByVal cb1Raum As System.Windows.Forms.ComboBox, ByVal cb1Farbe As System.Windows.Forms.ComboBox, ByVal boolStundeWoechentlich As Boolean)
        'jgComboBoxen definieren -------------------------------------------------------------------------------------------------
        Dim jgCbo1, jgCbo4, jgCbo2, jgCbo3 As ComboBox
        '
        Dim flgrMov As C1.Win.C1FlexGrid.C1FlexGrid

        If flgrSchultag.Visible = True Then         'Min. eine Stunde anzeigen
            flgrMov = flgrSchultag
            jgCbo1 = cboFach : jgCbo2 = cboKlasse : jgCbo3 = cboRaum : jgCbo4 = cboFarbe
        ElseIf flgrStundenplan.Visible = True Then   'Erweiterte Klappdarstellung
            flgrMov = flgrStundenplan
            jgCbo1 = cb1Fach : jgCbo2 = cb1Klasse : jgCbo3 = cb1Raum : jgCbo4 = cb1Farbe
        End If
        '
        'Abfrage ob Stunde geschützt ---------------------------------------------------------------------------------------------
        If Verwaltung.Schreibschutz(flgrMov) = True Then Exit Sub

        '-------------------------------------------------------------------------------- Aus der Wochenuebersicht aufrufen
        If Not jgCbo1 Is Nothing Then jgCbo1.Text = "Fach auswählen"
        If Not jgCbo1 Is Nothing Then jgCbo2.Text = "Klasse auswählen"
        jgCbo3.Text = "Raum auswählen" : jgCbo4.Text = "Farbe auswählen"
        jgCbo4.BackColor = Color.White
        '
        'Konstellation Aufrufen
        Stunden.Zelle.ZelleComboBox(flgrMov, jgCbo1, jgCbo2, jgCbo3, jgCbo4)
    End Sub

    ''' <summary>
    ''' Adjusts focus colour and highlighting on a mouse press, only when boolGrauBeforeMouseDown is
    ''' True. Clicking an empty cell, or any cell in the header row or column, moves the cursor to
    ''' (0,0) and turns highlighting off. Clicking a filled content cell highlights it permanently
    ''' on white.
    ''' </summary>
    Public Sub JgxxxFlgrHighLightSchulwoche(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal boolGrauBeforeMouseDown As Boolean)
        If boolGrauBeforeMouseDown = True Then
            If CStr(flgrStundenplan.Item(flgrStundenplan.MouseRow, flgrStundenplan.MouseCol)) = Nothing Then
                'Wenn eine Grenzlinie ist dann nicht grau focussieren
                flgrStundenplan.Row = 0 : flgrStundenplan.Col = 0
                flgrStundenplan.Styles.Focus.BackColor = Color.White
                flgrStundenplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
            ElseIf flgrStundenplan.MouseRow = 0 Or flgrStundenplan.MouseCol = 0 Then
                flgrStundenplan.Row = 0 : flgrStundenplan.Col = 0
                flgrStundenplan.Styles.Focus.BackColor = Color.White
                flgrStundenplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
            ElseIf flgrStundenplan.MouseCol = 0 Or flgrStundenplan.MouseRow = 0 Then
                flgrStundenplan.Styles.Focus.BackColor = Color.FromKnownColor(KnownColor.Control)
                flgrStundenplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
            Else
                flgrStundenplan.Styles.Focus.BackColor = Color.White
                flgrStundenplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the year plan form without waiting for it. When a day column is selected, its date
    ''' becomes datAktuellertag. The current column and row are returned through the ByRef arguments
    ''' so the week view can restore its focus.
    ''' </summary>
    Public Sub JgJahresplanAufrufen(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByRef intFlgrFocusSpalte As Integer, ByRef intFlgrFocusZeile As Integer)
        Dim frmJahresplanDarstellung As Form = New frmJahresplan
        If flgrStundenplan.Col > 0 Then datAktuellertag = Verwaltung.Datum(flgrStundenplan, 0, 0)
        intFlgrFocusSpalte = flgrStundenplan.Col : intFlgrFocusZeile = flgrStundenplan.Row
        frmJahresplanDarstellung.Show()
    End Sub

    ''' <summary>
    ''' Shows the context menu that fits the selected row: lesson rows get cmnuStunde, supervision
    ''' rows get cmnuFlgridAufsicht, and rows 0 and 1 get none. The menu is then switched to its
    ''' create or existing entries depending on whether the cell is empty.
    ''' </summary>
    Public Shared Sub JgCmnu(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmnuStunde As System.Windows.Forms.ContextMenu, ByVal cmnuFlgridAufsicht As System.Windows.Forms.ContextMenu)
        If Schulwoche.JgSchulwocheUnterricht(flgrStundenplan.Row) Then
            FlexGridCmnu.MenuAnzeigen(flgrStundenplan, cmnuStunde)
            ' GetDataDisplay gives the formatted cell text, so an empty display leads to the
            ' create entries. The second test reads the raw value instead, and a cell that passes
            ' neither test leaves the menu entries unchanged.
            If flgrStundenplan.GetDataDisplay(flgrStundenplan.Row, flgrStundenplan.Col) = "" Then
                FlexGridCmnu.Stunde.Erstellen()
            ElseIf CStr(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col)) <> "" Then
                FlexGridCmnu.Stunde.Vorhanden()
            End If
        ElseIf Schulwoche.JgSchulwocheAufsicht(flgrStundenplan.Row) Then
            'Der Aufsichtmenüeinträge
            FlexGridCmnu.MenuAnzeigen(flgrStundenplan, cmnuFlgridAufsicht)
            If flgrStundenplan.GetDataDisplay(flgrStundenplan.Row, flgrStundenplan.Col) = "" Then
                FlexGridCmnu.Aufsicht.Erstellen()
            ElseIf flgrStundenplan.GetDataDisplay(flgrStundenplan.Row, flgrStundenplan.Col) <> "" Then
                FlexGridCmnu.Aufsicht.Vorhanden()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up the week view on form load in a fixed order. Initialisierung clears and lays out the
    ''' grid, and GridFuellen fills the week of datAktuellertag and places the cursor. The date
    ''' frame and today label are drawn around that cell, and the text boxes are filled for the
    ''' focused day. The cell highlight comes last. The focus arguments are ByVal here, so
    ''' GridFuellen's changes reach the text-box call but not the caller.
    ''' </summary>
    Public Shared Sub frmLoad(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intFlgrFocusZeile As Integer, ByVal intFlgrFocusSpalte As Integer, ByRef imgObenS As System.Windows.Forms.PictureBox, ByRef imgLinksS As System.Windows.Forms.PictureBox, ByRef imgRechtsS As System.Windows.Forms.PictureBox, ByRef imgUntenS As System.Windows.Forms.PictureBox, ByVal lblHeuteBack As System.Windows.Forms.Label, ByVal Vorhaben As System.Windows.Forms.TextBox, ByVal Durchgefuehrt As System.Windows.Forms.TextBox, ByVal Plan As System.Windows.Forms.TextBox, ByVal Bemerkung As System.Windows.Forms.TextBox, ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox, ByVal lblHeute As System.Windows.Forms.Label, ByVal cboFach As System.Windows.Forms.ComboBox, ByVal cboKlasse As System.Windows.Forms.ComboBox, ByVal cboRaum As System.Windows.Forms.ComboBox, ByVal cboFarbe As System.Windows.Forms.ComboBox)

        'GrauRahmen - WochentagInitialisieren ------------------------------------------------------------------------------------
        Initialisierung(flgrStundenplan)

        'Wochentage und Datum eintragen ------------------------------------------------------------------------------------------
        GridFuellen(flgrStundenplan, datAktuellertag, intFlgrFocusZeile, intFlgrFocusSpalte)
        'Datum in Orange Markieren -----------------------------------------------------------------------------------------------
        DatumRahmen.Rahmen(imgLinksS, imgObenS, imgRechtsS, imgUntenS, lblHeuteBack, DatumRahmen.RowColGet(flgrStundenplan, 0, 0), flgrStundenplan.Name)

        'HeutenLabel
        DatumRahmen.RahmenHeute(lblHeute)

        'Stundeninhalte in die Textfelder eintragen
        Stunden.StundenInhalte.StundenInhalteTxt(flgrStundenplan, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4, intFlgrFocusSpalte)

        'Erfasste Werte in die Zellen eintragen ----------------------------------------------------------------------------------
        If flgrStundenplan.Row > 1 And CStr(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col)) <> Nothing Then
            ' Only a filled content cell below the date row keeps its own colour. Column 0 holds
            ' lesson numbers, so the cursor is moved to the first day column before the style is
            ' read.
            If flgrStundenplan.Col < 1 Then flgrStundenplan.Col = 1
            Stunden.flgrHighlight(flgrStundenplan, flgrStundenplan.GetCellStyle(flgrStundenplan.Row, flgrStundenplan.Col).BackColor, False)
        Else 'Grauen Rahmen fuer ungenutze Fläche löschen
            ' Otherwise the highlight is drawn in white, which removes the grey frame over unused
            ' space.
            Stunden.flgrHighlight(flgrStundenplan, Color.White, False)
        End If

        'Focus auf die Stunde des aktuellen Tages
        intAktuelleStundeAlsRowCol = 0

    End Sub

End Class
