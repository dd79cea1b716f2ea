''' <summary>
''' Builds and maintains a C1FlexGrid mark list for one class and subject in the school year around
''' datAktuellertag. Header rows 0 to 3 hold each assessment's Kuerzel, its weight with "%", its
''' Notenart and its NotenNr, and each student row holds marks read from the NotenDaten table.
''' GridFuellen drives a full rebuild through Initialisierung, two BeurteilungsLeiste passes, mark
''' loading, BerechnenKlasse and GridFormat. AfterEdit sends a single edit to Einzelnote, which
''' checks it against the class's scale, converts points or errors with KorrekturNoten, stores it
''' with Neu and recomputes the row through BerechnenDurchschnitt. Columns intPhiJZ through intPhi1M
''' form a block of weighted averages, and assessment columns follow from intPhi1M + 1. Two shared
''' values link the calls: intSpalteNoteAendern marks the column opened by AendernKorrekturNoten,
''' and LastNote keeps the value captured by BeforeEdit so that rejected entries can be put back.
''' </summary>
Public Class Noten
    ''' <summary>
    ''' Backing field of the LastNote_Before property.
    ''' </summary>
    Private Shared _LastNote_Before As String
    ''' <summary>
    ''' Previous numeric value of the cell being edited. BeforeEdit sets it, and the callers of
    ''' LastNoteBefore write it back into the cell when they reject input.
    ''' </summary>
    Private Shared LastNote As String
    ''' <summary>
    ''' Column opened by AendernKorrekturNoten for changing a correction, with 0 meaning no change
    ''' mode. Einzelnote, Neu, KorrekturNoten and IsPunkteBereich read it to decide which column's
    ''' assessment applies.
    ''' </summary>
    Private Shared intSpalteNoteAendern As Integer
    ''' <summary>
    ''' Fixed indices of the summary block, which runs from column 4 up to intPhi1M;
    ''' BerechnenDurchschnitt writes every one of them. intPhiJZ receives intPhiJ rounded to a whole
    ''' number.
    ''' </summary>
    Private Shared intPhiJZ As Integer = 4
    ''' <summary>
    ''' Year mark: intPhiM and intPhiS combined with the weights in their own headers.
    ''' </summary>
    Private Shared intPhiJ As Integer = 5
    ''' <summary>
    ''' Written year mean: the first-half and second-half written means combined with the intPhi1H
    ''' and intPhi2H weights.
    ''' </summary>
    Private Shared intPhiS As Integer = 6
    ''' <summary>
    ''' Oral year mean, built like intPhiS from the two oral half-year means.
    ''' </summary>
    Private Shared intPhiM As Integer = 7
    ''' <summary>
    ''' Second-half result: intPhi2M and intPhi2S combined with their header weights.
    ''' </summary>
    Private Shared intPhi2H As Integer = 8
    ''' <summary>
    ''' Weighted mean of the written marks dated after Schuljahr.Halbjahr.
    ''' </summary>
    Private Shared intPhi2S As Integer = 9
    ''' <summary>
    ''' Weighted mean of the oral marks dated after Schuljahr.Halbjahr.
    ''' </summary>
    Private Shared intPhi2M As Integer = 10
    ''' <summary>
    ''' intPhi1H rounded to a whole number; it is written only when intPhi1H converts to a non-zero
    ''' integer.
    ''' </summary>
    Private Shared intPhiZZ As Integer = 11
    ''' <summary>
    ''' First-half result: intPhi1M and intPhi1S combined with their header weights.
    ''' </summary>
    Private Shared intPhi1H As Integer = 12
    ''' <summary>
    ''' Weighted mean of the written marks of the first half. The oral counterpart is intPhi1M, the
    ''' last column of the block.
    ''' </summary>
    Private Shared intPhi1S As Integer = 13

    '''**********************************************************************************
    ''' <summary>
    '''   Füllen des Grid und Einstellung des Styles
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="strklasse"></param>
    ''' <param name="strfach"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub GridFuellen(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal strklasse As String, ByVal strfach As String)
        ' Rebuilds the whole grid. It clears the grid, writes the summary headers from the
        ' "Notendurchschnitt" assessments and then this class's headers, and sets the row and
        ' column counts. It then fills names and marks, computes every row's averages, sorts by
        ' surname and applies GridFormat. When the class or subject is empty, or there are no
        ' student rows, it stops right after formatting.
        Dim dtrNotendaten() As System.Data.DataRow
        Dim dtrBeurteilungen() As System.Data.DataRow
        Dim dtrNotendatenEinzel() As System.Data.DataRow
        Dim dtrNotendatenEinzel1() As System.Data.DataRow
        Dim i As Integer
        Dim strNote As String
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim m As Integer = 0
        ' This local shadows the shared intPhi1S for the whole method and holds the column found
        ' for each stored mark. The methods called from here still use the shared value.
        Dim intPhi1S As Integer
        Dim strNachname, strVorname, strIdentWert3, strIdentWert4, strIdentWert5 As String

        flgrNotenliste.Clear()
        ' Clearing removes the colour that marks correction-change mode, so the mode ends here too.
        intSpalteNoteAendern = 0
        ' Initialisierung sets fonts, widths and the name headers before any header cell is
        ' filled, so the widths apply only to columns that exist at this point.
        Initialisierung(flgrNotenliste)

        flgrNotenliste.Styles.Clear()
        ' Fills the summary headers from column 4 onward with the assessments stored under Klasse
        ' and Fach "Notendurchschnitt". Their row-1 weights feed GetGewichtung in
        ' BerechnenDurchschnitt, and their row-3 NotenNr lets ZeugnisMarkieren find stored marks
        ' for those columns.
        BeurteilungsLeiste(flgrNotenliste, "Notendurchschnitt", "Notendurchschnitt")
        ' i receives the number of this class's assessments, which are placed in columns intPhi1M
        ' + 1 through intPhi1M + i.
        i = BeurteilungsLeiste(flgrNotenliste, strklasse, strfach)
        ' Rows with NotenNr 0 list the students of the class, and each one becomes a grid row. A
        ' student without such a row is not shown, even if other marks exist.
        Dim str = "NotenNr='0' AND Klasse='" & strklasse & "' AND Fach = '" & strfach _
            & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
            & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
        dtrNotendaten = dsLehrerkalender.Tables("NotenDaten").Select(str)
        ' Keeps two spare columns after the last assessment. With i = 3 the assessments occupy
        ' intPhi1M + 1 to intPhi1M + 3 and the grid reaches intPhi1M + 5. The column right after
        ' the last assessment is the one that IsKorrekturhilfe, Korrekturmethode and
        ' AendernKorrekturNoten read and write.
        If i + intPhi1M + 2 > flgrNotenliste.Cols.Count Then
            flgrNotenliste.Cols.Count = i + intPhi1M + 3
        End If
        flgrNotenliste.Rows.Count = dtrNotendaten.Length + Schueler.intSchuelerTopRow
        ' Rows 2 and 3 carry Notenart and NotenNr, which BerechnenDurchschnitt, NotenNrCol and Neu
        ' read, and they stay hidden.
        flgrNotenliste.Rows(2).Visible = False
        flgrNotenliste.Rows(3).Visible = False

        ' Hides the summary block intPhiJZ to intPhi1M, whose parts ToolbarHalbjahr can show
        ' again, and every column after the two spare ones. Columns 0 to 3 and the assessment
        ' columns are made visible here, and column 3, which holds the student numbers, is hidden
        ' right after.
        For m = 0 To flgrNotenliste.Cols.Count - 1
            If m >= intPhiJZ And m <= intPhi1M Then
                flgrNotenliste.Cols(m).Visible = False
            ElseIf m <= i + 2 + intPhi1M Then
                flgrNotenliste.Cols(m).Visible = True
            Else
                flgrNotenliste.Cols(m).Visible = False
            End If
        Next
        flgrNotenliste.Cols(3).Visible = False

        ' These checks run only after the headers and counts are set, so an empty selection still
        ' leaves a formatted grid.
        If strklasse = vbNullString Or strfach = vbNullString Then
            GridFormat(flgrNotenliste, strklasse, strfach)
            Exit Sub
        End If

        If dtrNotendaten.Length <= 0 Then
            GridFormat(flgrNotenliste, strklasse, strfach)
            Exit Sub
        End If

        For j = 0 To dtrNotendaten.Length - 1

            m = j + Schueler.intSchuelerTopRow
            ' Column 3 keeps the student number as the row key. AendernKorrekturNoten reads it
            ' back, and sorting moves it together with its row.
            flgrNotenliste(m, 3) = CStr(dtrNotendaten(j)("schuelernummer"))

            l = flgrNotenliste(m, 3)
            ' l is read back from the grid as an Integer and serves as the key for both
            ' Schueler.Ident and the per-student query below.
            Schueler.Ident(l, strNachname, strVorname, strIdentWert3, strIdentWert4, strIdentWert5)

            flgrNotenliste(m, 1) = strNachname 'Nachname
            flgrNotenliste(m, 2) = strVorname 'Vorname
            str = "schuelernummer=" & l & " AND Klasse='" & strklasse _
                    & "' AND Fach = '" & strfach _
                    & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
                    & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
                    & "' AND NotenNr <>'0'"
            ' Every other stored mark of the student in this school year goes into the column
            ' whose row-3 NotenNr matches. NotenNrCol returns 0 when nothing matches, so such a
            ' mark lands in column 0, and GridFormat overwrites column 0 with row numbers
            ' afterwards.
            dtrNotendatenEinzel = dsLehrerkalender.Tables("NotenDaten").Select(str)

            For k = 0 To dtrNotendatenEinzel.Length - 1
                If RaldeRix.DataRowNotNull(dtrNotendatenEinzel(k), "Note") Then
                    strNote = dtrNotendatenEinzel(k)("Note")
                Else
                    strNote = vbNullString
                End If

                ' Null and empty Note values are skipped, so the cells of assessments without a
                ' mark stay empty.
                If strNote <> vbNullString Then
                    intPhi1S = NotenNrCol(flgrNotenliste, dtrNotendatenEinzel(k)("NotenNr"))
                    flgrNotenliste(m, intPhi1S) = strNote
                End If
            Next k
        Next

        'Notendurchschnitt berechnen
        Dim intRow, intCol As Integer
        ' intRow and intCol come back holding the last cell whose stored mark is dated
        ' datAktuellertag, or 0 when there is none. When both are set, that cell is selected and
        ' the grid takes focus.
        BerechnenKlasse(flgrNotenliste, strklasse, strfach, intRow, intCol)
        If intRow <> 0 And intCol <> 0 Then
            flgrNotenliste.Select(intRow, intCol)
            flgrNotenliste.Select() 'Focus bekommen
        End If
        ' Sorts the student rows by column 1, the surname, after the averages are written, so each
        ' row's results move with it.
        flgrNotenliste.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 1)
        flgrNotenliste.Sort(C1.Win.C1FlexGrid.SortFlags.None, 1)

        ' GridFormat runs last on every path, so the numbering in column 0 follows the final,
        ' sorted row order.
        GridFormat(flgrNotenliste, strklasse, strfach)

    End Sub 'GridFuellen

    '''**********************************************************************************
    ''' <summary>
    '''   Berechnen alle N. der Klasse z.B. 1.Tertial, 2. Tertial, Jahroesnote usw.
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="strklasse"></param>
    ''' <param name="strfach"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub BerechnenKlasse(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal strklasse As String, ByVal strfach As String, Optional ByRef intRowSelect As Integer = 0, Optional ByRef intColSelect As Integer = 0)
        ' Recomputes every student row from intSchuelerTopRow down. The ByRef selection is handed
        ' to each row in turn, so when several rows hold a mark dated today, the last of those
        ' rows wins.
        Dim i, j As Integer
        Dim l As Integer = Schueler.intSchuelerTopRow
        For j = l To flgrNotenliste.Rows.Count - 1
            i = Stammdaten.Schuelernummer(flgrNotenliste, j)
            BerechnenDurchschnitt(flgrNotenliste, strklasse, strfach, i, j, intRowSelect, intColSelect)
        Next
    End Sub

    '''**********************************************************************************
    ''' <summary>
    '''   Berechnen alle N. eine S. z.B. 1.Tertial, 2. Tertial, Jahroesnote usw.
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="strklasse"></param>
    ''' <param name="strfach"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub BerechnenDurchschnitt(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal strklasse As String, ByVal strfach As String, ByVal intSchuelernummer As Integer, ByVal intSchuelerRow As Integer _
     , Optional ByRef intRowSelect As Integer = 0, Optional ByRef intColSelect As Integer = 0)
        ' Recomputes one student's summary block from scratch. It sums weight times mark per half
        ' year and per kind (oral or written) from the stored marks and divides by the summed
        ' weights. Gewichtung then combines these partial means into the half-year, kind and year
        ' columns, and rounded copies go into intPhiZZ and intPhiJZ. ZeugnisMarkieren finally lets
        ' stored marks for those two columns override the rounded values.
        Dim j As Integer
        Dim datDatum, datBeginSj, datEndeSj, datHalbesjahr As Date
        Dim dblNote As Double
        Dim dblJ2S, dblJ1S, dblJ2M, dblJ1M As Double
        Dim dbl2S, dbl1S, dbl2M, dbl1M As Double
        Dim dblGewichtungPhiJ_PhiS, dblGewichtungPhiJ_PhiM As Double
        Dim dblGewichtungPhi1_PhiS, dblGewichtungPhi1_PhiM As Double
        Dim dblGewichtungPhi2_PhiS, dblGewichtungPhi2_PhiM As Double
        Dim dblGewichtungPhiJZJ_PhiJZ, dblGewichtungJ_JZ As Double
        Dim dblGewichtungJ_JZZ As Double
        Dim strWhere, strNote As String
        Dim dtrNote() As System.Data.DataRow
        Dim intIndexKorrekturhilfe As Integer
        Dim intCol As Integer

        dblJ2S = 00
        dblJ1M = 0.0
        dblJ2M = 0.0
        dblJ1S = 0.0
        'Konstanten
        dblGewichtungPhiJ_PhiS = GetGewichtung(flgrNotenliste, intPhiS)
        ' Weights come from the summary headers. intPhiS and intPhiM weight the year mark,
        ' intPhi1S/intPhi1M and intPhi2S/intPhi2M weight each half year, and intPhi1H/intPhi2H
        ' weight the first half against the second when the kind columns are built.
        dblGewichtungPhiJ_PhiM = GetGewichtung(flgrNotenliste, intPhiM)

        dblGewichtungPhi1_PhiS = GetGewichtung(flgrNotenliste, intPhi1S)
        dblGewichtungPhi1_PhiM = GetGewichtung(flgrNotenliste, intPhi1M)
        dblGewichtungPhi2_PhiS = GetGewichtung(flgrNotenliste, intPhi2S)
        dblGewichtungPhi2_PhiM = GetGewichtung(flgrNotenliste, intPhi2M)

        dblGewichtungPhiJZJ_PhiJZ = GetGewichtung(flgrNotenliste, intPhi1H)
        dblGewichtungJ_JZ = GetGewichtung(flgrNotenliste, intPhi2H)

        ' The school year is split at Schuljahr.Halbjahr. Dates from Begin through Halbjahr count
        ' as the first half, and later dates through Ende as the second. The query leaves out
        ' marks dated outside the year.
        datBeginSj = Schuljahr.Begin(datAktuellertag)
        datEndeSj = Schuljahr.Ende(datAktuellertag)
        datHalbesjahr = Schuljahr.Halbjahr(datAktuellertag)

        strWhere = "schuelernummer=" & intSchuelernummer & " AND Klasse='" & strklasse _
                & "' AND Fach = '" & strfach _
                & "' AND Datum >= '" & datBeginSj _
                & "' AND Datum <= '" & datEndeSj & "'"
        dtrNote = dsLehrerkalender.Tables("NotenDaten").Select(strWhere)

        'Leeren
        flgrNotenliste(intSchuelerRow, intPhi1M) = Nothing
        ' These cells, like intPhi1M just above, are reset because the loop adds into them. CDbl
        ' of an empty cell gives 0, so the first mark starts from zero.
        flgrNotenliste(intSchuelerRow, intPhi1S) = Nothing
        flgrNotenliste(intSchuelerRow, intPhi2M) = Nothing
        flgrNotenliste(intSchuelerRow, intPhi2S) = Nothing

        For j = 0 To dtrNote.Length - 1
            intIndexKorrekturhilfe = NotenNrCol(flgrNotenliste, dtrNote(j)("NotenNr"))

            ' A row whose NotenNr maps to a column at or below intPhi1M is not counted. This
            ' includes a NotenNr that matches no column, for which NotenNrCol returns 0.
            If intIndexKorrekturhilfe <= intPhi1M Then
            ElseIf RaldeRix.DataRowNotNull(dtrNote(j), "Note") Then
                ' The mark is read from the grid cell, not from the DataRow, so a value that
                ' Einzelnote has just converted or moved is the one that counts. The DataRow only
                ' decides whether a Note exists.
                strNote = flgrNotenliste(intSchuelerRow, intIndexKorrekturhilfe)
            Else
                strNote = vbNullString
            End If

            'Noten eintragen (schriftlich  / muendlich)
            If intIndexKorrekturhilfe > intPhi1M Then
                If strNote <> vbNullString Then
                    'Grund : Selektieren nach Datum
                    dblNote = GetGewichtung(flgrNotenliste, intIndexKorrekturhilfe)
                    datDatum = dtrNote(j)("Datum")


                    'Wichtig!! Erst auf die noten muss ausgefuehrt werden, da noten rot eingefaerbt wurden muss deshalb die Reihenfolge extra err. werden
                    If datDatum = datAktuellertag Then
                        ' Remembers this cell for selection and paints it CornflowerBlue. Only
                        ' marks whose stored Datum equals datAktuellertag get this colour.
                        intRowSelect = intSchuelerRow
                        intColSelect = intIndexKorrekturhilfe

                        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intSchuelerRow, intIndexKorrekturhilfe, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.CornflowerBlue).ToString)
                    End If

                    'Grund : Selektieren nach Datum, muendlich, schriftlich
                    If LCase(CStr(flgrNotenliste(2, intIndexKorrekturhilfe))) = "muendlich".ToLower And datDatum >= datBeginSj And datDatum <= datHalbesjahr Then 'muendlich, Phi Erstes Halbjahr
                        dblJ1M += dblNote
                        ' Example: oral marks 2 at 20% and -3 at 30% add 2*20 + 3.25*30 = 137.5
                        ' here with a divisor of 50, so the mean computed below is 2.75.
                        flgrNotenliste(intSchuelerRow, intPhi1M) = CDbl(flgrNotenliste(intSchuelerRow, intPhi1M)) + TendenzNote(strNote) * dblNote

                    ElseIf LCase(CStr(flgrNotenliste(2, intIndexKorrekturhilfe))) = "schriftlich".ToLower And datDatum >= datBeginSj And datDatum <= datHalbesjahr Then 'schriftlich, Phi Erstes Halbjahr
                        dblJ1S += dblNote
                        flgrNotenliste(intSchuelerRow, intPhi1S) = CDbl(flgrNotenliste(intSchuelerRow, intPhi1S)) + TendenzNote(strNote) * dblNote

                    ElseIf LCase(CStr(flgrNotenliste(2, intIndexKorrekturhilfe))) = "muendlich".ToLower And datDatum > datHalbesjahr And datDatum <= datEndeSj Then 'muendlich, Phi Zweites Halbjahr
                        dblJ2M += dblNote
                        flgrNotenliste(intSchuelerRow, intPhi2M) = CDbl(flgrNotenliste(intSchuelerRow, intPhi2M)) + TendenzNote(strNote) * dblNote

                    ElseIf LCase(CStr(flgrNotenliste(2, intIndexKorrekturhilfe))) = "schriftlich".ToLower And datDatum > datHalbesjahr And datDatum <= datEndeSj Then 'schriftlich, Phi Zweites Halbjahr
                        dblJ2S += dblNote
                        flgrNotenliste(intSchuelerRow, intPhi2S) = CDbl(flgrNotenliste(intSchuelerRow, intPhi2S)) + TendenzNote(strNote) * dblNote
                    End If

                End If
            End If
        Next j

        'Notendurchschnitte berechnen
        If dblJ1M <> Nothing Then 'muendlich
            ' Dividing the accumulated cell by the summed weights gives a weighted mean rounded to
            ' two places. Comparing a Double with Nothing compares it with 0. A zero divisor means
            ' there was no mark of that kind in that half, and the cell stays empty from the
            ' reset.
            flgrNotenliste(intSchuelerRow, intPhi1M) = Math.Round(CDbl(flgrNotenliste(intSchuelerRow, intPhi1M)) / dblJ1M, 2)
        End If

        If dblJ1S <> Nothing Then 'schriftlich
            flgrNotenliste(intSchuelerRow, intPhi1S) = Math.Round(CDbl(flgrNotenliste(intSchuelerRow, intPhi1S)) / dblJ1S, 2)
        End If

        If dblJ2M <> Nothing Then 'muendlich
            flgrNotenliste(intSchuelerRow, intPhi2M) = Math.Round(CDbl(flgrNotenliste(intSchuelerRow, intPhi2M)) / dblJ2M, 2)
        End If

        If dblJ2S <> Nothing Then 'schriftlich
            flgrNotenliste(intSchuelerRow, intPhi2S) = Math.Round(CDbl(flgrNotenliste(intSchuelerRow, intPhi2S)) / dblJ2S, 2)
        End If


        'Halbjahres und Jahresnoten anschreiben
        flgrNotenliste(intSchuelerRow, intPhi1H) = Gewichtung(flgrNotenliste(intSchuelerRow, intPhi1M), flgrNotenliste(intSchuelerRow, intPhi1S), dblGewichtungPhi1_PhiM, dblGewichtungPhi1_PhiS)
        ' intPhi1H has just been set to the weighted mix of the first-half oral and written means.
        ' Adding 0.00001 before rounding makes halves round up: 2.5 becomes 3, whereas
        ' Math.Round's default rounding to even gives 2. A half-year result that CInt turns into
        ' 0, an empty one included, leaves intPhiZZ untouched.
        If CInt(flgrNotenliste(intSchuelerRow, intPhi1H)) <> 0 Then
            flgrNotenliste(intSchuelerRow, intPhiZZ) = Math.Round(CDbl(flgrNotenliste(intSchuelerRow, intPhi1H)) + 0.00001, 0)
        End If


        ' The second half is mixed the same way, using the weights of intPhi2M and intPhi2S.
        flgrNotenliste(intSchuelerRow, intPhi2H) = Gewichtung(flgrNotenliste(intSchuelerRow, intPhi2M), flgrNotenliste(intSchuelerRow, intPhi2S), dblGewichtungPhi2_PhiM, dblGewichtungPhi2_PhiS)
        ' For each kind, the two half-year means are weighted by the intPhi1H and intPhi2H
        ' percentages. Gewichtung passes through the single mean when one half has no marks.
        flgrNotenliste(intSchuelerRow, intPhiS) = Gewichtung(flgrNotenliste(intSchuelerRow, intPhi1S), flgrNotenliste(intSchuelerRow, intPhi2S), dblGewichtungPhiJZJ_PhiJZ, dblGewichtungJ_JZ)
        flgrNotenliste(intSchuelerRow, intPhiM) = Gewichtung(flgrNotenliste(intSchuelerRow, intPhi1M), flgrNotenliste(intSchuelerRow, intPhi2M), dblGewichtungPhiJZJ_PhiJZ, dblGewichtungJ_JZ)
        ' The year mark combines the oral and written year means. Example: intPhiM 2.75 at 40% and
        ' intPhiS 3.2 at 60% give (110 + 192) / 100 = 3.02, which the next step rounds to 3 in
        ' intPhiJZ.
        flgrNotenliste(intSchuelerRow, intPhiJ) = Gewichtung(flgrNotenliste(intSchuelerRow, intPhiM), flgrNotenliste(intSchuelerRow, intPhiS), dblGewichtungPhiJ_PhiM, dblGewichtungPhiJ_PhiS)
        If CInt(flgrNotenliste(intSchuelerRow, intPhiJ)) <> 0 Then
            flgrNotenliste(intSchuelerRow, intPhiJZ) = Math.Round(CDbl(flgrNotenliste(intSchuelerRow, intPhiJ)) + 0.00001, 0)
        End If

        'Zeugnisnoten vom letzen Jahr markieren
        ZeugnisMarkieren(flgrNotenliste, strklasse, strfach, intSchuelernummer, intSchuelerRow, intPhiJZ)
        ' Both calls must come after the rounding above, so that a stored mark for the column's
        ' NotenNr replaces the computed value instead of being overwritten by it.
        ZeugnisMarkieren(flgrNotenliste, strklasse, strfach, intSchuelernummer, intSchuelerRow, intPhiZZ)

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Zeugnisnoten vom letzen Jahr markieren
    '''   intPhiZ = intPhiJZ; Jahresnote vom letzen Jahr auslesen
    '''   intPhiZ = intPhiZZ; Halbjahresnote vom letzen Jahr auslesen
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="strklasse"></param>
    ''' <param name="strfach"></param>
    ''' <param name="intSchuelernummer"></param>
    ''' <param name="intSchuelerRow"></param>
    ''' <param name="intPhiZ"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Sub ZeugnisMarkieren(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal strklasse As String, ByVal strfach As String _
        , ByVal intSchuelernummer As Integer, ByVal intSchuelerRow As Integer, ByVal intPhiZ As Integer)
        ' Looks for exactly one NotenDaten row of this student, class and subject within the
        ' current school year whose NotenNr equals row 3 of the given summary column. When one is
        ' found, its Note replaces the cell and the cell is painted LightPink. No row, or several
        ' rows, leave the computed value in place.
        Dim strWhere As String
        Dim dtr() As System.Data.DataRow

        strWhere = "schuelernummer=" & intSchuelernummer & " AND Klasse='" & strklasse _
        & "' AND Fach = '" & strfach _
        & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
        & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
        & "' AND  NotenNr = '" & CStr(flgrNotenliste(3, intPhiZ)) & "'"

        dtr = dsLehrerkalender.Tables("NotenDaten").Select(strWhere)
        If dtr.Length = 1 Then
            'Mit roter Schrift und gelbem Hinweis aufsetzen
            flgrNotenliste(intSchuelerRow, intPhiZ) = dtr(0)("Note")
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intSchuelerRow, intPhiZ, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightPink).ToString)

        End If
    End Sub


    '''**********************************************************************************
    ''' <summary>
    ''' Nach einer kurzfristigen Auendeung von Noten
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <remarks></remarks>
    '''**********************************************************************************
    Public Shared Sub Berechnen(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String)
        ' Recomputes only the current row after a single edit. A student number of 0 or less ends
        ' the call. The selection arguments keep their defaults, so no cell gets selected.
        Dim intzeile, intSchuelernummer As Integer
        intSchuelernummer = Stammdaten.Schuelernummer(flgrNotenliste)
        If intSchuelernummer <= 0 Then Exit Sub
        intzeile = flgrNotenliste.Row
        BerechnenDurchschnitt(flgrNotenliste, cbo2KlasseText, cbo2FachText, intSchuelernummer, intzeile)
    End Sub

    '''**********************************************************************************
    ''' <summary>
    '''   Format der Noten
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub GridFormat(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal strklasse As String, ByVal strfach As String)
        ' Applies colours, numbering and merging once the data is in place; every exit of
        ' GridFuellen calls it. It queries the NotenNr 0 rows again only to know how many student
        ' rows to number.
        Dim dtrNotendaten() As System.Data.DataRow
        Dim dtrBeurteilungen() As System.Data.DataRow
        Dim dtrBeurteilung() As System.Data.DataRow
        Dim objCellRange As C1.Win.C1FlexGrid.CellRange
        Dim cstBackground As C1.Win.C1FlexGrid.CellStyle
        Dim i As Integer
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim m As Integer = 0
        Dim n As Integer = 0
        Dim strNote As String

        flgrNotenliste.Styles.Frozen.BackColor = Color.White
        cstBackground = flgrNotenliste.Styles.Add("DurchschnittHintergrund")
        cstBackground.BackColor = Color.DarkCyan

        'Bestimmung der Anzahl Beurteilungen ( 500 und 500a muendliche Endnote )
        Dim str = "NotenNr='0' AND Klasse='" & strklasse & "' AND Fach = '" & strfach _
            & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
            & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
        dtrNotendaten = dsLehrerkalender.Tables("NotenDaten").Select(str)
        'Aufzaehlungszeichnungen zeichnen und einfaerben
        For j = intPhi1M + 1 To flgrNotenliste.Cols.Count - 1
            If CStr(flgrNotenliste(0, j)) <> vbNullString Then
                If Not RaldeRix.IsGerade(j) Then
                    SchemaDarstellung.SetFlgrStyle(flgrNotenliste, j, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.White).ToString)
                End If
            End If
        Next

        ' Writes 1, 2, 3 and so on into column 0 of the student rows in their current, sorted
        ' order. It passes each row index for which IsGerade of the running count is false to
        ' SetFlgrStyle with "ZweiteZeileHintergrund".
        For l = 0 To dtrNotendaten.Length - 1
            n = l + Schueler.intSchuelerTopRow
            flgrNotenliste(n, 0) = l + 1
            If Not RaldeRix.IsGerade(l) Then
                SchemaDarstellung.SetFlgrStyle(flgrNotenliste, -1, n, "KalenderBlatt", 8, "Arial", FontStyle.Regular, "ZweiteZeileHintergrund")
            End If
        Next


        ' Copying row 0 into row 1 gives both fixed cells the same text, so the fixed-only merging
        ' set below joins them into one header cell. AfterEdit compares row 1 with "ZZ" and "JZ",
        ' which matches here when row 0 holds that Kuerzel.
        flgrNotenliste(1, intPhiJZ) = flgrNotenliste(0, intPhiJZ)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhiJZ, "KalenderBlatt", 12, "Arial", FontStyle.Regular, "2086897")

        ' Each header colour follows the pairing that BerechnenDurchschnitt uses. Rows 0 and 1 are
        ' styled separately because row 1 carries the weights, except where it was copied from row
        ' 0.
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhiJ, "KalenderBlatt", 12, "Verdana", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhiS, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhiS, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhiM, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.GreenYellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhiM, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)

        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhi2H, "KalenderBlatt", 12, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhi2H, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhi2S, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhi2S, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)

        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhi2M, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.GreenYellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhi2M, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)

        flgrNotenliste(1, intPhiZZ) = flgrNotenliste(0, intPhiZZ)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhiZZ, "KalenderBlatt", 8, "Arial", FontStyle.Regular, "2086897")

        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhi1H, "KalenderBlatt", 12, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhi1H, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhi1S, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhi1S, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 0, intPhi1M, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.GreenYellow).ToString)
        SchemaDarstellung.SetFlgrStyle(flgrNotenliste, 1, intPhi1M, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)

        flgrNotenliste(1, intPhiJ) = flgrNotenliste(0, intPhiJ)

        ' Replaces the RestrictAll merging set by Initialisierung, because GridFormat runs after
        ' it. Only fixed cells merge now: columns 0 to 2, still flagged by Initialisierung, plus
        ' intPhiJZ, intPhiZZ and intPhiJ.
        flgrNotenliste.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        flgrNotenliste.Cols(intPhiJZ).AllowMerging = True
        flgrNotenliste.Cols(intPhiZZ).AllowMerging = True
        flgrNotenliste.Cols(intPhiJ).AllowMerging = True
        ' The styles for the whole summary columns apply only when the grid has more than intPhi2H
        ' + 1 columns, that is at least 10.
        If flgrNotenliste.Cols.Count - 1 > intPhi2H Then
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhiJZ, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, "2086897")
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhiJ, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhiS, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhiM, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.LawnGreen).ToString)

            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhi2H, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhi2S, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhi2M, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.LawnGreen).ToString)

            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhiZZ, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, "2086897")
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhi1H, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.DeepSkyBlue).ToString)
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhi1S, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.Yellow).ToString)
            SchemaDarstellung.SetFlgrStyle(flgrNotenliste, intPhi1M, -1, "KalenderBlatt", 8, "Arial", FontStyle.Regular, System.Drawing.ColorTranslator.ToOle(Color.LawnGreen).ToString)
        End If

        flgrNotenliste.Styles.EmptyArea.BackColor = Color.White

        ' Centring comes after the numbers are written, so it covers every numbered row.
        RangeNr(flgrNotenliste)
    End Sub ' GridFormat

    '''**********************************************************************************
    ''' <summary>
    '''   Range von Nr. 
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub RangeNr(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid)
        ' StyleNew on the range from row 0 to the last row of column 0 centres the "Nr." header
        ' and the numbers both horizontally and vertically.
        flgrNotenliste.GetCellRange(0, 0, flgrNotenliste.Rows.Count - 1, 0).StyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub ' RangeNr

    '''**********************************************************************************
    ''' <summary>
    '''   Datum zu Note
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Function Datum(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2Klasse As System.Windows.Forms.ComboBox, ByVal cbo2Fach As System.Windows.Forms.ComboBox) As Date
        ' Finds the date of the mark in the current cell. It looks for the NotenDaten row of the
        ' current student, class and subject whose NotenNr is row 3 of the current column and
        ' whose Note equals the cell text. The search covers every school year and takes the first
        ' match.
        Dim strNote As String
        Dim datDatum As Date
        Dim dtr() As System.Data.DataRow

        Dim i, m As Integer
        m = 0
        m = Stammdaten.Schuelernummer(flgrNotenliste)
        ' An empty row-3 header converts to 0 here, so the query then asks for NotenNr 0.
        i = flgrNotenliste(3, flgrNotenliste.Col)

        Dim Str As String
        Str = "schuelernummer=" & m & " AND Klasse='" & cbo2Klasse.Text _
            & "' AND Fach = '" & cbo2Fach.Text _
            & "' AND Note='" & CStr(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) & "' AND NotenNr=" & i

        dtr = dsLehrerkalender.Tables("NotenDaten").Select(Str)

        If dtr.Length > 0 Then
            datDatum = dtr(0)("Datum")
        Else
            ' With no match the function ends before assigning, so the caller receives the default
            ' Date value and no error.
            Exit Function
        End If

        Datum = datDatum
    End Function 'Datum

    '''**********************************************************************************
    ''' <summary>
    '''   Spalten der Halbjahres- und Zeugnisnoten ein- oder ausblenden
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub ToolbarHalbjahr(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal ToolBarButtonHalbesjahr As System.Windows.Forms.ToolBarButton)
        ' The button is recognised only by its tooltip text, compared without regard to case, and
        ' a button with any other tooltip changes nothing. Pushed shows that button's group of
        ' summary columns together with intPhiZZ, and released hides the group.
        If ToolBarButtonHalbesjahr.ToolTipText.ToLower = "1. Halbesjahr".ToLower Then
            If ToolBarButtonHalbesjahr.Pushed = True Then
                'Halbjahrsdurchschnitt des ersten Halbjahres anzeigen
                flgrNotenliste.Cols(intPhiZZ).Visible = True
                flgrNotenliste.Cols(intPhi1H).Visible = True
                flgrNotenliste.Cols(intPhi1S).Visible = True
                flgrNotenliste.Cols(intPhi1M).Visible = True
            Else
                ' intPhiZZ belongs to all three groups, so it is hidden only when the key columns
                ' of the other two groups, here intPhi2H and intPhiJ, are hidden too. Example:
                ' with the first half and the Zeugnis group showing, releasing the first-half
                ' button keeps intPhiZZ because intPhiJ is visible.
                If flgrNotenliste.Cols(intPhi2H).Visible = False And flgrNotenliste.Cols(intPhiJ).Visible = False Then
                    flgrNotenliste.Cols(intPhiZZ).Visible = False
                End If
                flgrNotenliste.Cols(intPhi1H).Visible = False
                flgrNotenliste.Cols(intPhi1S).Visible = False
                flgrNotenliste.Cols(intPhi1M).Visible = False
            End If

        ElseIf ToolBarButtonHalbesjahr.ToolTipText.ToLower = "2. Halbesjahr".ToLower Then
            If ToolBarButtonHalbesjahr.Pushed = True Then
                'Halbjahrsdurchschnitt des zweiten Halbjahres anzeigen
                flgrNotenliste.Cols(intPhiZZ).Visible = True
                flgrNotenliste.Cols(intPhi2H).Visible = True
                flgrNotenliste.Cols(intPhi2S).Visible = True
                flgrNotenliste.Cols(intPhi2M).Visible = True
            Else
                ' Same rule for the second half: intPhiZZ stays while intPhi1H or intPhiJ is
                ' visible.
                If flgrNotenliste.Cols(intPhi1H).Visible = False And flgrNotenliste.Cols(intPhiJ).Visible = False Then
                    flgrNotenliste.Cols(intPhiZZ).Visible = False
                End If
                flgrNotenliste.Cols(intPhi2H).Visible = False
                flgrNotenliste.Cols(intPhi2S).Visible = False
                flgrNotenliste.Cols(intPhi2M).Visible = False
            End If
        ElseIf ToolBarButtonHalbesjahr.ToolTipText.ToLower = "Zeugnis".ToLower Then
            If ToolBarButtonHalbesjahr.Pushed = True Then
                'Noten vom letzen Zeugnis anzeigen
                flgrNotenliste.Cols(intPhiZZ).Visible = True
                flgrNotenliste.Cols(intPhiJZ).Visible = True
                flgrNotenliste.Cols(intPhiJ).Visible = True
                flgrNotenliste.Cols(intPhiS).Visible = True
                flgrNotenliste.Cols(intPhiM).Visible = True
            Else
                ' Same rule for the Zeugnis group: intPhiZZ stays while either half-year result
                ' column is visible.
                If flgrNotenliste.Cols(intPhi1H).Visible = False And flgrNotenliste.Cols(intPhi2H).Visible = False Then
                    flgrNotenliste.Cols(intPhiZZ).Visible = False
                End If
                flgrNotenliste.Cols(intPhiJZ).Visible = False
                flgrNotenliste.Cols(intPhiJ).Visible = False
                flgrNotenliste.Cols(intPhiS).Visible = False
                flgrNotenliste.Cols(intPhiM).Visible = False
            End If
        End If

    End Sub 'ToolbarHalbjahr

    '''**********************************************************************************
    ''' <summary>
    '''	Note zu Punkte
    ''' </summary>
    ''' <param name="Note"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Function TendenzNote(ByVal Note As String) As Double
        ' Turns a mark string into a number for averaging. A "-" anywhere flips the sign and adds
        ' a quarter, so "-3" becomes 3.25. A "+" subtracts a quarter, so "+2" becomes 1.75. A
        ' plain number converts unchanged, and an empty string gives 0.
        If Note.IndexOf("-") >= 0 Then
            TendenzNote = CDbl(Note) * -1 + 0.25
        ElseIf Note.IndexOf("+") >= 0 Then
            TendenzNote = CDbl(Note) - 0.25
        ElseIf Note = vbNullString Then
            TendenzNote = 0
        Else
            TendenzNote = CDbl(Note)
        End If
    End Function ' TendenzNote

    '''**********************************************************************************
    ''' <summary>
    '''	Gewichtung der zwei Noten
    ''' </summary>
    ''' <param name="dblGewichtung1"></param>
    ''' <param name="dblNote1"></param>
    ''' <param name="dblGewichtung2"></param>
    ''' <param name="dblNote2"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Function Gewichtung(ByVal dblNote1 As Double, ByVal dblNote2 As Double, ByVal dblGewichtung1 As Double, ByVal dblGewichtung2 As Double) As String
        ' Weighted mean of two marks, where 0 means missing. With one mark missing the other is
        ' returned unweighted. With both present the result is (n1*w1 + n2*w2)/(w1 + w2) rounded
        ' to two places, so 2 at 40 and 4 at 60 give 3.2. With both missing it returns Nothing, so
        ' the cell shows empty. Callers pass grid cells, and an empty cell converts to 0 and
        ' counts as missing.
        If dblNote1 = 0.0 And dblNote2 <> 0.0 Then
            Gewichtung = dblNote2
        ElseIf dblNote2 = 0.0 And dblNote1 <> 0.0 Then
            Gewichtung = dblNote1
        ElseIf dblNote1 + dblNote2 <> 0.0 Then
            Gewichtung = Math.Round((dblNote1 * dblGewichtung1 + dblNote2 * dblGewichtung2) / (dblGewichtung1 + dblGewichtung2), 2)
        Else
            Return Nothing
        End If
    End Function 'Gewichtung

    ''**********************************************************************************
    ''' <summary>
    '''	Neue Note in Db eintragen, Aenderungen bei der Note durchfuehren
    ''' </summary>
    ''' <param name="intSpalte"></param>
    ''' <param name="flgrNotenliste"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Sub Neu(ByVal intSpalte As Integer, ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As System.String)
        ' Writes the edited mark of the current row to NotenDaten under the NotenNr in row 3 of
        ' intSpalte. An existing row for that student, subject, class and NotenNr, from any school
        ' year, is updated, or deleted when the mark is empty. Otherwise a new row dated
        ' datAktuellertag is added. An existing row keeps its Datum, so an updated mark stays in
        ' its original half year for BerechnenDurchschnitt.
        Dim dtr() As System.Data.DataRow
        Dim dtrNew As System.Data.DataRow
        Dim strNote As String
        Dim i, intSchuelernummer As Integer
        Dim strFach As String
        Dim strKlasse As String
        Dim strwhere As String
        Dim bIsKorrekturhilfe As Boolean
        bIsKorrekturhilfe = IsKorrekturhilfe(flgrNotenliste, cbo2KlasseText, cbo2FachText)
        strKlasse = cbo2KlasseText
        strFach = cbo2FachText
        i = flgrNotenliste(3, intSpalte)
        ' Where the mark comes from depends only on IsKorrekturhilfe. When it holds, intSpalte
        ' contains the value Einzelnote has just converted and written there; otherwise the value
        ' comes from the cell being edited.
        If bIsKorrekturhilfe Then
            strNote = flgrNotenliste(flgrNotenliste.Row, intSpalte)
        Else
            strNote = flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)
        End If
        intSchuelernummer = Stammdaten.Schuelernummer(flgrNotenliste)
        ' A row without a student ends the call before anything is written.
        If intSchuelernummer <= 0 Then Exit Sub
        strwhere = "schuelernummer = '" & intSchuelernummer & "' AND Fach = '" & strFach & "' AND Klasse = '" & strKlasse & "' AND NotenNr = " & i
        dtr = dsLehrerkalender.Tables("NotenDaten").Select(strwhere)
        ' When several rows match, only the first one is changed or deleted.
        If dtr.Length > 0 Then
            'update
            If strNote <> vbNullString Then
                dtr(0)("Note") = strNote
                ' In change mode the edited cell holds the value typed for the correction, and it
                ' is stored as Punkte beside the mark. Otherwise, with a Korrekturhilfe, the typed
                ' value sits one column to the right of intSpalte.
                If intSpalteNoteAendern <> Nothing Then 'Korrektur
                    dtr(0)("Punkte") = CStr(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col))
                Else ' bei einer Einzelnote eine Korrekturhilfe ausfuehren
                    If bIsKorrekturhilfe Then
                        dtr(0)("Punkte") = CStr(flgrNotenliste(flgrNotenliste.Row, intSpalte + 1))
                    End If
                End If
            Else
                'Loeschen
                dtr(0).Delete()
            End If
        Else
            'insert
            dtrNew = dsLehrerkalender.Tables("NotenDaten").NewRow
            dtrNew("schuelernummer") = intSchuelernummer
            dtrNew("Fach") = strFach
            dtrNew("Klasse") = strKlasse
            dtrNew("Note") = strNote
            dtrNew("NotenNr") = i
            ' The insert date decides the half year in BerechnenDurchschnitt, and while it equals
            ' datAktuellertag it also gives the CornflowerBlue highlight.
            dtrNew("Datum") = datAktuellertag
            If bIsKorrekturhilfe Then
                dtrNew("Punkte") = CStr(flgrNotenliste.Item(flgrNotenliste.Row, intSpalte + 1))
            End If
            dsLehrerkalender.Tables("NotenDaten").Rows.Add(dtrNew)
        End If
    End Sub 'Neu

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Initialisierung des Grids
    ''' </summary>
    ''' <param name="flgrNotenliste">Grid auf welche formatiert wird</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Sub Initialisierung(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Sets fonts, widths and the fixed name headers right after GridFuellen clears the grid.
        ' Columns added later by BeurteilungsLeiste or GridFuellen keep the grid's default width.
        ' Rows 0 and 1 get the same texts in columns 0 to 2 so that merging can join them
        ' vertically.
        Dim i As Integer
        Dim intNoteBreite As Integer = 34
        Dim cstUeberschriftfont As C1.Win.C1FlexGrid.CellStyle
        Dim cstProzent As C1.Win.C1FlexGrid.CellStyle
        Dim objCellRange As C1.Win.C1FlexGrid.CellRange

        cstUeberschriftfont = flgrNotenliste.Styles.Add("Ueberschriftfont")
        cstUeberschriftfont.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)

        cstProzent = flgrNotenliste.Styles.Add("Prozentfont")
        cstProzent.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

        With flgrNotenliste

            .Styles.Fixed.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            .Rows(0).Style = cstUeberschriftfont
            .Rows(1).Style = cstProzent

            .Cols(0).Width = 36
            .Cols(1).Width = 110
            .Cols(2).Width = 90
            For i = 3 To flgrNotenliste.Cols.Count - 1
                .Cols(i).Width = intNoteBreite
            Next
        End With

        objCellRange = flgrNotenliste.GetCellRange(0, 1, 1, 2)
        objCellRange.StyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        flgrNotenliste(0, 0) = "Nr."
        flgrNotenliste(0, 1) = "Name"     ' 1Spalte den Namen
        flgrNotenliste(0, 2) = "Vorname"     ' 1Spalte den Namen
        flgrNotenliste(1, 0) = flgrNotenliste(0, 0)
        flgrNotenliste(1, 1) = flgrNotenliste(0, 1)     ' 1Spalte den Namen
        flgrNotenliste(1, 2) = flgrNotenliste(0, 2)     ' 1Spalte den Namen

        ' GridFormat later replaces this with fixed-only merging, while the per-column flags for
        ' columns 0 to 2 set here remain.
        flgrNotenliste.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll
        flgrNotenliste.Cols(0).AllowMerging = True 'Nummer
        flgrNotenliste.Cols(1).AllowMerging = True 'Name
        flgrNotenliste.Cols(2).AllowMerging = True 'Vorname
    End Sub 'Initialisierung

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Lehreraenderungen zwischen zwei Spalten angeben
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2Klasse"></param>
    ''' <param name="cbo2Fach"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Sub AfterEdit(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid _
    , ByVal cbo2Klasse As System.Windows.Forms.ComboBox, ByVal cbo2Fach As System.Windows.Forms.ComboBox)

        ' Decides whether an edit may go on to Einzelnote. In a column without a row-0 header,
        ' Message.Noten.NeueBeurteilung must agree and Beurteilung.Einfuegen must succeed,
        ' otherwise the entry is cleared or the edit ends. In a column with a header and a
        ' NotenNr, apart from those whose row 1 reads "ZZ" or "JZ", typing is allowed only where
        ' IsEinzelnote holds. Anything else is reset to the value captured by BeforeEdit, and the
        ' user is told.
        Dim intSpalte As Integer = flgrNotenliste.Col
        If CStr(flgrNotenliste(0, flgrNotenliste.Col)) = vbNullString Then
            If Message.Noten.NeueBeurteilung Then
                If Not Beurteilung.Einfuegen(flgrNotenliste, intSpalte, cbo2Klasse.Text, cbo2Fach.Text) Then
                    Exit Sub
                End If
            Else
                flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = Nothing
                Exit Sub
            End If
        Else
            If CStr(flgrNotenliste(1, flgrNotenliste.Col)) <> "ZZ" And CStr(flgrNotenliste(1, flgrNotenliste.Col)) <> "JZ" Then
                If CStr(flgrNotenliste(3, flgrNotenliste.Col)) <> vbNullString Then
                    If IsEinzelnote(flgrNotenliste, cbo2Klasse.Text, cbo2Fach.Text) Then

                    Else
                        flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                        Message.Noten.KorrekturhilfeAenderung()
                        Exit Sub
                    End If
                End If
            End If
        End If
        'Allgemein / Einzelnote/ Blattnote
        Einzelnote(flgrNotenliste, intSpalte, cbo2Klasse.Text, cbo2Fach.Text)

    End Sub 'AfterEdit

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Gymnasium Oberstufe , Noten von 1-15 Punkte und nicht von 1-6 wie die Mitelstufe bzw. jeden anderen Schultyp oder alle anderen Klassen
    ''' </summary>
    ''' <param name="strklasse">Klasse  Oberstufe</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function IsGymOberstufe(ByVal strklasse As String) As Boolean
        'Ermitteln der Klasse Stufe

        Dim dtr() As System.Data.DataRow
        Dim strWhere As String
        ' Reads the class's roberstufe for the year in which the current school year begins. Only
        ' exactly one Klasse row holding "0-15" gives true; no row, several rows or any other
        ' value give false. Einzelnote uses the result to allow 0 to 15, and KorrekturNoten uses
        ' it to pick the 15-point formulas.
        Dim intjahr As Integer = Schuljahr.Begin(datAktuellertag).Year
        Dim strJahr As String
        strJahr = intjahr.ToString
        strWhere = "klasse='" & strklasse & "' AND jahr='" & strJahr & "'"
        dtr = dsLehrerkalender.Tables("Klasse").Select(strWhere)

        If dtr.Length = 1 Then
            If CStr(dtr(0)("roberstufe")) = "0-15" Then
                Return True
            ElseIf CStr(dtr(0)("roberstufe")) = "1-6" Then
                Return False
            Else
                Return False
            End If
        Else
            Return False
        End If


    End Function ' Gymnasium Oberstufe

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Notenskala von 1-5 (Oesterreich)
    ''' </summary>
    ''' <param name="strklasse">Klasse</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function IsOesterreich(ByVal strklasse As String) As Boolean
        'Ermitteln der Klasse Stufe
        Dim dtr() As System.Data.DataRow
        Dim strWhere As String
        ' Same lookup as IsGymOberstufe, true only for a single row with roberstufe "1-5".
        ' Einzelnote then limits entries to 1 to 5, and KorrekturNoten picks the formulas that end
        ' at 5 and 1.
        Dim intjahr As Integer = Schuljahr.Begin(datAktuellertag).Year
        Dim strJahr As String
        strJahr = intjahr.ToString
        strWhere = "klasse='" & strklasse & "' AND jahr='" & strJahr & "'"
        dtr = dsLehrerkalender.Tables("Klasse").Select(strWhere)
        If dtr.Length = 1 Then
            If CStr(dtr(0)("roberstufe")) = "1-5" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function ' IsOesterreich

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Notenskala von 6-1 (Schweiz)
    ''' </summary>
    ''' <param name="strklasse">Klasse</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function IsSchweiz(ByVal strklasse As String) As Boolean
        'Ermitteln der Klasse Stufe
        Dim dtr() As System.Data.DataRow
        Dim strWhere As String
        ' Same lookup again, true only for "6-1". Einzelnote then limits entries to 1 to 6, and
        ' KorrekturNoten uses formulas in which more points give a higher number.
        Dim intjahr As Integer = Schuljahr.Begin(datAktuellertag).Year
        Dim strJahr As String
        strJahr = intjahr.ToString
        strWhere = "klasse='" & strklasse & "' AND jahr='" & strJahr & "'"
        dtr = dsLehrerkalender.Tables("Klasse").Select(strWhere)
        If dtr.Length = 1 Then
            If CStr(dtr(0)("roberstufe")) = "6-1" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function ' IsSchweiz

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Anzahl der Beurteilungen im aktuellen Schuljahr plus eins
    ''' </summary>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function NextBeurteilungAnzahl(ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As Integer
        ' Counts the assessments of the class and subject in the current school year and adds one.
        ' Other methods turn the result into columns. With 3 assessments it returns 4, so
        ' NextBeurteilungAnzahl - 1 + intPhi1M is the last assessment column (intPhi1M + 3) and
        ' NextBeurteilungAnzahl + intPhi1M is the column after it (intPhi1M + 4). Each call
        ' queries the table again.
        Dim dtr() As System.Data.DataRow
        Dim strKlasse As String
        Dim strFach As String
        Dim strWhere As String

        strKlasse = cbo2KlasseText
        strFach = cbo2FachText
        strWhere = "Klasse = '" & strKlasse & "' AND Fach = '" & strFach _
            & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
            & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
        dtr = dsLehrerkalender.Tables("Beurteilungen").Select(strWhere)
        NextBeurteilungAnzahl = dtr.Length + 1
    End Function


    '''*******************************************************************************************************************************************************
    ''' <summary>
    '''   Eingabe einer Note pruefen, umrechnen und speichern
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <remarks>
    ''' </remarks>
    '''*******************************************************************************************************************************************************
    Public Shared Sub Einzelnote(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String)
        ' Checks and stores one typed value by trying four cases in order: change mode,
        ' Korrekturhilfe, clearing, and a plain mark. Change mode is recognised by the colour
        ' 13755055 that AendernKorrekturNoten paints on the header of column intSpalteNoteAendern.
        ' The two converting cases write the KorrekturNoten result into the mark column, store it
        ' with Neu and recompute the row with Berechnen. Rejected input is reset to LastNoteBefore
        ' and reported through Message.Noten.Eingabe.
        If System.Drawing.ColorTranslator.ToOle(flgrNotenliste.GetCellStyle(0, intSpalteNoteAendern).BackColor).ToString = "13755055" Then
            ' In change mode any non-numeric entry, an empty one included, is rejected, so a
            ' stored value cannot be deleted this way.
            If Not (IsNumeric(CStr(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)))) Then
                Message.Noten.Eingabe()
                flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                Exit Sub
            End If
            ' Korrekturmethode reads header row 1 of the column after the last assessment. "Noten"
            ' means the typed value is itself a mark and is checked against the scale; anything
            ' else, also an empty cell, is checked against 0..MaxPunkteFehler.
            If LCase(Korrekturmethode(flgrNotenliste, cbo2KlasseText, cbo2FachText)) = "Noten".ToLower Then
                ' The scale checks run in order, and each rejects values outside its range after
                ' CInt rounding: 1 to 5 for "1-5" classes, 1 to 6 for "6-1" classes and for every
                ' other class that is not Oberstufe, and 0 to 15 for Oberstufe. Only Oberstufe
                ' values or values already within 1 to 6 reach the last test, so in effect it
                ' rejects anything outside 0 to 15. Example: 6.4 rounds to 6 and passes, while 6.6
                ' rounds to 7 and is rejected.
                If IsOesterreich(cbo2KlasseText) And (CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 5) Then
                    flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                ElseIf IsSchweiz(cbo2KlasseText) And (CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 6) Then
                    flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                ElseIf (Not IsGymOberstufe(cbo2KlasseText)) And (CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 6) Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                ElseIf IsGymOberstufe(cbo2KlasseText) And CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < 0 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 15 Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                Else
                    ' In change mode the converted mark goes into the column being changed, not
                    ' into the edited one. Neu then stores it under that column's NotenNr together
                    ' with the typed value as Punkte.
                    flgrNotenliste.Item(flgrNotenliste.Row, intSpalteNoteAendern) = KorrekturNoten(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Neu(intSpalteNoteAendern, flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                End If
            Else

                If Not IsPunkteBereich(flgrNotenliste, cbo2KlasseText, cbo2FachText) Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                Else
                    flgrNotenliste.Item(flgrNotenliste.Row, intSpalteNoteAendern) = KorrekturNoten(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Neu(intSpalteNoteAendern, flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                End If

            End If
        ElseIf IsKorrekturhilfe(flgrNotenliste, cbo2KlasseText, cbo2FachText) Then

            ' Korrekturhilfe case: the same checks apply, but the converted mark goes one column
            ' to the left of the edited cell and is stored under that column's NotenNr.
            ' IsKorrekturhilfe tests only the column after the last assessment, not the edited
            ' column.
            If Not (IsNumeric(CStr(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)))) Then
                Message.Noten.Eingabe()
                flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                Exit Sub
            End If
            If Korrekturmethode(flgrNotenliste, cbo2KlasseText, cbo2FachText).ToLower = "Noten".ToLower Then
                If IsOesterreich(cbo2KlasseText) And (CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 5) Then
                    flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                ElseIf IsSchweiz(cbo2KlasseText) And (CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 6) Then
                    flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                ElseIf (Not IsGymOberstufe(cbo2KlasseText)) And (CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 6) Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                ElseIf IsGymOberstufe(cbo2KlasseText) And CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < 0 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 15 Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                Else
                    ' Example with points, a linear key, the default scale and MaxPunkteFehler 40:
                    ' typing 30 writes 5 - 5*30/40 + 1 = 2.25 into Col - 1.
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col - 1) = KorrekturNoten(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Neu(intSpalte - 1, flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                End If
            Else
                If Not IsPunkteBereich(flgrNotenliste, cbo2KlasseText, cbo2FachText) Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
                    Message.Noten.Eingabe()
                Else
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col - 1) = KorrekturNoten(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Neu(intSpalte - 1, flgrNotenliste, cbo2KlasseText, cbo2FachText)
                    Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)
                End If
            End If

        ElseIf CStr(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) = vbNullString Then  'Einzelnote loeschen
            ' An emptied cell reaches Neu with an empty mark, which deletes the stored row, and
            ' Berechnen then drops that mark from the averages.
            Neu(intSpalte, flgrNotenliste, cbo2KlasseText, cbo2FachText)
            Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)

        ElseIf RaldeRix.IsBlank(CStr(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col))) Then   'Eingabe von Blanks ist nicht erlaubt
            ' An entry that RaldeRix.IsBlank flags is emptied before Neu, so it is treated as a
            ' deletion.
            flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = Nothing

            Neu(intSpalte, flgrNotenliste, cbo2KlasseText, cbo2FachText)
            Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)

        ElseIf Not (IsNumeric(CStr(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)))) Then
            Message.Noten.Eingabe()
            flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()

        ElseIf IsOesterreich(cbo2KlasseText) And (CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 5) Then
            flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
            Message.Noten.Eingabe()

        ElseIf IsSchweiz(cbo2KlasseText) And (CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 6) Then
            flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
            Message.Noten.Eingabe()

        ElseIf Not IsGymOberstufe(cbo2KlasseText) And (CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < -6 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > -1 And CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < 1 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 6) Then '5 Und 6 sind für die CH 
            flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
            Message.Noten.Eingabe()

        ElseIf IsGymOberstufe(cbo2KlasseText) And CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) < 0 Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > 15 Then
            flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = LastNoteBefore()
            Message.Noten.Eingabe()
        Else
            'Können alle Note bereits eingegeben sein
            If intSpalte < NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) - 1 + intPhi1M Then
                Neu(intSpalte, flgrNotenliste, cbo2KlasseText, cbo2FachText)
            ElseIf IsKorrekturhilfe(flgrNotenliste, cbo2KlasseText, cbo2FachText) Then
            Else
                Neu(NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) - 1 + intPhi1M, flgrNotenliste, cbo2KlasseText, cbo2FachText)
                flgrNotenliste.Item(flgrNotenliste.Row, NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) - 1 + intPhi1M) = flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)
                If flgrNotenliste.Col <> NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) - 1 + intPhi1M Then
                    flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = Nothing  'Nach dem Update den Col leeren
                End If
            End If
            ' Berechnen recomputes the row for every accepted plain mark, the moved one included.
            Berechnen(flgrNotenliste, cbo2KlasseText, cbo2FachText)
        End If

    End Sub 'Einzelnote

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Nur wenn letzte Note Korrekturhilfe Ende ist wir noch eine Beurteilung anghaengt
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function IsKorrekturhilfe(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As Boolean
        Dim strText As String

        ' True when row 1 of the column right after the last assessment contains "Korrekturhilfe
        ' Ende"; with 3 assessments that is column intPhi1M + 4. An empty cell there returns the
        ' default False.
        strText = flgrNotenliste.Item(1, NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) + intPhi1M)
        If strText = vbNullString Then
            Exit Function
        Else
            If strText.IndexOf("Korrekturhilfe Ende") >= 0 Then
                Return True
            End If
        End If

    End Function


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Zu einem Nummerierungsschlüssel muss eine Spaltennummer im Flexlist bereitgestellt werden
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="NotenNr"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function NotenNrCol(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal NotenNr As Integer) As Integer
        ' Returns the first column from 3 onward whose row-3 NotenNr equals the argument, or 0
        ' when none does. Summary columns carry a NotenNr too, so a number shared with one of them
        ' maps to that summary column first. CInt reads an empty header as 0.
        Dim i, intIndexKorrekturhilfe As Integer

        For i = 3 To flgrNotenliste.Cols.Count - 1
            If CInt(flgrNotenliste(3, i)) = NotenNr Then
                intIndexKorrekturhilfe = i
                Exit For
            End If
        Next
        Return intIndexKorrekturhilfe

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Unterschiede zwischen einer Korrekturhilfe und einer Einzelnote
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <returns>
    ''' Unterschiede zwischen einer Korrekturhilfe und einer Einzelnote wird ein Hinweis gemacht.
    ''' Bei der Notennummer wird die Nummer um eins erweitert!! (Einzelnote hat eine gerade zahl, Korrekturhilfe eine ungerade Zahl)
    ''' </returns>
    ''' <remarks>
    '''   Bei einer Einzelnote als Berechnungsgrundlage wo die Letze Korrekturhilfe eine ungrade zahl ein
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function NotenNr(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As String
        ' Gives the NotenNr text meant by the current column. With an active Korrekturhilfe it is
        ' the mark column on the left, as in Einzelnote; otherwise it is the current column's own
        ' NotenNr, or its left neighbour's when the current column has none.
        If IsKorrekturhilfe(flgrNotenliste, cbo2KlasseText, cbo2FachText) Then
            Return flgrNotenliste(3, flgrNotenliste.Col - 1)
        Else
            If CStr(flgrNotenliste(3, flgrNotenliste.Col)) = vbNullString Then
                Return flgrNotenliste(3, flgrNotenliste.Col - 1)
            Else
                Return flgrNotenliste(3, flgrNotenliste.Col)
            End If
        End If
    End Function ' NotenNr


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Korrekturmethode
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <remarks>
    ''' Beschriftung der Kopfzeile nach den moeglichen Bezeichnungen Punkte, Note, Fehler
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Korrekturmethode(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As String
        Dim strText As String
        Dim strKorrekturmethode As String

        ' Reads the same row-1 cell as IsKorrekturhilfe and returns the first of "Punkte", "Noten"
        ' or "Fehler" that it contains, checked in that order. Text containing none of them gives
        ' an empty result.
        strText = flgrNotenliste(1, NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) + intPhi1M)
        If strText <> vbNullString Then
            If strText.IndexOf("Punkte") >= 0 Then
                strKorrekturmethode = "Punkte"
            ElseIf strText.IndexOf("Noten") >= 0 Then
                strKorrekturmethode = "Noten"
            ElseIf strText.IndexOf("Fehler") >= 0 Then
                strKorrekturmethode = "Fehler"
            Else
                strKorrekturmethode = vbNullString
            End If
            Korrekturmethode = strKorrekturmethode
        Else
            Exit Function
        End If
    End Function 'Korrekturmethode

    ''' ************************************************************************************************************
    ''' <summary>
    '''	Noten bzw. Fehler oder Punkte in Noten umrechnen
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <returns>Note als Double z.B 3.5 etc.</returns>
    ''' <remarks>
    ''' </remarks>
    ''' ************************************************************************************************************
    Public Shared Function KorrekturNoten(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As Double
        Dim i, j As Integer
        Dim strKorrekturmethode, strMaxPunkteFehler, strNotenSchluessel As String
        Dim str As String
        Dim dtr() As System.Data.DataRow
        Dim str1 As String

        ' The assessment used for the conversion belongs to the changed column in change mode, and
        ' otherwise to the column left of the edited one. These are the same columns Einzelnote
        ' writes the result into.
        If intSpalteNoteAendern = 0 Then
            j = flgrNotenliste(3, flgrNotenliste.Col - 1)
        Else
            j = flgrNotenliste(3, intSpalteNoteAendern)
        End If

        str1 = "Klasse = '" & cbo2KlasseText & "' AND Fach = '" & cbo2FachText _
            & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
            & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
            & "' AND  NotenNr = '" & j & "'"
        dtr = dsLehrerkalender.Tables("Beurteilungen").Select(str1)

        ' Without an assessment row for that NotenNr, the function ends unassigned and returns 0.
        If dtr.Length <= 0 Then
            Exit Function
        End If

        If RaldeRix.DataRowNotNull(dtr(0), "Korrekturmethode") Then
            strKorrekturmethode = dtr(0)("Korrekturmethode")
        End If
        If RaldeRix.DataRowNotNull(dtr(0), "MaxPunkteFehler") Then
            strMaxPunkteFehler = dtr(0)("MaxPunkteFehler")
        End If
        If RaldeRix.DataRowNotNull(dtr(0), "NotenSchluessel") Then
            strNotenSchluessel = dtr(0)("NotenSchluessel")
        End If
        Dim dblNote As Double

        ' Korrekturmethode, MaxPunkteFehler and NotenSchluessel come from the assessment row, not
        ' from the header text. "Noten" passes the typed value through. "Punkte" and "Fehler" with
        ' a "Linear" key map 0 to MaxPunkteFehler straight onto the class's scale, an "IHK" key
        ' leaves 0, and any other method returns -255.
        If strKorrekturmethode = "Noten" Then
            dblNote = flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)

        ElseIf strKorrekturmethode = "Punkte" Then
            If strNotenSchluessel.ToLower = "Linear".ToLower Then
                If IsGymOberstufe(cbo2KlasseText) Then
                    ' Points, linear key, MaxPunkteFehler 40, typed 30: Oberstufe gives 15*30/40 =
                    ' 11.25, "1-5" gives 4 - 3 + 1 = 2, "6-1" gives 3.75 + 1 = 4.75, and other
                    ' classes give 5 - 3.75 + 1 = 2.25. The "/" operator divides in floating
                    ' point, so converting the inputs with CInt does not cut off the ratio.
                    dblNote = 15 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler)
                ElseIf IsOesterreich(cbo2KlasseText) Then
                    dblNote = 4.0 - 4 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler) + 1
                ElseIf IsSchweiz(cbo2KlasseText) Then
                    dblNote = 5 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler) + 1
                Else
                    dblNote = 5 - 5 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler) + 1
                End If
            ElseIf strNotenSchluessel.ToLower = "IHK".ToLower Then

            End If

        ElseIf strKorrekturmethode = "Fehler" Then
            If strNotenSchluessel.ToLower = "Linear".ToLower Then
                If IsGymOberstufe(cbo2KlasseText) Then
                    ' Errors, linear key, MaxPunkteFehler 40, typed 8: Oberstufe gives 15 - 3 =
                    ' 12, "1-5" gives 0.8 + 1 = 1.8, "6-1" gives 5 - 1 + 1 = 5, and other classes
                    ' give 1 + 1 = 2, so more errors produce a larger number there.
                    dblNote = 15 - 15 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler)
                ElseIf IsOesterreich(cbo2KlasseText) Then
                    dblNote = 4 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler) + 1
                ElseIf IsSchweiz(cbo2KlasseText) Then
                    dblNote = 5 - 5 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler) + 1
                Else
                    dblNote = 5 * CInt(flgrNotenliste(flgrNotenliste.Row, flgrNotenliste.Col)) / CInt(strMaxPunkteFehler) + 1
                End If
            ElseIf strNotenSchluessel.ToLower = "IHK".ToLower Then

            End If

        Else
            Return -255
        End If
        ' Rounded to two places, the same precision as the averages in BerechnenDurchschnitt.
        Return Math.Round(dblNote, 2)
    End Function 'Note

    ''' '''**********************************************************************************
    ''' <summary>
    '''   Nachschreiber
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2Klasse"></param>
    ''' <param name="cbo2Fach"></param>
    ''' <remarks>
    ''' </remarks>
    '''**********************************************************************************
    Public Shared Function Nachschreiber(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2Klasse As System.Windows.Forms.ComboBox, ByVal cbo2Fach As System.Windows.Forms.ComboBox) As Boolean
        Dim j, i, intSchulernummer As Integer
        Dim dtrNew As System.Data.DataRow
        intSpalteNoteAendern = 0
        j = flgrNotenliste(3, flgrNotenliste.Col - 1)

        ' The cells of the current column are tested, while the NotenNr comes from the column to
        ' its left. Each student with an empty cell and no row for this NotenNr yet (an earlier
        ' end of the column made one) gets a row flagged Nachschreiber, dated today and without a
        ' Note. The loop stops at the first row without a student number.
        For i = 4 To flgrNotenliste.Rows.Count - 1
            If CStr(flgrNotenliste(i, flgrNotenliste.Col)) = vbNullString Then
                intSchulernummer = Stammdaten.Schuelernummer(flgrNotenliste, i)
                If intSchulernummer <= 0 Then Exit For
                ' This existence test has no date filter, so a row for this NotenNr from any
                ' school year prevents a new one.
                If dsLehrerkalender.Tables("NotenDaten").Select("schuelernummer = " & intSchulernummer & " AND NotenNr = " & j & " AND Klasse = '" & cbo2Klasse.Text & "' AND Fach = '" & cbo2Fach.Text & "'").Length > 0 Then Continue For
                dtrNew = dsLehrerkalender.Tables("NotenDaten").NewRow
                dtrNew("schuelernummer") = intSchulernummer
                dtrNew("Fach") = cbo2Fach.Text
                dtrNew("Klasse") = cbo2Klasse.Text
                dtrNew("NotenNr") = j
                dtrNew("Datum") = datAktuellertag
                dtrNew("Nachschreiber") = True

                dsLehrerkalender.Tables("NotenDaten").Rows.Add(dtrNew)
            End If
        Next

    End Function 'Nachschreiber

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Prueft ob eine Note ein punktebasierende Note hat, somit um ein punkteschauen muss
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <returns>Wenn Einzelnote dann true, wenn Blattnote dann false</returns>
    ''' <remarks>Damit keine Korrekturmethode war sondern eine Einzelnote </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function IsEinzelnote(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As Boolean
        ' True only when exactly one assessment of the current school year has the current
        ' column's NotenNr and that assessment has no Korrekturmethode. A method, no match or
        ' duplicates all give false, and AfterEdit then refuses direct typing into the column.
        Dim intNotenNr As Integer = flgrNotenliste(3, flgrNotenliste.Col)
        Dim strwhere As String = "Klasse = '" & cbo2KlasseText & "' AND Fach = '" & cbo2FachText _
        & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
        & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
        & "' AND NotenNr = " & intNotenNr
        Dim dtr() As System.Data.DataRow = dsLehrerkalender.Tables("Beurteilungen").Select(strwhere)

        If dtr.Length = 1 Then
            If Not RaldeRix.DataRowNotNull(dtr(0), "Korrekturmethode") Then 'Wenn ein Punkteschlüssel vorhanden ist, dann ist es eindeutig eine Punktenote
                Return True 'Es ist nur eine Blattnote vorhanden z.B. Phi etc.
            End If
        End If
        Return False 'Es ist eine Einzelnote vorhanden
    End Function 'IsEinzelnote

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Kontrolle ob die Einzelnote im Punktebereich ist
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="cbo2KlasseText"></param>
    ''' <param name="cbo2FachText"></param>
    ''' <returns>Wahr,Falsch</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function IsPunkteBereich(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As Boolean
        ' The range check uses the assessment of the column left of the edited one, which is the
        ' column Korrekturhilfe entries are converted for.
        Dim intNotenNr As Integer = flgrNotenliste(3, flgrNotenliste.Col - 1)
        ' In change mode the range is the changed assessment's, as in KorrekturNoten.
        If intSpalteNoteAendern <> 0 Then intNotenNr = flgrNotenliste(3, intSpalteNoteAendern)
        Dim strwhere As String = "Klasse = '" & cbo2KlasseText & "' AND Fach = '" & cbo2FachText _
        & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
        & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
        & "' AND  NotenNr = '" & intNotenNr & "'"
        Dim dtr() As System.Data.DataRow = dsLehrerkalender.Tables("Beurteilungen").Select(strwhere)

        Dim strKorrekturmethode, strMaxPunkteFehler As String

        ' Without an assessment row the function ends unassigned and returns False, so Einzelnote
        ' rejects the entry.
        If dtr.Length <= 0 Then
            Exit Function
        End If

        If RaldeRix.DataRowNotNull(dtr(0), "Korrekturmethode") Then
            strKorrekturmethode = dtr(0)("Korrekturmethode")
        End If
        If RaldeRix.DataRowNotNull(dtr(0), "MaxPunkteFehler") Then
            strMaxPunkteFehler = dtr(0)("MaxPunkteFehler")
        End If
        ' Only "Punkte" and "Fehler" are bounded: the rounded entry must lie within 0 to
        ' MaxPunkteFehler, so with a maximum of 40 the value 40 passes and 41 fails. Every other
        ' method, including no method at all, accepts any value.
        If strKorrekturmethode = "Punkte" Or strKorrekturmethode = "Fehler" Then
            If CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) > CInt(strMaxPunkteFehler) Or CInt(flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col)) < 0 Then
                Return False
            End If
        Else
            Return True
        End If
        Return True

    End Function 'IsPunkteBereich


    ''' <summary>
    '''   Aendernkorrekturnoten ? aendern werden alle noten dieser spalte mit neuen punkten ueberschrieben 
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="intSpalte"></param>
    ''' <param name="cbo2Klasse"></param>
    ''' <param name="cbo2Fach"></param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub AendernKorrekturNoten(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal cbo2Klasse As System.Windows.Forms.ComboBox, ByVal cbo2Fach As System.Windows.Forms.ComboBox)
        Dim intCol As Integer
        Dim intKorrekturhilfe, intSchuelernummer As Integer
        Dim dtr() As System.Data.DataRow
        Dim strNote As String
        Dim str As String
        ' An empty or blank header means there is no assessment in that column, so change mode is
        ' not entered.
        If CStr(flgrNotenliste(0, intSpalte)) = vbNullString Or RaldeRix.IsBlank(CStr(flgrNotenliste(0, intSpalte))) Then
            Exit Sub
        End If

        ' Enters change mode, which Einzelnote uses to route edits. Nachschreiber and GridFuellen
        ' set it back to 0.
        intSpalteNoteAendern = intSpalte 'Leeren bei Nachschreiber und GridFuellen !!!!!!
        ' Einzelnote tests the header of this column for exactly this colour to detect change
        ' mode.
        flgrNotenliste.GetCellRange(0, intSpalte, flgrNotenliste.Rows.Count - 1, intSpalte).StyleNew.BackColor = SchemaDarstellung.Farbe(13755055)
        ' The stored points are shown in the column after the last assessment. A value typed there
        ' while in change mode is converted by KorrekturNoten for the changed column.
        intCol = NextBeurteilungAnzahl(cbo2Klasse.Text, cbo2Fach.Text) + intPhi1M
        intKorrekturhilfe = flgrNotenliste(3, intSpalte)
        For i As Integer = Schueler.intSchuelerTopRow To flgrNotenliste.Rows.Count - 1 'Erste Spalte bei Schuelernummer
            strNote = flgrNotenliste(i, intSpalte)
            If strNote <> vbNullString Then
                ' The student number comes from column 3 of each row, so the loop works correctly
                ' on sorted rows.
                intSchuelernummer = flgrNotenliste(i, 3)
                str = "schuelernummer = '" & intSchuelernummer & "' AND Klasse = '" & cbo2Klasse.Text _
                & "' AND Fach = '" & cbo2Fach.Text _
                & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
                & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
                & "' AND  NotenNr = '" & intKorrekturhilfe _
                & "' AND  Note = '" & strNote & "'"
                dtr = dsLehrerkalender.Tables("NotenDaten").Select(str)
                ' Matching on NotenNr and the displayed Note picks the student's row. Only a
                ' single match shows its Punkte; zero or several matches leave the cell as it is.
                If dtr.Length = 1 Then
                    flgrNotenliste(i, intCol) = CStr(dtr(0)("Punkte"))
                ElseIf dtr.Length > 0 Then
                    Continue For
                End If
            End If
        Next
    End Sub 'AendernKorrekturNoten


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	alle sich in Schueler.strLehrercode befindlichen Unterrichtsfaecher feststellen
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function FachListe() As ArrayList
        ' Lists the subjects in the Fach table for the year in which the current school year
        ' begins that have at least one lesson of strKlasseAktuelleStunde in Stunden within the
        ' school year. The list follows the Fach table's order and can be empty but is never
        ' Nothing. A subject listed twice for that year appears twice.
        Dim dtrFach() As System.Data.DataRow
        Dim dtr() As System.Data.DataRow
        Dim i As Integer
        Dim strFach, strWhere, strJahr As String
        Dim arlFach As New ArrayList

        strJahr = Schuljahr.Begin(datAktuellertag).Year
        strWhere = "jahr = " & strJahr

        dtrFach = dsLehrerkalender.Tables("Fach").Select(strWhere)

        If dtrFach.Length > 0 Then

            For i = 0 To dtrFach.Length - 1

                strFach = dtrFach(i)("fach")
                strWhere = "Klasse = '" & strKlasseAktuelleStunde & "' AND Fach = '" & strFach _
                    & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) _
                    & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'"
                dtr = dsLehrerkalender.Tables("Stunden").Select(strWhere)

                If dtr.Length > 0 Then
                    arlFach.Add(strFach) 'In Arrylist abfuellen
                End If

            Next

        End If

        Return arlFach 'Rueckgabe Arraylist oder auch nichts

    End Function ' FachListe 
    
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''	Ausfuellen der zweiten Kopfzeile ( Gewichtung ) der Beurteilungen
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="strklasse"></param>
    ''' <param name="strfach"></param>
    ''' <returns>Number of beurteilungen</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Shared Function BeurteilungsLeiste(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal strklasse As String, ByVal strfach As String) As Integer
        ' Writes one header column per assessment of the given class and subject in the current
        ' school year: Kuerzel in row 0, the weight plus "%" in row 1, Notenart in row 2 when
        ' present, and NotenNr in row 3. Columns and the four header rows are added as needed.
        Dim dtrBeurteilungen() As System.Data.DataRow
        Dim i, j, intIndexKorrekturhilfe As Integer
        Dim intStart As Integer
        Dim str As String
        Dim dblPunkte As Double

        'Wenn Durchschnitt der Klasse, dann Anzahl vom letzten Fach anwenden
        If strklasse = "Notendurchschnitt" Or strfach = "Notendurchschnitt" Then
            ' The pseudo class and subject "Notendurchschnitt" start at column 4, intPhiJZ, and so
            ' fill the summary headers. Real classes start after intPhi1M, so three assessments
            ' occupy intPhi1M + 1 to intPhi1M + 3.
            intStart = 4
        Else
            intStart = intPhi1M + 1
        End If

        'Bestimmung der Anzahl Beurteilungen ( 500 und 500a muendliche Endnote )
        str = "Klasse = '" & strklasse & "' AND Fach = '" & strfach _
            & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) _
            & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"

        dtrBeurteilungen = dsLehrerkalender.Tables("Beurteilungen").Select(str)

        ' Without assessments it returns 0 and leaves the grid untouched; GridFuellen then keeps
        ' only the two spare columns after intPhi1M.
        If dtrBeurteilungen.Length <= 0 Then
            Return 0
        End If

        For i = 0 To dtrBeurteilungen.Length - 1

            j = i + intStart
            'Breite
            If j > flgrNotenliste.Cols.Count - 1 Then
                flgrNotenliste.Cols.Count = j + 1
            End If
            If 3 > flgrNotenliste.Rows.Count - 1 Then
                flgrNotenliste.Rows.Count = 4
            End If

            'Befullung der Kopfzeile
            flgrNotenliste(0, j) = CStr(dtrBeurteilungen(i)("Kuerzel"))
            ' Row 1 must keep the "%", because GetGewichtung gives 0 for a weight without it.
            flgrNotenliste(1, j) = CStr(dtrBeurteilungen(i)("Gewichtung")) & "%"
            If RaldeRix.DataRowNotNull(dtrBeurteilungen(i), "Notenart") Then
                flgrNotenliste(2, j) = CStr(dtrBeurteilungen(i)("Notenart"))
            End If
            flgrNotenliste(3, j) = CStr(dtrBeurteilungen(i)("NotenNr"))

        Next
        Return dtrBeurteilungen.Length
    End Function 'BeurteilungsLeiste

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    '''	Umrechnung der %-Zeichen
    '''	Prozentzeichen der Gewichtung eliminieren
    ''' </summary>
    ''' <param name="flgrNotenliste"></param>
    ''' <param name="intColNote"></param>
    ''' <returns>Double</returns>
    ''' <remarks>
    ''' </remarks>
    ''' ----------------------------------------------------------------------------
    Public Shared Function GetGewichtung(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intColNote As Integer) As Double
        ' "40%" gives 40. A cell without "%", or an empty one, gives 0, so that column adds no
        ' weight. CDbl uses the current culture, so a decimal weight must use its separator.
        If InStr(CStr(flgrNotenliste.Item(1, intColNote)), "%") = 0 Then
            Exit Function
        End If
        Return CDbl(CStr(flgrNotenliste.Item(1, intColNote)).Remove(CStr(flgrNotenliste.Item(1, intColNote)).IndexOf("%"), 1))
    End Function 'GetGewichtung


    '''---------------------------------------------------------------
    ''' <summary>
    '''    Note vor der Veaenderung, um bei punkteeingabe nachzusehen, damit
    '''    die note wieder zurückgesetzt werden kann
    ''' </summary>
    ''' <param name="strLastNote"></param>
    ''' <remarks>
    ''' </remarks>
    '''---------------------------------------------------------------
    Public Shared Sub BeforeEdit(ByVal strLastNote As String)
        ' Only numeric previous values are kept, and anything else is remembered as Nothing, so
        ' restoring after a rejected entry empties the cell. A previous "3" comes back, while a
        ' previous "x" becomes empty.
        If IsNumeric(strLastNote) Then
            LastNote = strLastNote
        Else
            LastNote = Nothing
        End If
    End Sub 'BeforeEdit


    ''' ----------------------------------------------------------------------------
    ''' <summary>
    '''	Letzte Note vor der Tastatureingabe
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' ----------------------------------------------------------------------------
    Public Shared Function LastNoteBefore() As String
        ' Returns what BeforeEdit stored; AfterEdit and Einzelnote write it back into the cell
        ' when they reject input.
        Return LastNote
    End Function 'LastNoteBefore


    ''' <summary>
    ''' Plain accessor for its own field. BeforeEdit and LastNoteBefore use LastNote and do not read
    ''' or write this value.
    ''' </summary>
    Public Shared Property LastNote_Before() As String
        Get
            Return _LastNote_Before
        End Get
        Set(ByVal Value As String)
            _LastNote_Before = Value
        End Set
    End Property 'LastNote_Before

End Class 'Noten
