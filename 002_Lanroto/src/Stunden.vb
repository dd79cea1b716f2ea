''' <summary>
''' Looks up and edits a teacher calendar's lesson rows in the "Stunden", "Stunden1" and "Stunden7"
''' tables of dsLehrerkalender, keyed by date and lesson number. The access overloads select
''' matching rows into three shared arrays and may add missing link or note rows. The nested
''' StundenInhalte and Daten readers and writers then work on row 0 of those arrays, so an access
''' call for the right date and lesson must come first. Grid cells of flgrStundenplan and
''' flgrSchultag are mapped to lesson numbers and back, and copy and paste pass subject, class, room
''' and colour through a shared list. Saving and deleting can repeat weekly up to the end of the
''' half year, while the nested Zelle and Farbe classes place and fill combo boxes and colour grid
''' cells.
''' </summary>
Public Class Stunden

    ''' <summary>
    ''' Rows of "Stunden" for the last selected date and lesson, the lesson rows that receive Fach,
    ''' Klasse, Raum and Farbe; set by the access overloads and accessNotiz and read through row 0
    ''' by most reading and saving methods.
    ''' </summary>
    Private Shared drStunde() As DataRow
    ''' <summary>
    ''' Rows of "Stunden1", which hold link fields such as HyperLink4; the link readers and writers
    ''' use only row 0.
    ''' </summary>
    Private Shared drStunde1() As DataRow
    ''' <summary>
    ''' Rows of "Stunden7", which hold note text split over numbered columns such as Vorhaben1 to
    ''' Vorhaben4; StundenInhalte.lesen gives a row here precedence over the lesson row.
    ''' </summary>
    Private Shared drStunde7() As DataRow

    ''' <summary>
    ''' Clipboard for copy and paste between cells: kopieren fills it with the parts of the cell
    ''' text followed by the cell colour as a Win32 integer, and Einfuegen reads it back from the
    ''' end.
    ''' </summary>
    Shared alstEnvironmentNewLine As New ArrayList


    ''' <summary>
    ''' Prepares a note for a lesson slot that may have no lesson row. After the base selection it
    ''' adds a "Stunden1" row to an existing lesson, or a "Stunden7" row when neither a lesson row
    ''' nor a note row exists. With lesson 0 nothing is selected, and the length of whatever
    ''' drStunde held before is returned. Otherwise it returns the lesson row count, or the note row
    ''' count when a note row had to be created for a slot without a lesson.
    ''' </summary>
    Public Shared Function access(ByVal datDatum As Date, ByVal intStunde As Integer, ByVal txtTextBox As String) As Integer
        Dim strFilter As String
        ' VB turns the Integer into a Boolean, so any nonzero lesson number takes this branch and
        ' lesson 0 takes the empty Else.
        If intStunde Then
            ' The date goes in through the format #M/d/yy#, where # is copied literally and the
            ' slashes follow the current culture's date separator, giving a DataTable date
            ' literal; lesson 5 adds " AND Stunde = 5".
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & intStunde
            ' Loads the three row sets and adds the note row of a lesson that has none.
            access(datDatum, intStunde)
            ' And evaluates both sides; a lesson row without a link row gets an empty link row, so
            ' a link can later be written to drStunde1(0).
            If drStunde.Length > 0 And drStunde1.Length <= 0 Then
                NeuerDatensatz(datDatum, intStunde, "Stunden1")
                drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
            ElseIf drStunde.Length <= 0 And drStunde7.Length <= 0 Then
                ' Neither a lesson row nor a note row exists, so a bare note row is created to
                ' hold a note on an empty slot; the reselect below picks it up.
                NeuerDatensatz(datDatum, intStunde, "Stunden7")
                drStunde7 = dsLehrerkalender.Tables("Stunden7").Select(strFilter)
                ' After the add the note count is normally 1, so the caller gets a nonzero result
                ' even though drStunde is still empty.
                If drStunde7.Length Then
                    Return drStunde7.Length
                End If
            End If
        Else
        End If
        Return drStunde.Length
    End Function

    ''' <summary>
    ''' Selects lesson and link rows and, for a nonzero lesson, makes sure a "Stunden1" row exists
    ''' whether or not a lesson row does, so a link can always be written to drStunde1(0). drStunde7
    ''' is left from the previous selection. Lesson 0 selects every lesson and link row of the day.
    ''' Returns the lesson row count.
    ''' </summary>
    Public Shared Function access(ByVal datDatum As Date, ByVal intStunde As Integer, ByVal HyperLink As DavidVidmar.Windows.Forms.LinkTextBox) As Integer
        Dim strFilter As String
        If intStunde Then
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & intStunde
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
            ' Creating the link row here is what lets Daten.speichern and StundenInhalte.speichern
            ' for links find a target.
            If drStunde1.Length <= 0 Then
                NeuerDatensatz(datDatum, intStunde, "Stunden1")
                drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
            End If
        Else
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#")
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
        End If
        Return drStunde.Length
    End Function

    ''' <summary>
    ''' Base selection used by Speichern, Loeschen, Fuellen and the other overloads. For a nonzero
    ''' lesson it loads all three arrays and adds an empty "Stunden7" note row to an existing lesson
    ''' that has none. For lesson 0 it selects the whole day in "Stunden" and "Stunden1" only, and
    ''' drStunde7 keeps its earlier content. Returns the number of lesson rows.
    ''' </summary>
    Public Shared Function access(ByVal datDatum As Date, ByVal intStunde As Integer) As Integer
        Dim strFilter As String
        If intStunde Then

            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & intStunde
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
            drStunde7 = dsLehrerkalender.Tables("Stunden7").Select(strFilter)
            ' Only an existing lesson gets an automatic note row; a slot without a lesson stays
            ' without one here.
            If drStunde.Length > 0 And drStunde7.Length <= 0 Then
                NeuerDatensatz(datDatum, intStunde, "Stunden7")
                drStunde7 = dsLehrerkalender.Tables("Stunden7").Select(strFilter)
            End If
        Else
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#")
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
        End If
        Return drStunde.Length
    End Function

    ''' <summary>
    ''' Whole-day selection: intStunde is fixed at 0, so only the Else branch runs, loading every
    ''' "Stunden" and "Stunden1" row of the date while drStunde7 is left untouched. Returns the
    ''' day's lesson row count.
    ''' </summary>
    Public Shared Function access(ByVal datDatum As Date) As Integer
        Dim strFilter As String
        Dim intStunde As Integer = 0

        If intStunde Then
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & intStunde
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
        Else
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#")
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
        End If
        Return drStunde.Length

    End Function

    ''' <summary>
    ''' Tells whether the day holds a note or link that is not attached to a lesson. It returns True
    ''' when there are no lesson rows but at least one note or link row, or when any note or link
    ''' row has a Stunde value that no lesson row has. It reloads all three shared arrays for the
    ''' whole day as a side effect. Example: lessons 1 and 3 with a note at lesson 2 give True; a
    ''' note only at lesson 3 gives False.
    ''' </summary>
    Public Shared Function accessNotiz(ByVal datDatum As Date) As Boolean
        Dim strFilter As String
        strFilter = "Datum = " & datDatum.ToString("#M/d/yy#")
        drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
        drStunde1 = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
        drStunde7 = dsLehrerkalender.Tables("Stunden7").Select(strFilter)
        If drStunde.Length = 0 And (False Or drStunde7.Length > 0 Or drStunde1.Length > 0) Then
            Return True ' Notiz ohne vorhandene Stunden ist da
        Else
            Dim bool As Boolean
            Dim j, k As Integer
            ' Each note row is matched against all lesson rows by Stunde; the first note without a
            ' matching lesson ends the search with True.
            For k = 0 To drStunde7.Length - 1
                bool = False
                For j = 0 To drStunde.Length - 1
                    If CInt(drStunde7(k).Item("Stunde")) = CInt(drStunde(j).Item("Stunde")) Then
                        bool = True
                    End If
                Next
                If bool = False Then
                    Return True ' Notiz unter vorhandener Stunde ist da
                End If
            Next
            ' The same matching for link rows, which is only reached when every note row had its
            ' lesson.
            For k = 0 To drStunde1.Length - 1
                bool = False
                For j = 0 To drStunde.Length - 1
                    If CInt(drStunde1(k).Item("Stunde")) = CInt(drStunde(j).Item("Stunde")) Then
                        bool = True
                    End If
                Next
                If bool = False Then
                    Return True ' Hyperlinkeintrag unter vorhandener Stunde ist da
                End If
            Next
            ' Also reached when the day has no rows at all, since both loops are then empty.
            Return False
        End If

    End Function

    ''' <summary>
    ''' Answers for one lesson slot whether it holds only a note or link: False when a lesson row
    ''' exists, True when a "Stunden1" or "Stunden7" row exists without one, and False when the slot
    ''' is empty.
    ''' </summary>
    Public Shared Function accessStundenNotiz(ByVal datDatum As Date, ByVal intStunde As Integer) As Boolean

        ' This local array hides the shared field, so the check leaves the shared selection
        ' unchanged.
        Dim drStunde() As DataRow
        Dim strFilter As String

        strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & intStunde

        drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
        If drStunde.Length > 0 Then
            Return False
        Else
            drStunde = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
            If drStunde.Length > 0 Then
                Return True
            Else
                drStunde = dsLehrerkalender.Tables("Stunden7").Select(strFilter)
                If drStunde.Length > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Scans lessons 1 to 20 in order and decides by the first number that has any row in the three
    ''' tables: False if that row is a lesson, True if it is a link or note. Example: nothing at
    ''' lesson 1, a lesson row at 2 and a note at 4 return False at 2, and lesson 4 is never looked
    ''' at. Returns False when none of the 20 numbers has a row.
    ''' </summary>
    Public Shared Function accessStundenNotiz(ByVal datDatum As Date) As Boolean

        Dim drStunde() As DataRow, i As Integer
        Dim strFilter As String

        For i = 1 To 20
            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & i
            drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
            If drStunde.Length > 0 Then
                Return False
            Else
                drStunde = dsLehrerkalender.Tables("Stunden1").Select(strFilter)
                If drStunde.Length > 0 Then
                    Return True
                Else
                    drStunde = dsLehrerkalender.Tables("Stunden7").Select(strFilter)
                    If drStunde.Length > 0 Then
                        Return True
                    End If
                End If
            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Appends a row with only Datum and Stunde to the named table; only "Stunden" rows also get a
    ''' default colour. The new row is not put into the shared arrays, so callers reselect to reach
    ''' it.
    ''' </summary>
    Public Shared Sub NeuerDatensatz(ByVal datDatum As Date, ByVal intStunde As Integer, ByVal Tabelle As String)
        Dim drStundeNeu As DataRow
        ' The Win32 colour value for white: 255 red + 255 green × 256 + 255 blue × 65536 =
        ' 16777215, the same number Daten.speichern writes for a white Color.
        Dim intStundenfarbe As Integer = 255 + 255 * 256 + 255 * 256 * 256

        ' Neuen Datensatz eintragen
        drStundeNeu = dsLehrerkalender.Tables(Tabelle).NewRow
        drStundeNeu("Datum") = DateTime.Parse(datDatum.ToString)
        drStundeNeu("Stunde") = intStunde
        If Tabelle = "Stunden" Then
            drStundeNeu("Farbe") = intStundenfarbe
        End If
        dsLehrerkalender.Tables(Tabelle).Rows.Add(drStundeNeu)

    End Sub

    ''' <summary>
    ''' Moves text from an old table into a new one, only while the target table is still empty. For
    ''' every source row, Datum and Stunde are copied, and Plan, Vorhaben, Durchgefuehrt and
    ''' Bemerkung go into Plan1, Vorhaben1, Durchgefuehrt1 and Bemerkung1 of a new row. The four
    ''' source fields are then cleared, while the source row itself stays.
    ''' </summary>
    Public Shared Sub NeueTabelle(ByVal ExportTabelleNeu As String, ByVal ImportTabelleAlt As String)

        Dim drStundeTabelleAlt() As DataRow = dsLehrerkalender.Tables(ExportTabelleNeu).Select
        ' Length converts to Boolean, so any existing row in the target ends the call, and a
        ' second run cannot duplicate rows.
        If drStundeTabelleAlt.Length Then
            Exit Sub
        End If
        Dim drStundeTabelle() As DataRow = dsLehrerkalender.Tables(ImportTabelleAlt).Select
        Dim drStundeTabelleNeu As DataRow
        Dim i As Integer
        For i = 0 To drStundeTabelle.Length - 1
            drStundeTabelleNeu = dsLehrerkalender.Tables(ExportTabelleNeu).NewRow
            ' Neueinträge in die neue Notizentabelle weiterleiten
            If DataRowNotNull(drStundeTabelle(i), "Datum", Nothing, Nothing, Nothing, Nothing) Then
                ' Fields that fail DataRowNotNull are left unset in the new row.
                drStundeTabelleNeu("Datum") = DateTime.Parse(CStr(drStundeTabelle(i).Item("Datum")))
            End If
            If DataRowNotNull(drStundeTabelle(i), "Stunde", Nothing, Nothing, Nothing, Nothing) Then
                drStundeTabelleNeu("Stunde") = CInt(drStundeTabelle(i).Item("Stunde"))
            End If
            If DataRowNotNull(drStundeTabelle(i), "Plan", Nothing, Nothing, Nothing, Nothing) Then
                ' These numbered names match the Name1 to Name4 columns that StundenInhalte.lesen
                ' joins, so migrated text appears as the first part of a note.
                drStundeTabelleNeu("Plan1") = CStr(drStundeTabelle(i).Item("Plan"))
            End If
            If DataRowNotNull(drStundeTabelle(i), "Vorhaben", Nothing, Nothing, Nothing, Nothing) Then
                drStundeTabelleNeu("Vorhaben1") = CStr(drStundeTabelle(i).Item("Vorhaben"))
            End If
            If DataRowNotNull(drStundeTabelle(i), "Durchgefuehrt", Nothing, Nothing, Nothing, Nothing) Then
                drStundeTabelleNeu("Durchgefuehrt1") = CStr(drStundeTabelle(i).Item("Durchgefuehrt"))
            End If
            If DataRowNotNull(drStundeTabelle(i), "Bemerkung", Nothing, Nothing, Nothing, Nothing) Then
                drStundeTabelleNeu("Bemerkung1") = CStr(drStundeTabelle(i).Item("Bemerkung"))
            End If
            dsLehrerkalender.Tables(ExportTabelleNeu).Rows.Add(drStundeTabelleNeu)
            ' Alte Eintragungen löschen.
            drStundeTabelle(i).Item("Plan") = Nothing
            drStundeTabelle(i).Item("Vorhaben") = Nothing
            drStundeTabelle(i).Item("Durchgefuehrt") = Nothing
            drStundeTabelle(i).Item("Bemerkung") = Nothing
        Next

    End Sub

    ''' <summary>
    ''' Removes the whole first row of the given table for the date and lesson, but only when its
    ''' Feldname field passes DataRowNotNull; lesson 0 does nothing. Used to drop a link row when
    ''' the link text is emptied.
    ''' </summary>
    Public Shared Sub HypelinkLoeschen(ByVal datDatum As Date, ByVal intStunde As Integer, ByVal Tabelle As String _
                                                                                 , ByVal Feldname As String)

        If intStunde <> 0 Then
            Dim strFilter As String
            Dim drStundeDr() As DataRow

            strFilter = "Datum = " & datDatum.ToString("#M/d/yy#") & " AND Stunde = " & intStunde
            drStundeDr = dsLehrerkalender.Tables(Tabelle).Select(strFilter)
            If drStundeDr.Length > 0 Then
                If DataRowNotNull(drStundeDr(0), Feldname, Nothing, Nothing, Nothing, Nothing) Then
                    ' Delete marks the entire row as deleted, so its other fields go with it.
                    drStundeDr(0).Delete()
                End If
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Runs the null pass before the blank pass, so rows with only null content are gone before the
    ''' text check reads any cell.
    ''' </summary>
    Public Shared Sub TabelleLeereOderBlankSaetzeLoeschen(ByVal TabellenName As String)

        TabelleLeereSaetzeLoeschen(TabellenName)
        TabelleBlankSaetzeLoeschen(TabellenName)

    End Sub

    ''' <summary>
    ''' Deletes every row in which all columns except datum and stunde are null. The inner loop
    ''' leaves on the first filled column, and reaching the last column index without leaving means
    ''' the row is empty. Example: columns Datum, Stunde and Plan with Plan null reach index 2 and
    ''' delete the row.
    ''' </summary>
    Public Shared Sub TabelleLeereSaetzeLoeschen(ByVal TabellenName As String)

        Dim drArrLoeschen() As DataRow = dsLehrerkalender.Tables(TabellenName).Select()
        If drArrLoeschen.Length = 0 Then
            Exit Sub
        End If
        Dim i, j As Integer
        Dim istCol As String

        For j = 0 To drArrLoeschen.Length - 1
            For i = 0 To dsLehrerkalender.Tables(TabellenName).Columns.Count - 1
                ' Names are compared in lower case, so Datum and Stunde are skipped however their
                ' columns are spelled.
                istCol = dsLehrerkalender.Tables(TabellenName).Columns(i).ColumnName.ToLower
                If istCol = "datum" Or istCol = "stunde" Then
                    ' Datum und Stunden ignorerien.
                    ' Nichtssagend
                ElseIf Not drArrLoeschen(j).IsNull(istCol) Then
                    Exit For
                End If
                ' This check also runs after the skipped key columns, so a table whose last column
                ' is datum or stunde still gets its empty rows deleted.
                If i = dsLehrerkalender.Tables(TabellenName).Columns.Count - 1 Then
                    drArrLoeschen(j).Delete()
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Works like TabelleLeereSaetzeLoeschen, but a column only counts as filled when
    ''' DataRowNotNull accepts it and its text is neither empty nor blank by IsBlank. Rows carrying
    ''' nothing but such empty text are deleted too.
    ''' </summary>
    Public Shared Sub TabelleBlankSaetzeLoeschen(ByVal TabellenName As String)

        Dim drArrLoeschen() As DataRow = dsLehrerkalender.Tables(TabellenName).Select()
        If drArrLoeschen.Length = 0 Then
            Exit Sub
        End If
        Dim i, j As Integer
        Dim istCol As String

        For j = 0 To drArrLoeschen.Length - 1
            For i = 0 To dsLehrerkalender.Tables(TabellenName).Columns.Count - 1
                istCol = dsLehrerkalender.Tables(TabellenName).Columns(i).ColumnName.ToLower
                If istCol = "datum" Or istCol = "stunde" Then
                    ' Datum und Stunden ignorerien.
                    ' Nichtssagend
                ElseIf DataRowNotNull(drArrLoeschen(j), istCol, Nothing, Nothing, Nothing, Nothing) Then
                    ' CStr turns non-text values into text, so numeric columns such as Farbe go
                    ' through the same text check.
                    If CStr(drArrLoeschen(j).Item(i)) <> Nothing AndAlso Not IsBlank(CStr(drArrLoeschen(j).Item(i))) Then
                        Exit For
                    End If
                End If
                If i = dsLehrerkalender.Tables(TabellenName).Columns.Count - 1 Then
                    drArrLoeschen(j).Delete()
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Converts a grid position to a lesson number. Passing -255 means "use the current cell": the
    ''' row on flgrStundenplan, and on flgrSchultag the column in row 3 or the column minus one in
    ''' row 2. Teaching positions map to (row - 1) / 2 and supervision positions to row / 2 + 10,
    ''' the inverse of StundenReihe. Example: teaching row 7 gives 3, and supervision row 8 gives
    ''' 14. Rows 25 and 1 return 0 silently; any other unclassified row shows error #0004# and
    ''' returns 0.
    ''' </summary>
    Public Shared Function StundeNr(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal FlexGridRow As Integer) As Integer

        If FlexGridRow = -255 Then
            If FlexGrid.Name = "flgrStundenplan" Then
                FlexGridRow = FlexGrid.Row
            ElseIf FlexGrid.Name = "flgrSchultag" Then
                ' A click in the first columns of row 3 is treated as column 3, which maps to
                ' lesson 1 when it is a teaching position, and Schultag.TagSelect is called.
                If FlexGrid.Row = 3 Then
                    If FlexGrid.Col < 3 Then
                        FlexGridRow = 3
                        Schultag.TagSelect()
                    Else
                        FlexGridRow = FlexGrid.Col
                    End If
                ElseIf FlexGrid.Row = 2 Then
                    ' Row 2 positions are one less than their column, so column 9 becomes position
                    ' 8, which gives 14 if it is classified as supervision.
                    FlexGridRow = FlexGrid.Col - 1
                End If
            End If
        End If
        ' / is floating division in VB; for the odd and even positions these branches expect, the
        ' quotient is whole, and the Double result converts to the Integer return type.
        If Schulwoche.JgSchulwocheUnterricht(FlexGridRow) Then
            Return (FlexGridRow - 1) / 2
        ElseIf Schulwoche.JgSchulwocheAufsicht(FlexGridRow) Then
            Return FlexGridRow / 2 + 10
        Else
            Select Case FlexGridRow
                ' Cases 25 and 1 end without a Return, so the function yields the Integer default
                ' 0 without the message.
                Case 25
                Case 1
                Case Else
                    MessageBox.Show("Stunden.StundeNr Fehler #0004# in der Datenbank: intStunde, " & System.Environment.NewLine & System.Environment.NewLine & "bitte den Hersteller informieren.", "Lehrerkalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return 0
            End Select
        End If

    End Function

    ''' <summary>
    ''' The same mapping as the other overload with the -255 sentinel fixed, so it always reads the
    ''' current cell; both bodies have to change together.
    ''' </summary>
    Public Shared Function StundeNr(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Integer

        Dim FlexGridRow As Integer = -255
        If FlexGridRow = -255 Then
            If FlexGrid.Name = "flgrStundenplan" Then
                FlexGridRow = FlexGrid.Row
            ElseIf FlexGrid.Name = "flgrSchultag" Then
                If FlexGrid.Row = 3 Then
                    If FlexGrid.Col < 3 Then
                        FlexGridRow = 3
                        Schultag.TagSelect()
                    Else
                        FlexGridRow = FlexGrid.Col
                    End If
                ElseIf FlexGrid.Row = 2 Then
                    FlexGridRow = FlexGrid.Col - 1
                End If
            End If
        End If
        If Schulwoche.JgSchulwocheUnterricht(FlexGridRow) Then
            Return (FlexGridRow - 1) / 2
        ElseIf Schulwoche.JgSchulwocheAufsicht(FlexGridRow) Then
            Return FlexGridRow / 2 + 10
        Else
            Select Case FlexGridRow
                Case 25
                Case 1
                Case Else
                    MessageBox.Show("Stunden.StundeNr Fehler #0004# in der Datenbank: intStunde, " & System.Environment.NewLine & System.Environment.NewLine & "bitte den Hersteller informieren.", "Lehrerkalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return 0
            End Select
        End If

    End Function

    ''' <summary>
    ''' Inverse of StundeNr: lessons up to 10 sit on odd rows 2n + 1, and higher numbers on even
    ''' rows 2(n - 10). Example: lesson 3 gives row 7, lesson 14 gives row 8, and lesson 0 gives row
    ''' 1.
    ''' </summary>
    Public Shared Function StundenReihe(ByVal intStunde As Integer) As Integer

        If intStunde <= 10 Then
            Return intStunde * 2 + 1
        Else
            If intStunde > 10 Then
                Return (intStunde - 10) * 2
            Else
                MessageBox.Show("Fehler #0003# in der Datenbank: intStunde=" & intStunde & Environment.NewLine & Environment.NewLine & "bitte den Hersteller informieren.", "Lehrerkalender   XP  Stunden", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 0
            End If
        End If

    End Function

    ''' <summary>
    ''' True only when the date has a lesson row with Stunde 1; other lessons on the same day do not
    ''' count.
    ''' </summary>
    Public Shared Function AnDemTagVorhanden(ByVal dateColDate As Date) As Boolean
        Dim strFilter As String
        Dim drStunde() As DataRow
        Dim i As Integer

        strFilter = "Datum=" & dateColDate.ToString("#M/d/yy#")
        drStunde = dsLehrerkalender.Tables("Stunden").Select(strFilter)
        If drStunde.Length = 0 Then
            Return False
        Else
            For i = 0 To drStunde.Length - 1
                If CInt(drStunde(i).Item("Stunde")) = 1 Then
                    Return True
                End If
            Next
            Return False
        End If

    End Function

    ''' <summary>
    ''' Records where the current lesson sits in the shared intAktuelleStundeAlsRowCol and returns
    ''' it. The value is the row on flgrStundenplan, the column on flgrSchultag, 1 on
    ''' flgrJahresplan, and 0 for an empty cell or any other grid. Grid names are compared
    ''' case-insensitively, and StundenInhalteTxt compares this value with the positions it scans.
    ''' </summary>
    Public Shared Function Aktuell(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Integer
        If CStr(FlexGrid.Item(FlexGrid.Row, FlexGrid.Col)) <> Nothing Then
            If FlexGrid.Name.ToLower = "flgrStundenplan".ToLower Then
                intAktuelleStundeAlsRowCol = FlexGrid.Row
            ElseIf FlexGrid.Name.ToLower = "flgrSchultag".ToLower Then
                intAktuelleStundeAlsRowCol = FlexGrid.Col
            ElseIf FlexGrid.Name.ToLower = "flgrJahresplan".ToLower Then
                intAktuelleStundeAlsRowCol = 1
            Else
                intAktuelleStundeAlsRowCol = 0 ' Kein gültiger Wert
            End If
        Else
            intAktuelleStundeAlsRowCol = 0 ' Kein gültiger Wert
        End If
        Return intAktuelleStundeAlsRowCol
    End Function

    ''' <summary>
    ''' Splits the current cell text with TextMitNewLineHollen. When there are at least two parts,
    ''' the first is stored as subject and the second as class in the shared strFachAktuelleStunde
    ''' and strKlasseAktuelleStunde. Otherwise both are set to Nothing and False is returned.
    ''' </summary>
    Public Shared Function FachKlasse(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean
        Dim drArr As New ArrayList
        TextMitNewLineHollen(CStr(flgrC1FlexGrid.Item(flgrC1FlexGrid.Row, flgrC1FlexGrid.Col)), drArr)
        If drArr.Count > 1 Then
            strFachAktuelleStunde = drArr(0)
            strKlasseAktuelleStunde = drArr(1)
            Return True
        Else
            strFachAktuelleStunde = Nothing
            strKlasseAktuelleStunde = Nothing
            Return False
        End If
    End Function

    ''' <summary>
    ''' The same split as the first overload, but the subject and class go to the caller's ByRef
    ''' arguments instead of the shared fields.
    ''' </summary>
    Public Shared Function FachKlasse(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid _
                                     , ByRef strFachAusStunde As String, ByRef strKlasseAusStunde As String) As Boolean
        Dim drArr As New ArrayList
        TextMitNewLineHollen(CStr(flgrC1FlexGrid.Item(flgrC1FlexGrid.Row, flgrC1FlexGrid.Col)), drArr)
        If drArr.Count > 1 Then
            strFachAusStunde = drArr(0)
            strKlasseAusStunde = drArr(1)
            Return True
        Else
            strFachAusStunde = Nothing
            strKlasseAusStunde = Nothing
            Return False
        End If
    End Function

    ''' <summary>
    ''' Brings the subject and class combos in line with the current cell. When the cell text lacks
    ''' either combo text, FachKlasse receives cboFach.Text and cboKlasse.Text ByRef, and VB writes
    ''' the results back into those properties, so the combos show the cell's subject and class, or
    ''' nothing. IndexOf of an empty string is 0, so an empty combo text counts as found. The
    ''' function has no Return, so it yields False on every path.
    ''' </summary>
    Public Shared Function FachKlasseRefresh(ByRef flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid _
                                           , ByRef cboFach As ComboBox, ByRef cboKlasse As ComboBox) As Boolean

        If CStr(flgrC1FlexGrid.Item(flgrC1FlexGrid.Row, flgrC1FlexGrid.Col)) Is Nothing Then
            ' Kein Eintrag vorhanden. Return false ist als Initialisierung gut.
            ' Gibt es nicht vor, ist aber Vorsichtsbedingung.
        Else
            If CStr(flgrC1FlexGrid.Item(flgrC1FlexGrid.Row, flgrC1FlexGrid.Col)).IndexOf(cboKlasse.Text) < 0 _
                Or CStr(flgrC1FlexGrid.Item(flgrC1FlexGrid.Row, flgrC1FlexGrid.Col)).IndexOf(cboFach.Text) < 0 Then
                Stunden.FachKlasse(flgrC1FlexGrid, cboFach.Text, cboKlasse.Text)
            Else
            End If
        End If

    End Function

    ''' <summary>
    ''' Copy step of copy and paste: the shared list is emptied, then refilled with the parts of the
    ''' current cell text and finally the cell back colour as a Win32 integer, which Einfuegen reads
    ''' as the last entry.
    ''' </summary>
    Public Shared Sub kopieren(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid)

        alstEnvironmentNewLine.Clear()

        TextMitNewLineHollen _
         (CStr(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col)) _
                                                                                           , alstEnvironmentNewLine)
        alstEnvironmentNewLine.Add(System.Drawing.ColorTranslator.ToWin32(flgrStundenplan.GetCellStyle(flgrStundenplan.Row, flgrStundenplan.Col).BackColor))


    End Sub


    ''' <summary>
    ''' Stores subject, class, room, colour and link for one lesson on datStunde. When
    ''' boolStundeWoechentlich is True, it does the same on every seventh day after it up to
    ''' Schuljahr.HalbjahrEnde of that date. A missing lesson row is created first, and holidays and
    ''' feast days from FreieTage are skipped. For a one-off lesson every branch leaves the loop
    ''' after the first date, so even a free first date ends the call without writing.
    ''' </summary>
    Public Shared Sub Speichern(ByVal datStunde As Date, ByVal intStunde As Integer, ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox _
                                       , ByVal ColorStundenFarbe As System.Drawing.Color _
                                       , Optional ByVal strFach As String = Nothing, Optional ByVal strKlasse As String = Nothing _
                                       , Optional ByVal strRaum As String = Nothing, Optional ByVal boolStundeWoechentlich As Boolean = False)

        Dim datAktuellePruefung As Date
        Dim datStundeEnde As Date = Schuljahr.HalbjahrEnde(datStunde)

        Dim intAuswahl As Integer

        '======================================
        datAktuellePruefung = datStunde.AddDays(-7)
        ' Das Datum wechselt also wenn die Stunde wöchentlich wechselt
        datAktuellePruefung = datAktuellePruefung.AddDays(7)

        While datAktuellePruefung <= datStundeEnde
            '======================================
            ' Bei einmaliger Stunde, wenn keine anderen drStunde1 oder drStunde7 vorhanden ist
            intAuswahl = Stunden.access(datAktuellePruefung, intStunde)
            ' The second access after the new row also adds its empty note row, because
            ' access(date, lesson) does that for every existing lesson.
            If intAuswahl = 0 And Not FreieTage.FerienTag(datAktuellePruefung, Nothing) And Not FreieTage.FeierTag(datAktuellePruefung, Nothing) Then
                Stunden.NeuerDatensatz(datAktuellePruefung, intStunde, "Stunden")
                intAuswahl = Stunden.access(datAktuellePruefung, intStunde)
            End If
            If intAuswahl > 0 And Not FreieTage.FerienTag(datAktuellePruefung, Nothing) And Not FreieTage.FeierTag(datAktuellePruefung, Nothing) Then
                ' These writes go to drStunde(0) as selected by the access call just above, so
                ' nothing may reselect in between.
                Daten.speichern("Fach", strFach)
                Daten.speichern("Klasse", strKlasse)
                Daten.speichern("Raum", strRaum)
                Daten.speichern(ColorStundenFarbe)
                ' einmalige Stunde hat Vorrang und zieht deshalb die Einmaligkeit auf.
                ' Deshalb wird der Eintrag nicht am Wochentag gespeichert.
                If HyperLink4.Text = Nothing Then
                    ' An empty link text removes the date's link row instead of storing an empty
                    ' value.
                    Stunden.HypelinkLoeschen(datAktuellePruefung, intStunde, "Stunden1", "HyperLink4")
                Else
                    ' This access guarantees a "Stunden1" row, so the link write below has a
                    ' target.
                    Stunden.access(datAktuellePruefung, intStunde, HyperLink4)
                    Daten.speichern("HyperLink4", HyperLink4)
                End If
                If boolStundeWoechentlich = False Then
                    Exit While
                End If
            Else
                If intAuswahl = 0 And Not FreieTage.FerienTag(datAktuellePruefung, Nothing) And Not FreieTage.FeierTag(datAktuellePruefung, Nothing) Then
                    If boolStundeWoechentlich = False Then
                        Exit While
                    End If
                ElseIf FreieTage.FerienTag(datAktuellePruefung, Nothing) Or FreieTage.FeierTag(datAktuellePruefung, Nothing) Then
                    If boolStundeWoechentlich = False Then
                        Exit While
                    End If
                Else
                    If boolStundeWoechentlich = False Then
                        Exit While
                    End If
                End If
                '======================================
            End If
            ' Advances to the same weekday one week later; the loop ends once the date passes the
            ' half-year end.
            datAktuellePruefung = datAktuellePruefung.AddDays(7)
            '======================================
        End While

    End Sub


    ''' <summary>
    ''' Deletes a lesson on datStunde, and with boolStundeWoechentlich on every seventh day up to
    ''' the half-year end, together with its first link row and first note row. Dates without a
    ''' lesson row are passed over in weekly mode, while a one-off call stops after the first date
    ''' either way. The grid is then updated through Schulwoche.StundeFarbeEintragen for the grid's
    ''' date and current lesson.
    ''' </summary>
    Public Shared Sub Loeschen(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid _
                                , ByVal datStunde As Date, ByVal intStunde As Integer _
                                                    , Optional ByVal boolStundeWoechentlich As Boolean = False)

        Dim datAktuellePruefung As Date
        Dim datStundeEnde As Date = Schuljahr.HalbjahrEnde(datStunde)
        Dim intAuswahl As Integer

        datAktuellePruefung = datStunde.AddDays(-7)
        ' Das Datum wechselt also wenn die Stunde wöchentlich wechselt
        datAktuellePruefung = datAktuellePruefung.AddDays(7)

        While datAktuellePruefung <= datStundeEnde
            '======================================
            ' Bei einmaliger Stunde, wenn keine anderen drStunde1 oder drStunde7 vorhanden ist
            intAuswahl = Stunden.access(datAktuellePruefung, intStunde)
            If intAuswahl > 0 Then
                drStunde(0).Delete()
                If drStunde1.Length > 0 Then
                    drStunde1(0).Delete()
                End If
                If drStunde7.Length > 0 Then
                    drStunde7(0).Delete()
                End If
                If boolStundeWoechentlich = False Then
                    Exit While
                End If
            ElseIf intAuswahl = 0 Then
                If boolStundeWoechentlich = False Then
                    Exit While
                End If
            Else
            End If
            datAktuellePruefung = datAktuellePruefung.AddDays(7)
            '======================================
        End While

        ' StundeNr(FlexGrid) reads the grid's current cell, so the cursor must still be on the
        ' deleted lesson.
        Schulwoche.StundeFarbeEintragen(Verwaltung.Datum(FlexGrid, 0, 0), FlexGrid, StundeNr(FlexGrid))

    End Sub

    ''' <summary>
    ''' Paste step: takes the list filled by kopieren and saves it as the lesson at the grid's
    ''' current cell, weekly if boolStundeWoechentlich is set, then redraws the cell with
    ''' Schulwoche.StundeEintragen. The position comes from the row on flgrStundenplan and from the
    ''' column on flgrSchultag. Raum defaults to a single space, and Fach and Klasse to Nothing,
    ''' when the list lacks them.
    ''' </summary>
    Public Shared Sub Einfuegen(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox _
                                                  , Optional ByVal intStunde As Integer = 0, Optional ByVal intDayOfWeek As Integer = 0 _
                                                                               , Optional ByVal boolStundeWoechentlich As Boolean = False)
        Dim strFach As String = Nothing
        Dim ColorStundenFarbe As System.Drawing.Color
        Dim strKlasse As String = Nothing
        Dim strRaum As String = " "
        Dim intArrListIndex As Integer
        Dim intFlexGridRow As Integer


        If FlexGrid.Name = "flgrStundenplan" Then
            intFlexGridRow = FlexGrid.Row
            ' A lesson number of 0 means none was passed, so it is taken from the current cell; on
            ' flgrSchultag the passed value is kept as it is.
            If intStunde = 0 Then intStunde = Stunden.StundeNr(FlexGrid)
            intDayOfWeek = FlexGrid.Col
        ElseIf FlexGrid.Name = "flgrSchultag" Then
            If FlexGrid.Row = 3 Then
                intFlexGridRow = FlexGrid.Col
            ElseIf FlexGrid.Row = 2 Then
                intFlexGridRow = FlexGrid.Col - 1
            End If
            intDayOfWeek = FlexGrid.Row
        Else
        End If

        '=======================================================
        ' Die Reihenfolge der Werte erfolgt nach dem ArrayList alst
        ' 1. Fach 2. Klasse 3. Raum 4.Farbe
        intArrListIndex = alstEnvironmentNewLine.Count
        ' The list is read from its end: colour, room, class, subject. Example: {Ma, 7a, R12,
        ' colour} gives index 3 colour, 2 room, 1 class and 0 subject. With only {Ma, 7a, colour},
        ' the room becomes 7a, the class Ma, and the subject stays Nothing.
        intArrListIndex -= 1
        If intArrListIndex >= 0 Then
            ' FromOle reads the Win32 integer that kopieren stored; an empty list leaves the
            ' colour at its default value.
            ColorStundenFarbe = System.Drawing.ColorTranslator.FromOle(CInt(alstEnvironmentNewLine(intArrListIndex)))
        End If
        intArrListIndex -= 1
        If intArrListIndex >= 0 Then
            If CStr(alstEnvironmentNewLine(intArrListIndex)) <> Nothing Then
                strRaum = alstEnvironmentNewLine(intArrListIndex)
            End If
        End If
        intArrListIndex -= 1
        If intArrListIndex >= 0 Then
            If CStr(alstEnvironmentNewLine(intArrListIndex)) <> Nothing Then
                strKlasse = alstEnvironmentNewLine(intArrListIndex)
            End If
        End If
        intArrListIndex -= 1
        If intArrListIndex >= 0 Then
            If CStr(alstEnvironmentNewLine(intArrListIndex)) <> Nothing Then
                strFach = alstEnvironmentNewLine(intArrListIndex)
            End If
        End If

        '=======================================================
        ' Eintragen
        Speichern(Verwaltung.Datum(FlexGrid, 0, 0), StundeNr(FlexGrid, intFlexGridRow), HyperLink4, ColorStundenFarbe, strFach, strKlasse, strRaum, boolStundeWoechentlich)
        Schulwoche.StundeEintragen(Verwaltung.Datum(FlexGrid, 0, 0), FlexGrid, intStunde, strFach, strKlasse, strRaum, " ", ColorStundenFarbe)

    End Sub

    ''' <summary>
    ''' Sets the grid's highlight background. With boolBackColor True only the background changes;
    ''' otherwise border and text colour take the system Highlight colour.
    ''' </summary>
    Public Shared Sub flgrHighlight(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal colorBackColor As System.Drawing.Color, Optional ByVal boolBackColor As Boolean = False)

        FlexGrid.Styles.Highlight.BackColor = colorBackColor
        If boolBackColor = True Then Exit Sub
        FlexGrid.Styles.Highlight.Border.Color = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Highlight)
        FlexGrid.Styles.Highlight.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Highlight)

    End Sub

    ''' <summary>
    ''' Fills flgrNotiz with one row per subject and class pair of the current school year that has
    ''' lessons 1 to 10 in the current half year. Column 0 holds "Fach/Klasse" and column 1 the
    ''' number of matching lesson rows; pairs without such lessons get no row.
    ''' </summary>
    Public Shared Sub FachKurs(ByVal flgrNotiz As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim dateSchulhalbjahrAnfang As Date = Schuljahr.HalbjahrAnfang(datAktuellertag)
        Dim drFach() As DataRow, drKlasse() As DataRow, drStunde() As DataRow
        Dim i, k, row As Integer
        Dim strFach, strKlasse As String
        Dim filter As String

        ' Fach and Klasse rows are filtered by the start year of the school year that contains
        ' datAktuellertag.
        filter = "jahr=" & Schuljahr.Begin(datAktuellertag).Year
        drFach = dsLehrerkalender.Tables("Fach").Select(filter)
        drKlasse = dsLehrerkalender.Tables("Klasse").Select(filter)

        For i = 0 To drFach.Length - 1
            strFach = drFach(i).Item("Fach")
            For k = 0 To drKlasse.Length - 1
                strKlasse = drKlasse(k).Item("Klasse")
                ' Nachfrage, ob die Klassenarbeiten oder die Nachhilfeeinträge mitgezählt werden sollen
                ' oder nicht. Deshalb z. Zt. NICHT fachkursbezogen, sondern nur allgemein alle Stunden 1-10
                filter = "Klasse='" & strKlasse & "' AND Fach= '" & strFach _
                           & "' AND Datum >= '" & dateSchulhalbjahrAnfang _
                         & "' AND Datum <= '" & Schuljahr.HalbjahrEnde(datAktuellertag) & "' AND Stunde<= '10'"
                ' The half-year bounds enter the filter as text in the current culture's date
                ' format, and Stunde is compared with the literal '10'.
                drStunde = dsLehrerkalender.Tables("Stunden").Select(filter)
                If drStunde.Length > 0 Then
                    ' row starts at 0, so the first pair goes to row 1, and the grid only grows
                    ' when the next row index is past its end.
                    row += 1
                    If row > flgrNotiz.Rows.Count - 1 Then
                        flgrNotiz.Rows.Count += 1
                    End If
                    flgrNotiz.Item(row, 0) = CStr(drFach(i).Item("Fach")) & "/" & CStr(drKlasse(k).Item("Klasse"))
                    flgrNotiz.Item(row, 1) = drStunde.Length
                End If
            Next k
        Next i

    End Sub

    ''' <summary>
    ''' Places subject, class, room and colour combos over the selected grid cell and fills them
    ''' from the database.
    ''' </summary>
    Public Class Zelle

        ''' <summary>
        ''' Computes the top and left of the current cell and stacks up to four combos there, each
        ''' (cboFach.Height - 2) pixels below the previous one and all as wide as column 5 plus 3.
        ''' Lists are filled through CboBoxFuellen before the combos are shown, and the class combo
        ''' is filled only when a colour combo is also given.
        ''' </summary>
        Public Shared Sub ZelleComboBox(ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cboFach As ComboBox, Optional ByVal cboKlasse As ComboBox = Nothing _
                                                                               , Optional ByVal cboRaum As ComboBox = Nothing, Optional ByVal cboFarbe As ComboBox = Nothing)
            Dim i, intTop, intLeft, intWidth As Integer

            ' Starts below the three header rows, measured from the grid's own location on its
            ' parent.
            intTop = flgrFlexGrid.Location.Y + flgrFlexGrid.Rows(0).Height + flgrFlexGrid.Rows(1).Height + flgrFlexGrid.Rows(2).Height
            intLeft = flgrFlexGrid.Location.X + flgrFlexGrid.Cols(0).Width
            If flgrFlexGrid.Name = "flgrStundenplan" Then
                If flgrFlexGrid.Row = 15 Then
                    ' Each row below row 3 adds the mean height of rows 2 and 3, less a correction
                    ' of CInt(Row / 4). That correction is five times as large on row 15 and
                    ' becomes 2 × Row from row 17 on. Example: Row 7 with heights 20 and 20 gives
                    ' 4 × 20 − CInt(1.75) = 78.
                    intTop += (flgrFlexGrid.Row - 3) * CInt((flgrFlexGrid.Rows(2).Height + flgrFlexGrid.Rows(3).Height) / 2) - 5 * CInt(flgrFlexGrid.Row / 4)
                ElseIf flgrFlexGrid.Row < 17 Then
                    intTop += (flgrFlexGrid.Row - 3) * CInt((flgrFlexGrid.Rows(2).Height + flgrFlexGrid.Rows(3).Height) / 2) - CInt(flgrFlexGrid.Row / 4)
                Else
                    intTop += (flgrFlexGrid.Row - 3) * CInt((flgrFlexGrid.Rows(2).Height + flgrFlexGrid.Rows(3).Height) / 2) - 2 * flgrFlexGrid.Row
                End If
                intLeft += ((flgrFlexGrid.Col - 1) * flgrFlexGrid.Cols(1).Width)
            ElseIf flgrFlexGrid.Name = "flgrSchultag" Then
                ' Die nächsten 3 Erhöhungen ergeben sich aus der Überschrift der Daten (Datum, Uhrzeit, Aufsicht)
                Dim intBasisSaltoHoehe As Integer = 93
                If flgrFlexGrid.Row = 2 Then
                    ' Row 2 sits one row higher than row 3, so its own height is taken off.
                    intTop -= flgrFlexGrid.Rows(flgrFlexGrid.Row).Height
                End If
                ' Two grid columns make one step here; column 5 gives CInt(4 / 2 − 1) = 1 width of
                ' column 3 to the right.
                intLeft += CInt((flgrFlexGrid.Col - 1) / 2 - 1) * flgrFlexGrid.Cols(3).Width
            End If

            intWidth = flgrFlexGrid.Cols(5).Width + 3

            ' With no subject combo the optional arguments shift: cboRaum takes the first place
            ' and cboFarbe the second. Because cboFarbe is then Nothing, that second combo is
            ' positioned but not filled.
            If cboFach Is Nothing Then
                cboFach = cboRaum
                cboKlasse = cboFarbe
                cboRaum = Nothing
                cboFarbe = Nothing
            End If

            CboBoxFuellen(cboFach)
            With cboFach
                ' i is still 0 here, so the first combo sits exactly at intTop.
                .Top = intTop + (cboFach.Height - 2) * i
                .Left = intLeft
                .Width = intWidth
            End With
            i += 1
            If Not cboKlasse Is Nothing Then
                If Not cboFarbe Is Nothing Then
                    CboBoxFuellen(cboKlasse)
                End If
                With cboKlasse
                    .Top = intTop + (cboFach.Height - 2) * i
                    .Left = intLeft
                    .Width = intWidth
                End With
                i += 1
            End If
            If Not cboRaum Is Nothing Then
                CboBoxFuellen(cboRaum)
                With cboRaum
                    .Top = intTop + (cboFach.Height - 2) * i
                    .Left = intLeft
                    .Width = intWidth
                End With
                i += 1
            End If
            If Not cboFarbe Is Nothing Then
                With cboFarbe
                    .Top = intTop + (cboFach.Height - 2) * i
                    .Left = intLeft
                    .Width = intWidth
                End With
            End If
            Visible(cboFach, cboKlasse, cboRaum, cboFarbe)
        End Sub

        ''' <summary>
        ''' Fills a combo once with the entries of the table named in the combo's name (fach,
        ''' klasse, aufsichtraum or raum) for the current school year's start year. It reads the
        ''' column of the same name from every result set, and class lists get "Import" and "Pool"
        ''' appended.
        ''' </summary>
        Public Shared Sub CboBoxFuellen(ByVal cboBox As ComboBox)

            Dim blBool As Boolean
            Dim strTabellenName, drArrName As String

            Dim strJahr As String = Schuljahr.Begin(datAktuellertag).Year
            ' The order of tests matters: "aufsichtraum" must be checked before "raum", which it
            ' contains.
            If cboBox.Name.ToLower.IndexOf("fach") >= 0 Then
                strTabellenName = "fach"
                drArrName = "fach"
            ElseIf cboBox.Name.ToLower.IndexOf("klasse") >= 0 Then
                strTabellenName = "klasse"
                drArrName = "klasse"
            ElseIf cboBox.Name.ToLower.IndexOf("aufsichtraum") >= 0 Then
                strTabellenName = "aufsichtraum"
                drArrName = "aufsichtraum"
            ElseIf cboBox.Name.ToLower.IndexOf("raum") >= 0 Then
                strTabellenName = "raum"
                drArrName = "raum"
            Else
            End If
            ' A combo that already has items is left unchanged, so it is never refilled; the Clear
            ' below only ever runs on an empty list.
            If cboBox.Items.Count Then Exit Sub
            cboBox.Items.Clear()

            ' The year goes in as the value for the ? placeholder, while the table name is put
            ' into the command text directly.
            cmdLehrerNotenKalender.CommandText = "SELECT *" & " from " & strTabellenName & " WHERE " & "jahr" & " = " & "?" & ";"
            cmdLehrerNotenKalender.Parameters.Clear()
            cmdLehrerNotenKalender.Parameters.AddWithValue("jahr", strJahr)
            cmdLehrerNotenKalender.Connection.Open()
            dReaderLehrerkalender = cmdLehrerNotenKalender.ExecuteReader
            blBool = True
            ' Reads every row of every result set the command returns, moving on with NextResult
            ' until it reports no more.
            Do While blBool = True
                Do While dReaderLehrerkalender.Read()
                    cboBox.Items.Add(CStr(dReaderLehrerkalender(drArrName)))
                Loop
                blBool = dReaderLehrerkalender.NextResult()
            Loop
            ' The connection is opened and closed around each fill, so it must be closed when this
            ' is called, because Open fails on an open connection.
            cmdLehrerNotenKalender.Connection.Close()
            cmdLehrerNotenKalender.Parameters.Clear()

            If strTabellenName = "klasse" Then
                cboBox.Items.Add("Import") ' "Import" ist Import von sinnvollen Klasseneinträgen aus anderen Kalendern
                cboBox.Items.Add("Pool") ' "Pool" ist für Eintragungen aus dem Poolbereich
            End If

        End Sub

        ''' <summary>
        ''' Shows the first combo always, and each further one only if it was passed.
        ''' </summary>
        Public Shared Sub Visible(ByVal cboBox1 As ComboBox, Optional ByVal cboBox2 As ComboBox = Nothing, _
                                                       Optional ByVal cboBox3 As ComboBox = Nothing, _
                                                       Optional ByVal cboBox4 As ComboBox = Nothing)

            cboBox1.Visible = True
            If Not cboBox2 Is Nothing Then cboBox2.Visible = True
            If Not cboBox3 Is Nothing Then cboBox3.Visible = True
            If Not cboBox4 Is Nothing Then cboBox4.Visible = True

        End Sub

        ''' <summary>
        ''' Hides the first combo always, and each further one only if it was passed.
        ''' </summary>
        Public Shared Sub NotVisible(ByVal cboBox1 As ComboBox, Optional ByVal cboBox2 As ComboBox = Nothing _
                                                       , Optional ByVal cboBox3 As ComboBox = Nothing _
                                                       , Optional ByVal cboBox4 As ComboBox = Nothing)

            cboBox1.Visible = False
            If Not cboBox2 Is Nothing Then cboBox2.Visible = False
            If Not cboBox3 Is Nothing Then cboBox3.Visible = False
            If Not cboBox4 Is Nothing Then cboBox4.Visible = False

        End Sub

    End Class

    ''' <summary>
    ''' Shows, fills and saves the lesson text fields Vorhaben, Durchgefuehrt, Plan and Bemerkung
    ''' and the link box, using the shared row arrays.
    ''' </summary>
    Public Class StundenInhalte
        'Sichtbarkeit der Laberl und Inhalten vom Stundeninhalt
        Public Shared Sub Anzeigen(ByVal Vorhaben As TextBox, ByVal Durchgefuehrt As TextBox _
                                             , ByVal Plan As TextBox, ByVal Bemerkung As TextBox _
                                             , ByVal lblVorhaben As Label, ByVal lblDurchgefuehrt As Label _
                                             , ByVal lblPlan As Label, ByVal lblBemerkungen As Label _
                                             , ByVal cmdUebernahme As Button _
                                             , ByVal fraStundeninhalte As GroupBox)
            ' boolVisible is set to True just below, so every text box, label and the transfer
            ' button are shown, and the frame gets the title "Stundeninhalte".
            Dim boolVisible As Boolean

            boolVisible = True

            Vorhaben.Visible = boolVisible
            Plan.Visible = boolVisible
            Durchgefuehrt.Visible = boolVisible
            Bemerkung.Visible = boolVisible
            lblVorhaben.Visible = boolVisible
            lblPlan.Visible = boolVisible
            lblDurchgefuehrt.Visible = boolVisible
            lblBemerkungen.Visible = boolVisible
            cmdUebernahme.Visible = boolVisible

            If boolVisible Then
                fraStundeninhalte.Text = "Stundeninhalte"
            Else
                fraStundeninhalte.Text = Nothing
            End If

        End Sub

        ''' <summary>
        ''' Scans the ten lesson positions 3, 5, ... 21 of the grid: columns on flgrSchultag with
        ''' intRow as the row, rows on other grids with intRow as the column. The position stored by
        ''' Aktuell wins, so its lesson is loaded into the text boxes, selected, and the scan ends.
        ''' Otherwise the first position with cell text is loaded and selected, and with none the
        ''' selection falls back to row 3.
        ''' </summary>
        Public Shared Sub StundenInhalteTxt(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid _
                                            , ByVal Vorhaben As TextBox, ByVal Durchgefuehrt As TextBox _
                                            , ByVal Plan As TextBox, ByVal Bemerkung As TextBox _
                                            , ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox _
                                            , ByVal intRow As Integer)
            ' Beim Aufruf von Einstellungen oder select Fall wird von Lücken auf Datum und Stunde Iinfo erteilt.
            Dim intI, intSeite As Integer
            Dim dateSchultag As Date
            Dim boolLueckeText As Boolean
            intSeite = 0
            intI = 0
            boolLueckeText = False
            dateSchultag = Verwaltung.Datum(flgrSchultag, 0, 0)
            If flgrSchultag.Name.ToLower = "flgrSchultag".ToLower Then
            Else
                intSeite = intRow
            End If
            ' intI runs 2, 4, ... 20, so intI + 1 covers the odd teaching positions that StundeNr
            ' turns into lessons 1 to 10.
            For intI = 2 To 21 Step 2
                If flgrSchultag.Name.ToLower = "flgrSchultag".ToLower Then
                    intSeite = intI + 1
                Else
                    intRow = intI + 1
                End If
                ' A later match of the stored position still overrides the first filled cell
                ' loaded earlier, since the loop keeps going after boolLueckeText is set.
                If intAktuelleStundeAlsRowCol = intI + 1 Then
                    Fuellen(dateSchultag, Stunden.StundeNr(flgrSchultag, intI + 1) _
                          , Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
                    flgrSchultag.Row = intRow
                    flgrSchultag.Col = intSeite
                    Exit Sub
                End If
                ' Beim Aufruf von Einstellungen oder select Fall wird von Lücken auf Datum und Stunde Iinfo erteilt.
                If CStr(flgrSchultag.Item(intRow, intSeite)) <> Nothing Then
                    ' Only the first filled position is loaded; later ones are skipped by the
                    ' flag.
                    If Not boolLueckeText Then
                        Fuellen(dateSchultag, Stunden.StundeNr(flgrSchultag, intI + 1) _
                                , Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
                        flgrSchultag.Row = intRow
                        flgrSchultag.Col = intSeite
                        boolLueckeText = True
                    End If
                Else
                End If
            Next
            If Not boolLueckeText And flgrSchultag.Name <> "flgrSchultag" Then
                flgrSchultag.Row = 3
                flgrSchultag.Col = intSeite
            ElseIf Not boolLueckeText And flgrSchultag.Name = "flgrSchultag" Then
                ' On flgrSchultag, column 3 is the first lesson position; on other grids the
                ' column stays the one passed in.
                flgrSchultag.Row = 3
                flgrSchultag.Col = 3
            End If

        End Sub

        ''' <summary>
        ''' The same scan as the overload with intRow, with the row or column fixed at 3.
        ''' </summary>
        Public Shared Sub StundenInhalteTxt(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid _
                                            , ByVal Vorhaben As TextBox, ByVal Durchgefuehrt As TextBox _
                                            , ByVal Plan As TextBox, ByVal Bemerkung As TextBox _
                                            , ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox)
            ' Beim Aufruf von Einstellungen oder select Fall wird von Lücken auf Datum und Stunde Iinfo erteilt.
            Dim intI, intRow, intSeite As Integer
            Dim dateSchultag As Date
            Dim boolLueckeText As Boolean
            intRow = 3
            intSeite = 0
            intI = 0
            boolLueckeText = False
            dateSchultag = Verwaltung.Datum(flgrSchultag, 0, 0)
            If flgrSchultag.Name.ToLower = "flgrSchultag".ToLower Then
            Else
                intSeite = intRow
            End If
            For intI = 2 To 21 Step 2
                If flgrSchultag.Name.ToLower = "flgrSchultag".ToLower Then
                    intSeite = intI + 1
                Else
                    intRow = intI + 1
                End If
                If intAktuelleStundeAlsRowCol = intI + 1 Then
                    Fuellen(dateSchultag, Stunden.StundeNr(flgrSchultag, intI + 1) _
                          , Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
                    flgrSchultag.Row = intRow
                    flgrSchultag.Col = intSeite
                    Exit Sub
                End If
                ' Beim Aufruf von Einstellungen oder select Fall wird von Lücken auf Datum und Stunde Iinfo erteilt.
                If CStr(flgrSchultag.Item(intRow, intSeite)) <> Nothing Then
                    If Not boolLueckeText Then
                        Fuellen(dateSchultag, Stunden.StundeNr(flgrSchultag, intI + 1) _
                                , Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
                        flgrSchultag.Row = intRow
                        flgrSchultag.Col = intSeite
                        boolLueckeText = True
                    End If
                Else
                End If
            Next
            If Not boolLueckeText And flgrSchultag.Name <> "flgrSchultag" Then
                flgrSchultag.Row = 3
                flgrSchultag.Col = intSeite
            ElseIf Not boolLueckeText And flgrSchultag.Name = "flgrSchultag" Then
                flgrSchultag.Row = 3
                flgrSchultag.Col = 3
            End If

        End Sub

        ''' <summary>
        ''' The frame is hidden while the toolbar button is pushed and shown otherwise.
        ''' </summary>
        Public Shared Sub Pushed(ByVal fraStundeninhalte As GroupBox _
                                    , ByVal ToolBarButtonStundeninhaltePushed As Boolean)

            If ToolBarButtonStundeninhaltePushed Then
                fraStundeninhalte.Visible = False
            Else
                fraStundeninhalte.Visible = True
            End If
        End Sub

        ''' <summary>
        ''' Loads the texts of one lesson into the boxes. access(date, lesson) selects the rows,
        ''' possibly adding a note row to an existing lesson. Each box then gets the field named
        ''' like the box, and the link comes from the link row.
        ''' </summary>
        Public Shared Sub Fuellen(ByVal datDatum As Date, ByVal intStunde As Integer _
                                          , ByVal Vorhaben As TextBox, ByVal Durchgefuehrt As TextBox _
                                          , ByVal Plan As TextBox, ByVal Bemerkung As TextBox _
                                          , ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox)

            Stunden.access(datDatum, intStunde)
            Vorhaben.Text = lesen(Vorhaben)
            Durchgefuehrt.Text = lesen(Durchgefuehrt)
            Plan.Text = lesen(Plan)
            Bemerkung.Text = lesen(Bemerkung)
            HyperLink4.Text = lesen(HyperLink4)

        End Sub

        ''' <summary>
        ''' Copies the planned text in Vorhaben into Durchgefuehrt, saves it to the note row and
        ''' reloads all boxes; nothing happens when strStunde is empty. Saving comes before Fuellen
        ''' because Fuellen overwrites the boxes from the rows.
        ''' </summary>
        Public Shared Sub Uebernahme(ByVal datDatum As Date, ByVal intStunde As Integer _
                                           , ByVal strStunde As String, ByVal Vorhaben As TextBox _
                                           , ByVal Durchgefuehrt As TextBox, ByVal Plan As TextBox _
                                           , ByVal Bemerkung As TextBox _
                                           , ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox)

            If strStunde <> Nothing Then
                Durchgefuehrt.Text = Vorhaben.Text
                Stunden.access(datDatum, intStunde)
                speichern(Durchgefuehrt, "Notiz")
                Fuellen(datDatum, intStunde, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
            End If

        End Sub

        ''' <summary>
        ''' Writes the box text into the lesson row field named like the box; returns False when no
        ''' lesson row is selected.
        ''' </summary>
        Public Shared Function speichern(ByVal txtTextBox As TextBox) As Boolean

            If drStunde.Length Then
                drStunde(0).Item(txtTextBox.Name) = txtTextBox.Text
                Return True
            End If
            Return False

        End Function

        ''' <summary>
        ''' Writes the link text into the link row field named like the control; returns False
        ''' without a link row.
        ''' </summary>
        Public Shared Function speichern(ByVal HyperLink As DavidVidmar.Windows.Forms.LinkTextBox) As Boolean

            If drStunde1.Length Then
                drStunde1(0).Item(HyperLink.Name) = HyperLink.Text
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Stores the box text in the note row, split over the columns Name1 to Name4 with at most
        ''' 255 characters each, and stops once the rest is blank per IsBlank. Example: 600
        ''' characters go 255, 255 and 90 into columns 1 to 3, and anything past 1020 characters is
        ''' not stored. Returns False without a note row.
        ''' </summary>
        Public Shared Function speichern(ByVal txtTextBox As TextBox, ByVal Notiz As String) As Boolean

            Dim intSubstringLength As Integer
            Dim str As String
            Dim x As String
            Dim i As Integer

            If drStunde7.Length Then
                x = txtTextBox.Text
                For i = 1 To 4
                    intSubstringLength = x.Length
                    ' Takes the whole rest when it is shorter than 255 characters, otherwise
                    ' exactly 255.
                    If intSubstringLength < 255 Then
                    Else
                        intSubstringLength = 255
                    End If
                    str = x.Substring(0, intSubstringLength)
                    x = x.Remove(0, intSubstringLength)
                    drStunde7(0).Item(txtTextBox.Name & i.ToString) = str
                    If IsBlank(x) = True Then
                        Exit For
                    End If
                Next i
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Reads the lesson row field named like the box, or Nothing when no lesson row is selected
        ''' or the field fails DataRowNotNull.
        ''' </summary>
        Public Shared Function xxxlesen(ByVal InhalteTextBox As TextBox, ByVal alt As String _
                                    , ByVal nurZurUnterscheidung As String) As String

            Dim str As String = Nothing

            If drStunde.Length = 0 Then
                Return str
            Else
                If DataRowNotNull(drStunde(0), InhalteTextBox.Name, Nothing, Nothing, Nothing, Nothing) Then
                    str = drStunde(0).Item(InhalteTextBox.Name)
                Else
                End If
                Return str
            End If

        End Function

        ''' <summary>
        ''' A selected note row takes precedence: its columns Name1 to Name4 are joined in order,
        ''' whether or not a lesson row exists. Only without a note row is the single field of the
        ''' lesson row read. Example: Vorhaben1 with 255 characters and Vorhaben2 with 90 give one
        ''' 345-character text. Returns Nothing when neither row exists.
        ''' </summary>
        Public Shared Function lesen(ByVal InhalteTextBox As TextBox) As String

            Dim str As String = Nothing

            If drStunde.Length = 0 And drStunde7.Length = 0 Then
                Return str
            ElseIf drStunde.Length = 0 And drStunde7.Length <> 0 Then
                Dim i As Integer
                For i = 1 To 4
                    If DataRowNotNull(drStunde7(0), InhalteTextBox.Name & i.ToString, Nothing, Nothing, Nothing, Nothing) Then
                        ' Appending to Nothing works because VB treats a Nothing string as empty
                        ' in concatenation.
                        str += CStr(drStunde7(0).Item(InhalteTextBox.Name & i))
                    End If
                Next i
            ElseIf drStunde.Length <> 0 And drStunde7.Length <> 0 Then
                Dim i As Integer
                For i = 1 To 4
                    If DataRowNotNull(drStunde7(0), InhalteTextBox.Name & i.ToString, Nothing, Nothing, Nothing, Nothing) Then
                        str += CStr(drStunde7(0).Item(InhalteTextBox.Name & i))
                    End If
                Next i
            ElseIf drStunde.Length <> 0 Then
                If DataRowNotNull(drStunde(0), InhalteTextBox.Name, Nothing, Nothing, Nothing, Nothing) Then
                    str = drStunde(0).Item(InhalteTextBox.Name)
                End If
            End If

            Return str

        End Function

        ''' <summary>
        ''' Reads the link row field named like the link control, or Nothing.
        ''' </summary>
        Public Shared Function lesen(ByVal HyperLink As DavidVidmar.Windows.Forms.LinkTextBox) As String

            Dim str As String = Nothing

            If drStunde1.Length = 0 Then
                Return str
            Else
                If DataRowNotNull(drStunde1(0), HyperLink.Name, Nothing, Nothing, Nothing, Nothing) Then
                    str = drStunde1(0).Item(HyperLink.Name)
                Else
                End If
                Return str
            End If

        End Function

        ''' <summary>
        ''' The same precedence as the TextBox overload, using a field name given as text.
        ''' </summary>
        Public Shared Function lesen(ByVal InhalteTextName As String) As String

            Dim str As String = Nothing

            If drStunde.Length = 0 And drStunde7.Length = 0 Then
                Return str
            ElseIf drStunde.Length = 0 And drStunde7.Length <> 0 Then
                Dim i As Integer
                For i = 1 To 4
                    If DataRowNotNull(drStunde7(0), InhalteTextName & i.ToString, Nothing, Nothing, Nothing, Nothing) Then
                        str += CStr(drStunde7(0).Item(InhalteTextName & i))
                    End If
                Next i
            ElseIf drStunde.Length <> 0 And drStunde7.Length <> 0 Then
                Dim i As Integer
                For i = 1 To 4
                    If DataRowNotNull(drStunde7(0), InhalteTextName & i.ToString, Nothing, Nothing, Nothing, Nothing) Then
                        str += CStr(drStunde7(0).Item(InhalteTextName & i))
                    End If
                Next i
            ElseIf drStunde.Length <> 0 Then
                If DataRowNotNull(drStunde(0), InhalteTextName, Nothing, Nothing, Nothing, Nothing) Then
                    str = drStunde(0).Item(InhalteTextName)
                End If
            End If

            Return str

        End Function

        ''' <summary>
        ''' Saves a note box when it loses focus, for the current lesson of the visible grid.
        ''' Lessons 1 and 11 on a day with FreieTage.Vorhanden, and cells without text, use the
        ''' three-argument access, which can create a note row without a lesson. A cell with text
        ''' uses access(date, lesson), which adds the note row to the lesson. speichern then writes
        ''' only if a note row is selected.
        ''' </summary>
        Public Shared Sub Leave(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal txtTextBox As TextBox)

            Dim actFlgr As C1.Win.C1FlexGrid.C1FlexGrid
            Dim tagBool, freieTag As Boolean

            actFlgr = VisibleC1FlexGrid(flgrSchultag, flgrStundenplan)
            tagBool = (Stunden.StundeNr(actFlgr) = 1 Or Stunden.StundeNr(actFlgr) = 11)
            freieTag = FreieTage.Vorhanden(Verwaltung.Datum(actFlgr, 0, 0), "none")
            If tagBool And freieTag Then
                Stunden.access(Verwaltung.Datum(actFlgr, 0, 0), Stunden.StundeNr(actFlgr), txtTextBox.Text)
                speichern(txtTextBox, "Notiz")
            ElseIf CStr(actFlgr.Item(actFlgr.Row, actFlgr.Col)) <> Nothing Then
                Stunden.access(Verwaltung.Datum(actFlgr, 0, 0), Stunden.StundeNr(actFlgr))
                speichern(txtTextBox, "Notiz")
            ElseIf CStr(actFlgr.Item(actFlgr.Row, actFlgr.Col)) = Nothing And txtTextBox.Text <> Nothing Then
                ' Bei Vorhandsein von drNotiz werden die Einträge bei Vorhandensein von 1-3 Bestimmungsfaktoren gespeichert.
                Stunden.access(Verwaltung.Datum(actFlgr, 0, 0), Stunden.StundeNr(actFlgr), txtTextBox.Text)
                speichern(txtTextBox, "Notiz")
            ElseIf CStr(actFlgr.Item(actFlgr.Row, actFlgr.Col)) = Nothing And txtTextBox.Text = Nothing Then
                Stunden.access(Verwaltung.Datum(actFlgr, 0, 0), Stunden.StundeNr(actFlgr), txtTextBox.Text)
                speichern(txtTextBox, "Notiz")
            End If

        End Sub

        ''' <summary>
        ''' Saves the link box on leaving: a text ensures a link row and writes to it, while an
        ''' empty text deletes the row whose HyperLink4 field holds a value.
        ''' </summary>
        Public Shared Sub Leave(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HyperLink As DavidVidmar.Windows.Forms.LinkTextBox)

            Dim actFlgr As C1.Win.C1FlexGrid.C1FlexGrid
            actFlgr = VisibleC1FlexGrid(flgrSchultag, flgrStundenplan)
            If HyperLink.Text <> Nothing Then
                Stunden.access(Verwaltung.Datum(actFlgr, 0, 0), Stunden.StundeNr(actFlgr), HyperLink)
                speichern(HyperLink)
            ElseIf HyperLink.Text = Nothing Then
                Stunden.HypelinkLoeschen(Verwaltung.Datum(actFlgr, 0, 0), Stunden.StundeNr(actFlgr), "Stunden1", "HyperLink4")
            End If

        End Sub

        ''' <summary>
        ''' Returns flgrSchultag when it is visible, else flgrStundenplan when that is visible; with
        ''' neither visible the function ends without a Return and yields Nothing.
        ''' </summary>
        Public Shared Function VisibleC1FlexGrid(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid) As C1.Win.C1FlexGrid.C1FlexGrid

            If flgrSchultag.Visible Then
                Return flgrSchultag
            ElseIf flgrStundenplan.Visible Then
                Return flgrStundenplan
            Else
            End If

        End Function

    End Class

    ''' <summary>
    ''' Reads and writes single fields of row 0, or a given row, of the shared lesson and link
    ''' selections, for callers that name the field.
    ''' </summary>
    Public Class Daten

        ''' <summary>
        ''' Reads field TabellenFeld of lesson row intStundenDatensatzNr, whose index must be below
        ''' drStunde.Length. With no lesson rows the function ends without a Return and yields
        ''' Nothing.
        ''' </summary>
        Public Shared Function lesen(ByVal TabellenFeld As String, ByVal intStundenDatensatzNr As Integer) As String

            Dim str As String = Nothing

            If drStunde.Length = 0 Then
            Else
                If DataRowNotNull(drStunde(intStundenDatensatzNr), TabellenFeld, Nothing, Nothing, Nothing, Nothing) Then
                    str = drStunde(intStundenDatensatzNr).Item(TabellenFeld)
                End If
                Return str
            End If

        End Function

        ''' <summary>
        ''' The same as the first overload, for row 0.
        ''' </summary>
        Public Shared Function lesen(ByVal TabellenFeld As String) As String
            Dim intNr As Integer = 0

            Dim str As String = Nothing

            If drStunde.Length = 0 Then
            Else
                If DataRowNotNull(drStunde(intNr), TabellenFeld, Nothing, Nothing, Nothing, Nothing) Then
                    str = drStunde(intNr).Item(TabellenFeld)
                End If
                Return str
            End If

        End Function

        ''' <summary>
        ''' Writes the text into the lesson row field; returns False when no lesson row is selected.
        ''' </summary>
        Public Shared Function speichern(ByVal TabellenFeld As String, ByVal txtTextBox As String) As Boolean

            If drStunde.Length = 0 Then
                Return False
            Else
                drStunde(0).Item(TabellenFeld) = txtTextBox
                Return True
            End If

        End Function

        ''' <summary>
        ''' Stores the colour as a Win32 integer in Farbe; white becomes 16777215, the default that
        ''' NeuerDatensatz gives new lessons.
        ''' </summary>
        Public Shared Function speichern(ByVal ColorStundenFarbe As System.Drawing.Color) As Boolean

            If drStunde.Length = 0 Then
                Return False
            Else
                drStunde(0).Item("Farbe") = System.Drawing.ColorTranslator.ToWin32(ColorStundenFarbe)
                Return True
            End If

        End Function

        ''' <summary>
        ''' Writes the link text into the given field of the link row; returns False without a link
        ''' row.
        ''' </summary>
        Public Shared Function speichern(ByVal TabellenFeld As String, ByVal HyperLink As DavidVidmar.Windows.Forms.LinkTextBox) As Boolean

            If drStunde1.Length = 0 Then
                Return False
            Else
                drStunde1(0).Item(TabellenFeld) = HyperLink.Text
                Return True
            End If

        End Function

    End Class

    ''' <summary>
    ''' Reads and sets lesson cell colours and updates them after the user picks a new one.
    ''' </summary>
    Public Class Farbe

        ''' <summary>
        ''' White for an empty cell; otherwise the cell background converted through its Win32
        ''' integer, which yields an opaque RGB colour.
        ''' </summary>
        Public Shared Function VonPlanHollen(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid) As System.Drawing.Color
            If CStr(flgrStundenplan.Item(flgrStundenplan.Row, flgrStundenplan.Col)) = Nothing Then
                Return Color.White
            Else
                Return System.Drawing.ColorTranslator.FromOle _
            (System.Drawing.ColorTranslator.ToWin32(flgrStundenplan.GetCellStyle(flgrStundenplan.Row, flgrStundenplan.Col).BackColor))
            End If
        End Function

        ''' <summary>
        ''' Gives the current cell a new style holding the colour. The style name joins row, column,
        ''' day of month of the grid's date and lesson number, so row 7, column 2, day 15 and lesson
        ''' 3 give "csStundenfarbe72153". Returns True on every call.
        ''' </summary>
        Public Shared Function Eintragen(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal colFarbe As System.Drawing.Color) As Boolean

            Dim stuCellStyleStundenfarbe As C1.Win.C1FlexGrid.CellStyle
            Dim intTag As Integer, intZeile As Integer, intSpalte As Integer
            Dim strStundenfarbe As String

            intZeile = FlexGrid.Row
            intSpalte = FlexGrid.Col
            intTag = Verwaltung.Datum(FlexGrid, 0, 0).Day
            strStundenfarbe = "csStundenfarbe" & CStr(intZeile) & CStr(intSpalte) & CStr(intTag) & CStr(StundeNr(FlexGrid))
            stuCellStyleStundenfarbe = FlexGrid.Styles.Add(strStundenfarbe)

            ' werden die Stunden nach ihrer Farbe im Stundenplan eingetragen und farblich dargestellt.
            stuCellStyleStundenfarbe.BackColor = colFarbe
            FlexGrid.SetCellStyle(FlexGrid.Row, FlexGrid.Col, stuCellStyleStundenfarbe)
            Return True

        End Function

        ''' <summary>
        ''' Changes a lesson's colour unless subject or class still shows its placeholder prompt.
        ''' The user picks a colour through CboColor.Waehlen, and cboFarbe shows it. The lesson is
        ''' then saved with it, weekly if requested, and the cell is redrawn with
        ''' Schulwoche.StundeEintragen.
        ''' </summary>
        Public Shared Sub Aktualisieren(ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cboKlasseText As String, ByVal cboFachText As String, ByVal cboRaumText As String _
                                                 , ByRef cboFarbe As ComboBox, ByVal ColorDialogStunden As System.Windows.Forms.ColorDialog, ByVal boolStundeWoechentlich As Boolean _
                                                 , ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox)

            Dim Result As System.Windows.Forms.DialogResult
            Dim Color As System.Drawing.Color

            ' Farbänderung der Stunden
            If cboFachText = "Fach auswählen" Or cboKlasseText = "Klasse auswählen" Then
                ' OK and Cancel both end here without saving.
                Result = MessageBox.Show("Sie müssen vorher mindestens Klasse und Fach auswählen!", "Abbruch", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                If Result = DialogResult.Cancel Then

                End If
            Else
                Color = CboColor.Waehlen(flgrSchultag, ColorDialogStunden)

                cboFarbe.BackColor = System.Drawing.ColorTranslator.FromOle _
                                    (System.Drawing.ColorTranslator.ToWin32(Color))
                cboFarbe.Text = "Farbe"

                Speichern(Verwaltung.Datum(flgrSchultag, 0, 0), StundeNr(flgrSchultag), HyperLink4, Color, cboFachText, cboKlasseText, cboRaumText, boolStundeWoechentlich)

                Schulwoche.StundeEintragen(Verwaltung.Datum(flgrSchultag, 0, 0), flgrSchultag, StundeNr(flgrSchultag), cboFachText, cboKlasseText, cboRaumText, " ", Color)

            End If

        End Sub

    End Class

End Class
