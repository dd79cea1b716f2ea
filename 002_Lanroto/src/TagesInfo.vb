' Fills two C1FlexGrid tables from the shared dataset dsLehrerkalender. One grid lists NotenDaten
' rows flagged Nachschreiber within the current half-year. The other lists students whose birthday
' is today, yesterday or tomorrow. Initialisierung writes the row-0 captions and should run first,
' since the readers only fill rows from 1 on. NachschreiberSchreiben writes the flag column back
' and relies on the grid rows still lining up with the rows NachschreiberLesen loaded.
Option Strict On

Imports C1.Win.C1FlexGrid

Public Class TagesInfo

    ''' <summary>
    ''' Only the header row is set here; column 5, which NachschreiberLesen fills with a position
    ''' index, gets no caption.
    ''' </summary>
    Public Shared Sub Initialisierung(ByVal flgrGeburtstag As C1FlexGrid, _
                               ByVal flgrNachschreiber As C1FlexGrid)
        flgrNachschreiber(0, 0) = "Name"
        flgrNachschreiber(0, 1) = "Vorname"
        flgrNachschreiber(0, 2) = "Klasse"
        flgrNachschreiber(0, 3) = "Fach"
        flgrNachschreiber(0, 4) = "Nach."
        
        flgrGeburtstag(0, 0) = "Name"
        flgrGeburtstag(0, 1) = "Vorname"
        flgrGeburtstag(0, 2) = "Klasse"
        flgrGeburtstag(0, 3) = "Geburtstag"
    End Sub

    Public Shared Function NachschreiberLesen(ByVal flgrNachschreiber As C1FlexGrid) As Integer
        Dim rowSchueler() As DataRow, i As Int32, strSelect As String
        Dim iSchuelernummer As Int32
        Dim iNachschreiberAnzahl As Int32, iNotenDatenZeile As Int32
        ' The filter keeps NotenDaten rows whose Nachschreiber field is 'true' and whose Datum
        ' lies between Schuljahr.HalbjahrAnfang and HalbjahrEnde for datAktuellertag, both bounds
        ' inclusive.
        strSelect = "Nachschreiber='true' AND Datum >= '" & _
                    Schuljahr.HalbjahrAnfang(datAktuellertag) & _
                    "' AND Datum <= '" & _
                    Schuljahr.HalbjahrEnde(datAktuellertag) & "'"
        rowSchueler = dsLehrerkalender.Tables("NotenDaten").Select(strSelect)
        ' The returned value is the number of matching NotenDaten rows, counted before any grid
        ' rows are removed below.
        iNachschreiberAnzahl = rowSchueler.Length

        If rowSchueler.Length <= 3 Then flgrNachschreiber.Cols(4).Width = 34
        ' With no matches the grid keeps the header plus one read-only row showing "keine", and 0
        ' is returned.
        If rowSchueler.Length = 0 Then
            flgrNachschreiber.Rows.Count = 2
            flgrNachschreiber.SetData(1, 0, "keine")
            flgrNachschreiber.AllowEditing = False
            Return iNachschreiberAnzahl
        Else
            ' There is one grid row per match plus the header, and grid row i+1 belongs to match
            ' i.
            flgrNachschreiber.Rows.Count = rowSchueler.Length + 1
            For i = 0 To rowSchueler.Length - 1 'Datenpunkt Anzeige
                ' Each failed student lookup shortens the grid by one row, so this guard stops the
                ' loop once i+1 would pass the last remaining row. For example, 3 matches give 4
                ' rows; a miss at i=0 leaves 3 rows, i=1 fills row 2, and i=2 exits.
                If i + 1 > flgrNachschreiber.Rows.Count - 1 Then Exit For
                ' Name and Vorname come from the Schueler table via schuelernummer, while Klasse,
                ' Fach and the flag come from the NotenDaten row itself.
                iSchuelernummer = CInt(rowSchueler(i)("schuelernummer"))
                iNotenDatenZeile = i
                strSelect = "schuelernummer=" & CStr(iSchuelernummer)
                Dim dataRowSchueler() As DataRow
                dataRowSchueler = dsLehrerkalender.Tables("Schueler").Select(strSelect)
                If dataRowSchueler.Length <> 0 Then
                    If RaldeRix.DataRowNotNull(dataRowSchueler(0), "Name", Nothing, Nothing, Nothing, Nothing) Then _
                        flgrNachschreiber.Item(i + 1, 0) = _
                            CStr(dataRowSchueler(0)("Name"))
                    If RaldeRix.DataRowNotNull(dataRowSchueler(0), "Vorname", Nothing, Nothing, Nothing, Nothing) Then _
                        flgrNachschreiber.Item(i + 1, 1) = _
                            CStr(dataRowSchueler(0)("Vorname"))
                    flgrNachschreiber.Item(i + 1, 2) = _
                            CStr(rowSchueler(i)("Klasse"))
                    flgrNachschreiber.Item(i + 1, 3) = _
                            CStr(rowSchueler(i)("Fach"))
                    flgrNachschreiber.Item(i + 1, 4) = _
                            CStr(rowSchueler(i)("Nachschreiber"))
                    ' Column 5 keeps the match's position in the selection.
                    flgrNachschreiber.Item(i + 1, 5) = _
                            CStr(iNotenDatenZeile)
                Else
                    Console.WriteLine("Leseverbindung strSelect = " & strSelect & " in der Tabelle ""Schueler"" nicht vorhanden. " & _
                    "Bitte den Datenbankadministrator benachrichtigen.")
                    ' A failed lookup removes the last grid row, not row i+1.
                    flgrNachschreiber.Rows.Count = flgrNachschreiber.Rows.Count - 1
                End If
            Next

            ' Any failed lookup leaves fewer rows than matches plus header, so the program is
            ' terminated with End.
            If flgrNachschreiber.Rows.Count <> rowSchueler.Length + 1 Then
                Console.WriteLine("Ende des Programms wegen Feler in der Datenbank")
                End
            End If
            Return iNachschreiberAnzahl
        End If

    End Function

    Public Shared Sub NachschreiberSchreiben(ByVal flgrNachschreiber As C1FlexGrid)
        Dim rowSchueler() As DataRow, strSelect As String
        Dim i As Int32
        strSelect = "Nachschreiber='true' AND Datum >= '" & _
                    Schuljahr.HalbjahrAnfang(datAktuellertag) & _
                    "' AND Datum <= '" & _
                    Schuljahr.HalbjahrEnde(datAktuellertag) & "'"
        ' This reruns the same filter and copies column 4 back by position, so Select must return
        ' the same rows in the same order as when the grid was filled. With no matches, nothing is
        ' written.
        rowSchueler = dsLehrerkalender.Tables("NotenDaten").Select(strSelect)
        For i = 0 To rowSchueler.Length - 1 'Datenpunkt Anzeige
            rowSchueler(i)("Nachschreiber") = flgrNachschreiber.Item(i + 1, 4)
        Next
    End Sub

    Public Shared Function Geburtstage(ByVal flgrGeburtstag As C1FlexGrid) As Integer
        Dim rowSchueler() As DataRow
        Dim i As Integer, iGeburtstagsanzahl As Integer
        rowSchueler = dsLehrerkalender.Tables("Schueler").Select()
        For i = 0 To rowSchueler.Length - 1
            If RaldeRix.DataRowNotNull(rowSchueler(i), "Gebdat", Nothing, Nothing, Nothing, Nothing) Then
                ' And binds tighter than Or, so each day test is paired with its month test. A
                ' birthday therefore matches on today, the day before or the day after, but always
                ' within datHeute's month.
                If CDate(rowSchueler(i)("Gebdat")).Day = datHeute.Day _
                    And CDate(rowSchueler(i)("Gebdat")).Month = datHeute.Month _
                    Or (CDate(rowSchueler(i)("Gebdat")).Day = datHeute.Day - 1 _
                    And CDate(rowSchueler(i)("Gebdat")).Month = datHeute.Month) _
                    Or (CDate(rowSchueler(i)("Gebdat")).Day = datHeute.Day + 1 _
                    And CDate(rowSchueler(i)("Gebdat")).Month = datHeute.Month) Then
                    iGeburtstagsanzahl = iGeburtstagsanzahl + 1
                    ' Matches fill rows 1, 2, ... in table order. Name is read without a null
                    ' check, and column 2 (Klasse) is left unset.
                    flgrGeburtstag(iGeburtstagsanzahl, 0) = CStr(rowSchueler(i)("Name"))
                    If RaldeRix.DataRowNotNull(rowSchueler(i), "Vorname", Nothing, Nothing, Nothing, Nothing) Then _
                        flgrGeburtstag(iGeburtstagsanzahl, 1) = _
                            CStr(rowSchueler(i)("Vorname"))
                    flgrGeburtstag(iGeburtstagsanzahl, 3) = _
                        CStr(rowSchueler(i)("Gebdat"))
                End If
            End If
        Next

        ' The row count is trimmed to header plus matches only after the rows are filled.
        flgrGeburtstag.Rows.Count = iGeburtstagsanzahl + 1
        If iGeburtstagsanzahl <= 3 Then flgrGeburtstag.Cols(3).Width = 75

        ' As in NachschreiberLesen, an empty result shows a single read-only "keine" row.
        If iGeburtstagsanzahl = 0 Then
            flgrGeburtstag.Rows.Count = 2
            flgrGeburtstag.SetData(1, 0, "keine")
            flgrGeburtstag.AllowEditing = False
            Return iGeburtstagsanzahl
        Else
            Return iGeburtstagsanzahl
        End If

    End Function

End Class
