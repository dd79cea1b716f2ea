' Builds and fills a one-day timetable grid and moves through a teacher's calendar by day, lesson
' and subject. Initialisierung lays out the grid and stores it in the shared field, so it must run
' before GridFuellen or TagSelect, which both work through that field. GridFuellen writes the date
' captions and the day's lessons from the Stunden table of dsLehrerkalender into row 3. TagSelect
' then selects the lesson cell that matches the current class and subject. The Next functions
' search the same table or step a date within the school-year bounds from Schuljahr, reading and
' in part changing the shared current-class, current-subject and current-day values.
Option Strict On

Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Windows.Forms.MessageBox
Imports C1.Win.C1FlexGrid

Public Class Schultag

    ''' <summary>
    ''' Shared by every method here and assigned only in Initialisierung; GridFuellen and TagSelect
    ''' fail on Nothing if they are called before it.
    ''' </summary>
    Private Shared flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid

#Region "Initialisierung"
    ''' <summary>
    ''' Gives the grid a fixed shape of 5 rows by 27 columns: row 3 carries the day, columns 0 and
    ''' 25 show the date, and each lesson uses a pair of columns in which the even one is hidden and
    ''' the odd one is shown.
    ''' </summary>
    Public Shared Sub Initialisierung(ByVal flgrFlexGrid As C1FlexGrid)
        Dim IntRowHeight As Integer = 67
        Dim intColWidth As Integer = 15
        Dim csStundenfarbe As CellStyle
        Dim CsStandard As CellStyle
        Dim csNotiz As CellStyle
        Dim csStundenfarbeTest As CellStyle
        Dim intSpalten As Integer = 0

        flgrSchultag = flgrFlexGrid
        flgrFlexGrid.Clear()
        flgrFlexGrid.Rows.Count = 5
        flgrFlexGrid.Cols.Count = 27
        flgrFlexGrid(2, 0) = ""

        ' ..................................................................................... Standart
        With flgrFlexGrid
            'Immer Sichtbar
            .Cols(0).Width = 36


            .Cols(1).Visible = False
            'Spalte 2 und 3 ueberblenden
            intSpalten = 2
            ' Covers columns 2 to 17: columns 2, 4 … 16 are hidden and 3, 5 … 17 get width 90,
            ' which makes eight wide lesson columns.
            Do While intSpalten <= 17
                .Cols(intSpalten).Visible = False
                .Cols(intSpalten + 1).Width = 90
                intSpalten += 2
            Loop
            intSpalten = 18
            ' Same pattern from 18 with width 84: 18, 20 and 22 are hidden, and 19, 21 and 23 are
            ' sized.
            Do While intSpalten <= 22
                .Cols(intSpalten).Visible = False
                .Cols(intSpalten + 1).Width = 84
                intSpalten += 2
            Loop
            .Cols(25).Width = 37
            .Cols(23).Visible = False
            .Cols(24).Visible = False
            .Cols(26).Visible = False


            .Rows(0).Height = 33
            .Rows(1).Visible = False
            ' Row 2 is the thin caption row; the variable named for column width supplies its
            ' height of 15.
            .Rows(2).Height = intColWidth
            .Rows(3).Height = IntRowHeight
            .Rows(4).Visible = False
        End With

        SchemaDarstellung.SetFlgrStyle(flgrFlexGrid, 2, 25, "FixedRight", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")
        SchemaDarstellung.SetFlgrStyle(flgrFlexGrid, 3, 25, "FixedRight", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")


        ' Numbers the odd columns in header row 0: intSpalten 2 gives column 3 the text "1.", and
        ' 22 gives column 23 "11.", because 22 / 2 is the Double 11, which concatenates without
        ' decimals.
        For intSpalten = 2 To 22 Step 2
            flgrFlexGrid(0, intSpalten + 1) = (intSpalten / 2) & "."
        Next
        '.....................................................................................Ende


        ' ---------------------------------------------------------------------------------------- Stundenfarbe
        csStundenfarbeTest = flgrFlexGrid.Styles.Add("csStundenfarbeTest")
        csStundenfarbeTest.BackColor = White
        ' Puts a white style on columns 1 to 22 of rows 2 and 3, so every lesson cell starts plain
        ' before GridFuellen colours it.
        For intSpalten = 1 To 22
            flgrFlexGrid.SetCellStyle(2, intSpalten, csStundenfarbeTest)
            flgrFlexGrid.SetCellStyle(3, intSpalten, csStundenfarbeTest)
        Next
        '.....................................................................................Ende

        flgrSchultag.AllowMerging = AllowMergingEnum.RestrictAll
        ' With RestrictAll, only columns that allow merging join equal neighbouring cells. Here
        ' those are the date columns 0 and 25, so the identical texts that GridFuellen writes into
        ' rows 2 and 3 of column 0 can show as one block.
        flgrSchultag.Cols(0).AllowMerging = True
        flgrSchultag.Cols(25).AllowMerging = True

    End Sub
#End Region


#Region "fuelleGrid"
    'Stunden in die Funktionstabelle schreiben
    Public Shared Sub GridFuellen(ByVal datTagesdatum As DateTime)
        Dim Farbe As Color
        Dim dataRows() As DataRow                  'Ergebnis einer Abfrage
        Dim intI, intStunde As Integer

        Dim strFach, strKlasse, strThemaMaterial, strNotiz As String
        Dim strAmThemaBefinden, strAufgaben, strSelect, strTagZusatz As String

        Dim Zoom As Boolean

        flgrSchultag.Row = 3


        'Datum eintragen
        flgrSchultag(3, 0) = datTagesdatum.ToString("ddd") & Environment.NewLine & Environment.NewLine & datTagesdatum.ToString("d/") & Environment.NewLine & datTagesdatum.ToString("MMM/") & Environment.NewLine & Environment.NewLine & datTagesdatum.ToString("yyy")
        flgrSchultag(3, 25) = Environment.NewLine & datTagesdatum.ToString("d/") & Environment.NewLine & datTagesdatum.ToString("MMM/") & Environment.NewLine & Environment.NewLine & datTagesdatum.ToString("yyy")
        ' The hidden column 26 in row 3 then keeps the date as a DateTime value rather than as
        ' text.
        flgrSchultag(2, 25) = datTagesdatum.ToString("ddd")

        'Datum verstecken
        flgrSchultag(3, 26) = datTagesdatum

        'Sonntag rottoene
        If datTagesdatum.DayOfWeek = DayOfWeek.Sunday Then
            ' Only Sundays get the SonntagFixed style, on the column-0 caption and on both date
            ' cells of column 25.
            SchemaDarstellung.SetFlgrStyle(flgrSchultag, 2, 0, "SonntagFixed", 8, "Microsoft Sans Serif", FontStyle.Regular, "none")
            SchemaDarstellung.SetFlgrStyle(flgrSchultag, 2, 25, "SonntagFixed", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")
            SchemaDarstellung.SetFlgrStyle(flgrSchultag, 3, 25, "SonntagFixed", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")
        End If

        'Monat eintragen
        flgrSchultag(2, 0) = flgrSchultag(3, 0)

        'Freien Tage eintragen/fuellen
        Call Schulwoche.FreieTageEintragen(flgrSchultag, 3, 3, DatTagesdatum)

        'Daten einlesen
        strSelect = "Datum = " & DatTagesdatum.ToString("#M/d/yy#")
        ' The format string places the date, month first, between # marks, which is how a
        ' DataTable filter writes a date literal, so only rows for this exact day are returned.
        dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)

        'Stunden eintragen
        If dataRows.Length > 0 Then
            ' JgStundenDatenSatz receives the row index intI together with the variables for
            ' lesson number, day suffix, class, subject, note and colour. The values in those
            ' variables then decide where and how the entry is drawn.
            For intI = 0 To dataRows.Length - 1
                Call Schulwoche.JgStundenDatenSatz(DatTagesdatum, intI, intStunde, strTagZusatz, strKlasse, strFach, strNotiz, Farbe)

                ' Lesson numbers up to 10 are drawn as lessons, and any higher number is drawn as
                ' a supervision entry.
                If intStunde <= 10 Then
                    Call Schulwoche.StundeEintragen(DatTagesdatum, flgrSchultag, intStunde, strKlasse, strFach, strNotiz, strTagZusatz, Farbe)
                ElseIf intStunde > 10 Then
                    Call Schulwoche.AufsichtEintragen(flgrSchultag, intStunde, strNotiz, Farbe)
                ElseIf intStunde <= 0 Or intStunde > 20 Then
                    Show("Fehler #0001# in der Datenbank, " & Environment.NewLine & Environment.NewLine & "bitte den Hersteller informieren.", "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Show("Fehler #0002# in der Datenbank: intStunde=, " & CStr(intStunde) & Environment.NewLine & Environment.NewLine & "bitte den Hersteller informieren.", "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Next
        End If

        'Zoom für Notizfarbe:
        For intStunde = 1 To 20
            If intStunde >= 14 Then Zoom = False

            ' This runs after the lesson loop, so for each of the slots 1 to 20 that has a note,
            ' the note colour is the last colour passed to the grid for that slot.
            If Stunden.accessStundenNotiz(DatTagesdatum, intStunde) Then
                Farbe = SchemaDarstellung.SchemaFarbe("Notizfarbe")
                Schulwoche.StundeFarbeEintragen(DatTagesdatum, flgrSchultag, intStunde, Farbe)
            End If
        Next

        flgrSchultag.Row = 3
        ' Restores the cursor to the current lesson's column. For example, 7 selects column 7,
        ' while 0, negative values or anything above column 26 fall back to column 1.
        If intAktuelleStundeAlsRowCol > flgrSchultag.Cols.Count - 1 Then
            flgrSchultag.Col = 1
        ElseIf intAktuelleStundeAlsRowCol > 0 Then
            flgrSchultag.Col = intAktuelleStundeAlsRowCol
        Else
            flgrSchultag.Col = 1
        End If


    End Sub

    ''' <summary>
    ''' Puts the selection on a lesson cell in row 3, checking columns 3, 5 … 17 in order. If no
    ''' cell qualifies, the selection stays where it was.
    ''' </summary>
    Public Shared Sub TagSelect()
        Dim i As Integer

        ' For the classes "Import" and "Pool", the first empty lesson cell is chosen, giving a
        ' free slot to place an entry.
        If strKlasseAktuelleStunde = "Import" Then
            'Import
            For i = 3 To 17 Step 2
                If CStr(flgrSchultag(3, i)) = vbNullString Then
                    flgrSchultag.Select(3, i)
                    ' The parameterless Select focuses the grid so that the chosen cell is active
                    ' for the keyboard.
                    flgrSchultag.Select()
                    Exit For
                End If
            Next

        ElseIf strKlasseAktuelleStunde = "Pool" Then
            'Pool
            For i = 3 To 17 Step 2
                If CStr(flgrSchultag(3, i)) = vbNullString Then
                    flgrSchultag.Select(3, i)
                    flgrSchultag.Select()
                    Exit For
                End If
            Next
        Else
            'Stunde
            For i = 3 To 17 Step 2
                ' Empty cells are skipped. If subject or class is unknown, the first filled cell
                ' wins; otherwise the cell must contain both as substrings. For example, subject
                ' "Ma" and class "7b" match the cell text "Ma 7b".
                If CStr(flgrSchultag(3, i)) = vbNullString Then
                    GoTo Nachste_Aktion
                ElseIf strFachAktuelleStunde = vbNullString Or _
                        strKlasseAktuelleStunde = vbNullString Then
                    If CStr(flgrSchultag(3, i)) <> vbNullString Then
                        flgrSchultag.Select(3, i)
                        flgrSchultag.Select()

                        Exit For
                    End If
                ElseIf CStr(flgrSchultag(3, i)).IndexOf(strFachAktuelleStunde) >= 0 And _
                        CStr(flgrSchultag(3, i)).IndexOf(strKlasseAktuelleStunde) >= 0 Then
                    flgrSchultag.Select(3, i)
                    flgrSchultag.Select()

                    Exit For
                End If
Nachste_Aktion:
            Next
        End If

    End Sub

    'Hochkommas fuer Filterausdruecke verdoppeln
    Private Shared Function FilterWert(ByVal strWert As String) As String
        ' Doubles single quotes so that a value can sit inside a quoted filter literal; for
        ' example, O'Neil becomes O''Neil.
        Return Replace(strWert, "'", "''")
    End Function

    ''' <summary>
    ''' Finds the nearest other lesson of the current class and subject within the school year of
    ''' nextDatum and writes its date back through nextDatum. It returns False and leaves the date
    ''' unchanged when no such lesson exists.
    ''' </summary>
    Public Shared Function NextUntericht(ByRef nextDatum As DateTime, ByVal DownUp As Boolean) As Boolean
        Dim strSelect As String
        Dim dataRows() As DataRow                  'Ergebnis einer Abfrage
        Dim intI As Integer

        ' DownUp True searches backwards, from the year's begin up to just before nextDatum. False
        ' searches forwards, from just after nextDatum to the year's end.
        If DownUp Then
            strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & "' AND Fach = '" & _
                FilterWert(strFachAktuelleStunde) & "' AND Datum >= '" & Schuljahr.Begin(nextDatum) & "' AND Datum < '" & _
                nextDatum & "'"
            dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
            ' Takes the last row as the nearest earlier lesson, and the first row in the forward
            ' case. Both choices depend on the rows arriving in date order.
            intI = dataRows.Length - 1
        Else
            'Wenn Suche von Vergangenhet nach Zukunft
            strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & "' AND Fach = '" & _
                FilterWert(strFachAktuelleStunde) & "' AND Datum <= '" & Schuljahr.Ende(nextDatum) & "' AND Datum > '" & _
                nextDatum & "'"
            dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
            intI = 0
        End If

        If dataRows.Length > 0 Then
            nextDatum = CType(dataRows(intI)("Datum"), DateTime)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Moves nextDatum by one day and reports whether it is still inside the school year. nextDatum
    ''' is changed even when False is returned.
    ''' </summary>
    Public Shared Function NextTag(ByRef nextDatum As DateTime, ByVal DownUp As Boolean) As Boolean
        Dim DatumTemp As Date

        ' The bound is computed from the starting date, so a step across the boundary is measured
        ' against the year being left rather than the year of the new date.
        DatumTemp = nextDatum
        If DownUp Then
            'Suche nach Vergangenhet
            nextDatum = nextDatum.AddDays(-1)
            If nextDatum < Schuljahr.Begin(DatumTemp) Then
                Return False
            End If
        Else
            'Wenn Suche von Vergangenhet nach Zukunft
            nextDatum = nextDatum.AddDays(+1)
            If nextDatum > Schuljahr.Ende(DatumTemp) Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Looks for a lesson date of the current class, and also of the current subject when Klasse is
    ''' False. It searches from datAktuellertag, which counts itself, to the year's end, then falls
    ''' back to the latest earlier date in the same school year.
    ''' </summary>
    Public Shared Function NextFach(ByVal Klasse As Boolean) As Date
        Dim strSelect As String
        Dim dataRows() As DataRow                  'Ergebnis einer Abfrage
        Dim intI As Integer

        If Klasse Then
            strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                "' AND Datum <=  '" & Schuljahr.Ende(datAktuellertag) & _
                "' AND Datum >= '" & datAktuellertag & "'"
            dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
            intI = 0

            If dataRows.Length <= 0 Then
                strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                     "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & _
                     "' AND Datum < '" & datAktuellertag & "'"
                dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
                If dataRows.Length <= 0 Then
                    ' With no lesson of the class in the whole school year, the current day is
                    ' returned, so callers see no movement.
                    Return datAktuellertag
                End If

                intI = dataRows.Length - 1
            End If
            'Wenn Klasse dann nach nächstes Fach suchen
            NextFach = CType(dataRows(intI)("Datum"), DateTime)
            ' The class search also switches the shared current subject to the subject of the
            ' lesson it found, so later subject searches use it.
            strFachAktuelleStunde = CStr(dataRows(intI)("Fach"))

        Else
            'Wenn Fach dann Suchfunktion dest Klasses
            strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                 "' AND Fach = '" & FilterWert(strFachAktuelleStunde) & _
                 "' AND Datum <=  '" & Schuljahr.Ende(datAktuellertag) & _
                "' AND Datum >= '" & datAktuellertag & "'"
            dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
            intI = 0

            If dataRows.Length <= 0 Then
                strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                    "' AND Fach = '" & FilterWert(strFachAktuelleStunde) & _
                    "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & _
                    "' AND Datum < '" & datAktuellertag & "'"
                dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
                If dataRows.Length <= 0 Then
                    Return datAktuellertag
                End If

                intI = dataRows.Length - 1
            End If
            NextFach = CType(dataRows(intI)("Datum"), DateTime)
        End If
    End Function

    ''' <summary>
    ''' Gives the same result as NextFach(False), because the local Klasse is False: it returns the
    ''' next or latest-earlier date of the current class and subject without changing the current
    ''' subject.
    ''' </summary>
    Public Shared Function NextFach() As Date
        Dim strSelect As String
        Dim dataRows() As DataRow                  'Ergebnis einer Abfrage
        Dim intI As Integer
        Dim Klasse As Boolean = False

        If Klasse Then
            strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                "' AND Datum <=  '" & Schuljahr.Ende(datAktuellertag) & _
                "' AND Datum >= '" & datAktuellertag & "'"
            dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
            intI = 0

            If dataRows.Length <= 0 Then
                strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                     "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & _
                     "' AND Datum < '" & datAktuellertag & "'"
                dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
                If dataRows.Length <= 0 Then
                    Return datAktuellertag
                End If

                intI = dataRows.Length - 1
            End If
            NextFach = CType(dataRows(intI)("Datum"), DateTime)
            strFachAktuelleStunde = CStr(dataRows(intI)("Fach"))

        Else
            strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                "' AND Fach = '" & FilterWert(strFachAktuelleStunde) & _
                "' AND Datum <=  '" & Schuljahr.Ende(datAktuellertag) & _
               "' AND Datum >= '" & datAktuellertag & "'"
            dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
            intI = 0

            If dataRows.Length <= 0 Then
                strSelect = "Klasse = '" & FilterWert(strKlasseAktuelleStunde) & _
                    "' AND Fach = '" & FilterWert(strFachAktuelleStunde) & _
                    "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & _
                    "' AND Datum < '" & datAktuellertag & "'"
                dataRows = dsLehrerkalender.Tables("Stunden").Select(strSelect)
                If dataRows.Length <= 0 Then
                    Return datAktuellertag
                End If

                intI = dataRows.Length - 1
            End If
            NextFach = CType(dataRows(intI)("Datum"), DateTime)
        End If
    End Function

#End Region

End Class
