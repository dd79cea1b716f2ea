' Manages assessment definitions for a class and subject. Values are staged in shared fields,
' written as rows of the Beurteilungen table in dsLehrerkalender, and shown as header cells of a
' C1FlexGrid grade list. Einfuegen shows frmBeurteilung, writes the header through flgrEintragen
' (and KorrekturFeld for a correction aid), then stores the row with NeueBeurteilung. Aendern and
' AendernBeurteilungsDef load an existing row back into the same fields, and boolAendern lets
' DefHolen hand them out once. Because the fields are shared, every load or Uebernehmen call
' overwrites what the previous call staged.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports System.Drawing

Public Class Beurteilung

    ''' <summary>
    ''' Staged values are kept as text exactly as entered or read. Gewichtung is converted with CDbl
    ''' only when it is written to a row.
    ''' </summary>
    Private Shared strBeurteilungBezeichnung As String
    Private Shared strBeurteilungGewichtung As String
    Private Shared strBeurteilungKategorie As String
    Private Shared strBeurteilungKommentar As String
    Private Shared strBeurteilungArt As String
    Private Shared strKorrekturmethode As String
    Private Shared strMaxPunkteFehler As String
    Private Shared strNotenSchluessel As String
    ''' <summary>
    ''' Aendern sets this flag before opening the dialog. DefHolen copies values out only while it
    ''' is True and then clears it. flgrEintragen skips renumbering while it is True.
    ''' </summary>
    Private Shared boolAendern As Boolean

    ''' <summary>
    ''' Appends one Beurteilungen row from the staged fields, then saves and reloads the table.
    ''' Nothing is written if NotenDaten already holds entries for the same subject, class and
    ''' number in the current school year.
    ''' </summary>
    Public Shared Sub NeueBeurteilung(ByVal intNotenNr As Integer, ByVal strKlasse As String, ByVal strFach As String)
        Dim dtrssus As DataRow
        Dim dtrsExist() As DataRow
        Dim strQuerry As String

        intNotenNr = intNotenNr
        ' The date bounds limit the check to the school year that contains datAktuellertag. An
        ' entry with the same number from an earlier year does not block the insert.
        strQuerry = "Fach = '" & strFach & "' AND Klasse = '" & strKlasse & "' AND NotenNr = '" & intNotenNr & "' AND Datum >= '" & Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag) & "'"
        dtrsExist = modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Select(strQuerry)
        If dtrsExist.Length > 0 Then
            Exit Sub
        End If
        dtrssus = modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").NewRow
        dtrssus("Klasse") = strKlasse
        dtrssus("Fach") = strFach
        dtrssus("NotenNr") = intNotenNr

        ' Korrekturmethode is stored only for the correction-aid type. Einzelnoten and an unset
        ' type leave the correction columns empty.
        If strBeurteilungArt = Nothing Then
        ElseIf strBeurteilungArt.ToLower = "radbKorrekturhilfe".ToLower Then
            dtrssus("Korrekturmethode") = strKorrekturmethode

            ' The comparison ignores case. The key and the maximum are copied only for Punkte or
            ' Fehler, and only when set. In VB, = Nothing is also True for an empty string, so
            ' empty values are skipped as well.
            If strKorrekturmethode.ToLower = "Punkte".ToLower Or strKorrekturmethode.ToLower = "Fehler".ToLower Then
                If Not strNotenSchluessel = Nothing Then
                    dtrssus("NotenSchluessel") = strNotenSchluessel
                End If
                If Not strMaxPunkteFehler = Nothing Then
                    dtrssus("MaxPunkteFehler") = strMaxPunkteFehler
                End If
            End If
        ElseIf strBeurteilungArt.ToLower = "radbEinzelnoten".ToLower Then

        End If

        dtrssus("Datum") = datAktuellertag
        dtrssus("Notenart") = strBeurteilungKategorie
        dtrssus("Kommentar") = strBeurteilungKommentar
        ' CDbl raises an exception for non-numeric weight text such as "abc", and then the row is
        ' not added. Decimal separators follow the current culture.
        dtrssus("Gewichtung") = CDbl(strBeurteilungGewichtung)
        dtrssus("Kuerzel") = strBeurteilungBezeichnung
        modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").Rows.Add(dtrssus)
        ' The table is saved before it is refilled, so the added row is part of what gets written.
        AdoAdapterUpdate("Beurteilungen")
        AdoAdapterFill("Beurteilungen")
    End Sub
    ''' <summary>
    ''' Copies the eleven average-template rows of a reference school year into the current school
    ''' year, numbering them after all existing ones. It stops if no Notendurchschnitt rows exist,
    ''' if the current year already has some, or if the reference year does not hold exactly eleven.
    ''' </summary>
    Public Shared Sub DurchschnittBeurteilung()
        Dim dtrsExist() As DataRow
        Dim dtrsAusk() As DataRow
        Dim dtrss As DataRow
        Dim strQuerry, strKlasse, strFach As String
        Dim intNr, i As Integer
        Dim datTemp As Date

        strFach = "Notendurchschnitt"
        strKlasse = strFach
        strQuerry = "Klasse = '" + strKlasse + "' AND Fach = '" + strFach + "'"
        dtrsAusk = dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)
        If dtrsAusk.Length > 0 Then
            ' The count covers all years. With 11 existing rows, the copies get NotenNr 12 to 22.
            intNr = dtrsAusk.Length
        Else
            Exit Sub
        End If

        strQuerry = "Klasse = '" & strKlasse & "' AND Fach = '" & strFach & "' AND Datum >= '" & Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag) & "'"
        dtrsExist = modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)
        If dtrsExist.Length > 0 Then
            Exit Sub
        End If

        ' CDate parses this text according to the current culture. Only its school-year bounds are
        ' used, to find the template rows.
        datTemp = CDate("1.1.2002")
        strQuerry = "Klasse = '" & strKlasse & "' AND Fach = '" & strFach & "' AND Datum >= '" & Schuljahr.Begin(datTemp) & "' AND Datum <= '" & Schuljahr.Ende(datTemp) & "'"
        dtrsAusk = modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)
        If dtrsAusk.Length <> 11 Then
            Exit Sub
        End If

        ' Each copy is dated to the current day. The correction columns are not copied.
        For i = 0 To 10
            intNr += 1
            dtrss = modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").NewRow
            dtrss("Klasse") = dtrsAusk(i)("Klasse")
            dtrss("Fach") = dtrsAusk(i)("Fach")
            dtrss("NotenNr") = intNr
            dtrss("Datum") = modLehrerkalenderIni.datAktuellertag
            dtrss("Notenart") = dtrsAusk(i)("Notenart")
            dtrss("Kommentar") = dtrsAusk(i)("Kommentar")
            dtrss("Gewichtung") = dtrsAusk(i)("Gewichtung")
            dtrss("Kuerzel") = dtrsAusk(i)("Kuerzel")
            modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").Rows.Add(dtrss)
        Next
        AdoAdapterUpdate("Beurteilungen")
        AdoAdapterFill("Beurteilungen")
    End Sub

    ''' <summary>
    ''' Stages the given values for the next NeueBeurteilung, flgrEintragen or KorrekturFeld call.
    ''' An exact "mündlich" is stored as "muendlich", the spelling written to Notenart. DefHolen
    ''' converts it back.
    ''' </summary>
    Public Shared Sub Uebernehmen(ByVal txtBezeichnung As String, ByVal txtGewichtung As String, ByVal txtKategorie As String, ByVal Beurteilungsart As String, ByVal Kommentar As String, ByVal Korrekturmethode As String, ByVal MaxPunkteFehler As String, ByVal NotenSchluessel As String)
        strBeurteilungArt = Beurteilungsart
        strKorrekturmethode = Korrekturmethode
        strBeurteilungKategorie = txtKategorie
        If strBeurteilungKategorie = "mündlich" Then
            strBeurteilungKategorie = "muendlich"
        End If
        strBeurteilungKommentar = Kommentar
        strMaxPunkteFehler = MaxPunkteFehler
        strNotenSchluessel = NotenSchluessel
        strBeurteilungGewichtung = txtGewichtung
        strBeurteilungBezeichnung = txtBezeichnung
    End Sub

    ''' <summary>
    ''' Header rows 0 to 3 of the column hold the short name, the weight with a percent sign, the
    ''' category and the number.
    ''' </summary>
    Public Shared Sub flgrEintragen(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer)
        flgrNotenliste.Item(0, intSpalte) = strBeurteilungBezeichnung
        flgrNotenliste.Item(1, intSpalte) = strBeurteilungGewichtung & "%"

        flgrNotenliste.Item(2, intSpalte) = strBeurteilungKategorie
        ' For a new column the number is the left neighbour's number plus one, so 5 becomes 6, and
        ' the width is reset to 34. This needs intSpalte of at least 1 and a numeric value in row
        ' 3 of the left column, or CInt raises an exception.
        If boolAendern = False Then
            flgrNotenliste.Item(3, intSpalte) = CInt(flgrNotenliste.Item(3, intSpalte - 1)) + 1
            flgrNotenliste.Cols(intSpalte).Width = 34
        Else

        End If
    End Sub

    ''' <summary>
    ''' Turns the column to the right of a correction-aid assessment into a wide marker column. It
    ''' shades every row and puts the method and maximum into the header.
    ''' </summary>
    Public Shared Sub KorrekturFeld(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer)
        Dim rngr1, rngr2 As CellRange

        flgrNotenliste.Cols(intSpalte).Width = 130

        rngr1 = flgrNotenliste.GetCellRange(0, intSpalte, 1, intSpalte)
        rngr2 = flgrNotenliste.GetCellRange(0, intSpalte, flgrNotenliste.Rows.Count - 1, intSpalte)
        ' The background is set on the full column range, from row 0 to the last row.
        rngr2.StyleNew.BackColor = Farbe(13755055)

        SetFlgrStyle(flgrNotenliste, 0, intSpalte, "KalenderBlatt", 9, "Arial", FontStyle.Regular, "11664761")
        ' These comparisons are case-sensitive. Any other method, including Nothing, leaves row 0
        ' unchanged before row 0 is copied into row 1.
        If strKorrekturmethode = "Punkte" Or strKorrekturmethode = "Fehler" Then
            flgrNotenliste.Item(0, intSpalte) = strKorrekturmethode & " Max = " & strMaxPunkteFehler & Environment.NewLine & "Korrekturhilfe Ende"
        Else
            If strKorrekturmethode = "Noten" Then
                flgrNotenliste.Item(0, intSpalte) = strKorrekturmethode & Environment.NewLine & "Korrekturhilfe Ende"
            End If
        End If
        flgrNotenliste.Item(1, intSpalte) = flgrNotenliste.Item(0, intSpalte)
        rngr1.StyleNew.Border.Style = BorderStyleEnum.Groove
        rngr2.StyleNew.TextAlign = TextAlignEnum.CenterCenter
        ' Rows 0 and 1 carry the same text, so merging of fixed cells joins them into one header
        ' cell for this column.
        flgrNotenliste.AllowMerging = AllowMergingEnum.FixedOnly
        flgrNotenliste.Cols(intSpalte).AllowMerging = True
    End Sub

    ''' <summary>
    ''' Runs the definition dialog for a new assessment. After Cancel it clears the current cell and
    ''' returns False; otherwise it returns True. strBeurteilungArt must be set by then, because
    ''' ToLower on Nothing raises an exception.
    ''' </summary>
    Public Shared Function Einfuegen(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal cbo2KlasseText As String, ByVal cbo2FachText As String) As Boolean
        Dim intNotenNr As Integer

        Dim frmBeurteilungen As New frmBeurteilung
        Dim dlgResult As DialogResult = frmBeurteilungen.ShowDialog
        frmBeurteilungen.Dispose()

        If dlgResult = Windows.Forms.DialogResult.Cancel Then
            flgrNotenliste.Item(flgrNotenliste.Row, flgrNotenliste.Col) = Nothing
            Return False
        End If
        If strBeurteilungArt.ToLower = "radbEinzelnoten".ToLower Then
            ' The target column comes from Noten.NextBeurteilungAnzahl plus intPhi1M, not from
            ' intSpalte. A correction aid also formats the following column with KorrekturFeld.
            flgrEintragen(flgrNotenliste, Noten.NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) + intPhi1M)
        ElseIf strBeurteilungArt.ToLower = "radbKorrekturhilfe".ToLower Then
            flgrEintragen(flgrNotenliste, Noten.NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) + intPhi1M)
            KorrekturFeld(flgrNotenliste, Noten.NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) + intPhi1M + 1)
        Else

        End If

        ' Makes sure column intSpalte + 2 exists by adding at most one column. With 10 columns and
        ' intSpalte 8, index 10 is missing, so the count becomes 11.
        If intSpalte + 2 > flgrNotenliste.Cols.Count - 1 Then
            flgrNotenliste.Cols.Count += 1
        End If
        flgrNotenliste.Cols(intSpalte + 2).Visible = True
        flgrNotenliste.Cols(intSpalte + 2).Width = 34

        ' The number is read from header row 3 of the column before the new one, plus one. This
        ' gives the same value flgrEintragen wrote into the new column.
        intNotenNr = CInt(flgrNotenliste.Item(3, Noten.NextBeurteilungAnzahl(cbo2KlasseText, cbo2FachText) + intPhi1M - 1)) + 1
        NeueBeurteilung(intNotenNr, cbo2KlasseText, cbo2FachText)

        Return True
    End Function

    ''' <summary>
    ''' Deletes the assessment whose number is in header row 3 of intSpalte, together with its grade
    ''' entries, for the class, subject and current school year. The Beurteilungen deletions are
    ''' saved and reloaded; the NotenDaten rows are only marked as deleted in memory here.
    ''' </summary>
    Public Shared Sub Loeschen(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal strKlasse As String, ByVal strFach As String)
        Dim dtrsAusk() As DataRow
        Dim dtrsNoten() As DataRow
        Dim strQuerry As String
        Dim intNr, i As Integer

        ' This checks the grid's current column, not intSpalte. Columns up to intPhi1M are never
        ' deleted.
        If flgrNotenliste.Col <= intPhi1M Then
            Exit Sub
        End If

        intNr = CInt(flgrNotenliste.Item(3, intSpalte))

        strQuerry = "Klasse = '" & strKlasse & "' AND Fach = '" & strFach & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "' AND  NotenNr = '" & intNr & "'"
        dtrsAusk = dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)

        If dtrsAusk.Length > 0 Then
            For i = 0 To dtrsAusk.Length - 1
                dtrsAusk(i).Delete()
            Next
        End If
        AdoAdapterUpdate("Beurteilungen")
        AdoAdapterFill("Beurteilungen")

        ' The same filter is reused on NotenDaten, so it matches grade entries by class, subject,
        ' date range and number.
        dtrsNoten = dsLehrerkalender.Tables("NotenDaten").Select(strQuerry)
        If dtrsNoten.Length > 0 Then
            For i = 0 To dtrsNoten.Length - 1
                dtrsNoten(i).Delete()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads one existing definition into the staged fields and shows the dialog in edit mode. On
    ''' OK it writes the changes into the grid header and the data row, then rebuilds the grid with
    ''' Noten.GridFuellen.
    ''' </summary>
    Public Shared Sub Aendern(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal strKlasse As String, ByVal strFach As String)
        Dim dtrsAusk() As DataRow
        Dim strQuerry, strKlassenAendern, strFachAendern As String
        Dim intNotenNr As Integer

        Dim frmBeurteilungsAendern As New frmBeurteilung

        If CStr(flgrNotenliste.Item(0, intSpalte)) = Nothing Or IsBlank(CStr(flgrNotenliste.Item(0, intSpalte))) Then
            Exit Sub
        End If

        intNotenNr = CInt(flgrNotenliste.Item(3, intSpalte))

        ' Columns up to intPhi1M belong to the average block, whose rows are stored under the
        ' class and subject Notendurchschnitt.
        If flgrNotenliste.Col <= intPhi1M Then
            strKlassenAendern = "Notendurchschnitt"
            strFachAendern = "Notendurchschnitt"
        Else
            strKlassenAendern = strKlasse
            strFachAendern = strFach
        End If

        strQuerry = "Klasse = '" & strKlassenAendern & "' AND Fach = '" & strFachAendern & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "' AND  NotenNr = '" & intNotenNr & "'"
        dtrsAusk = dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)
        ' The fields are loaded only for exactly one match. Otherwise the method ends without
        ' opening the dialog.
        If dtrsAusk.Length = 1 Then

            If DataRowNotNull(dtrsAusk(0), "Korrekturmethode", Nothing, Nothing, Nothing, Nothing) Then
                strKorrekturmethode = dtrsAusk(0)("Korrekturmethode")
            Else
                strKorrekturmethode = Nothing
            End If

            ' Notenart, Gewichtung and Kuerzel are read without a null check, so a DBNull value in
            ' those columns raises an exception.
            strBeurteilungKategorie = dtrsAusk(0)("Notenart")

            If DataRowNotNull(dtrsAusk(0), "Kommentar", Nothing, Nothing, Nothing, Nothing) Then
                strBeurteilungKommentar = dtrsAusk(0)("Kommentar")
            Else
                strBeurteilungKommentar = Nothing
            End If

            If DataRowNotNull(dtrsAusk(0), "MaxPunkteFehler", Nothing, Nothing, Nothing, Nothing) Then
                strMaxPunkteFehler = dtrsAusk(0)("MaxPunkteFehler")
            Else
                strMaxPunkteFehler = Nothing
            End If

            If DataRowNotNull(dtrsAusk(0), "NotenSchluessel", Nothing, Nothing, Nothing, Nothing) Then
                strNotenSchluessel = dtrsAusk(0)("NotenSchluessel")
            Else
                strNotenSchluessel = Nothing
            End If

            strBeurteilungGewichtung = dtrsAusk(0)("Gewichtung")
            strBeurteilungBezeichnung = dtrsAusk(0)("Kuerzel")
        Else
            Exit Sub
        End If

        ' The flag is set right before the dialog opens, so DefHolen can fill the dialog and
        ' flgrEintragen keeps the column's number.
        boolAendern = True
        Dim dlgResult As DialogResult = frmBeurteilungsAendern.ShowDialog()
        frmBeurteilungsAendern.Dispose()
        If dlgResult = Windows.Forms.DialogResult.Cancel Then
            boolAendern = False

        Else
            If dlgResult = Windows.Forms.DialogResult.OK Then
                ' If DefHolen ran during the dialog, it has already reset boolAendern.
                ' flgrEintragen then renumbers the current column and sets its width.
                flgrEintragen(flgrNotenliste, flgrNotenliste.Col)
                If strBeurteilungKategorie = "mündlich" Then
                    strBeurteilungKategorie = "muendlich"
                End If
                ' These changes go into the DataRow only. This method calls no adapter update, so
                ' they are saved whenever the table is next written.
                dtrsAusk(0)("Kuerzel") = strBeurteilungBezeichnung
                dtrsAusk(0)("Gewichtung") = CDbl(strBeurteilungGewichtung)
                dtrsAusk(0)("Notenart") = strBeurteilungKategorie
                dtrsAusk(0)("Kommentar") = strBeurteilungKommentar
                ' Korrekturmethode and the maximum are not written back. The key is overwritten
                ' only when it is not empty.
                If Not strNotenSchluessel = Nothing Then
                    dtrsAusk(0)("NotenSchluessel") = strNotenSchluessel
                End If
                Noten.GridFuellen(flgrNotenliste, strKlasse, strFach)
            End If
            boolAendern = False
        End If
    End Sub

    ''' <summary>
    ''' Hands the staged values back through ByRef parameters once per edit. When boolAendern is
    ''' False, it returns without touching them. Converting "muendlich" back to "mündlich" also
    ''' changes the shared field.
    ''' </summary>
    Public Shared Sub DefHolen(ByRef txtBezeichnung As String, ByRef txtGewichtung As String, ByRef txtKategorie As String, ByRef Beurteilungsart As String, ByRef Kommentar As String, ByRef Korrekturmethode As String, ByRef MaxPunkteFehler As String, ByRef NotenSchluessel As String)

        If boolAendern = True Then
            boolAendern = False
        Else
            Exit Sub
        End If

        txtBezeichnung = strBeurteilungBezeichnung
        txtGewichtung = strBeurteilungGewichtung
        If strBeurteilungKategorie = "muendlich" Then
            strBeurteilungKategorie = "mündlich"
        End If
        txtKategorie = strBeurteilungKategorie
        Kommentar = strBeurteilungKommentar

        Beurteilungsart = strBeurteilungArt
        Korrekturmethode = strKorrekturmethode
        MaxPunkteFehler = strMaxPunkteFehler
        NotenSchluessel = strNotenSchluessel
    End Sub

    ''' <summary>
    ''' Loads the definition in intSpalte into the staged fields, like Aendern but without the
    ''' dialog, using the combo boxes' text as class and subject. With zero or several matches the
    ''' fields keep their previous values.
    ''' </summary>
    Public Shared Sub AendernBeurteilungsDef(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal cbo2Klasse As ComboBox, ByVal cbo2Fach As ComboBox)
        Dim dtrsAusk() As DataRow
        Dim strQuerry As String
        Dim intNotenNr As Integer

        If CStr(flgrNotenliste.Item(0, intSpalte)) = Nothing Or IsBlank(CStr(flgrNotenliste.Item(0, intSpalte))) Then
            Exit Sub
        End If

        intNotenNr = CInt(flgrNotenliste.Item(3, intSpalte))

        strQuerry = "Klasse = '" & cbo2Klasse.Text & "' AND Fach = '" & cbo2Fach.Text & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "' AND  NotenNr = '" & intNotenNr & "'"
        dtrsAusk = dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)
        If dtrsAusk.Length = 1 Then
            If DataRowNotNull(dtrsAusk(0), "Korrekturmethode", Nothing, Nothing, Nothing, Nothing) Then
                strKorrekturmethode = dtrsAusk(0)("Korrekturmethode")
            Else
                strKorrekturmethode = Nothing
            End If

            strBeurteilungKategorie = dtrsAusk(0)("Notenart")

            If DataRowNotNull(dtrsAusk(0), "Kommentar", Nothing, Nothing, Nothing, Nothing) Then
                strBeurteilungKommentar = dtrsAusk(0)("Kommentar")
            Else
                strBeurteilungKommentar = Nothing
            End If

            If DataRowNotNull(dtrsAusk(0), "MaxPunkteFehler", Nothing, Nothing, Nothing, Nothing) Then
                strMaxPunkteFehler = dtrsAusk(0)("MaxPunkteFehler")
            Else
                strMaxPunkteFehler = Nothing
            End If

            If DataRowNotNull(dtrsAusk(0), "NotenSchluessel", Nothing, Nothing, Nothing, Nothing) Then
                strNotenSchluessel = dtrsAusk(0)("NotenSchluessel")
            Else
                strNotenSchluessel = Nothing
            End If

            strBeurteilungGewichtung = dtrsAusk(0)("Gewichtung")
            strBeurteilungBezeichnung = dtrsAusk(0)("Kuerzel")
        ElseIf dtrsAusk.Length > 0 Then
        End If
    End Sub
    ''' <summary>
    ''' Runs only while grid cell (0, 4) is empty. It stages the short name, weight and category of
    ''' each of the last eleven Notendurchschnitt rows of any year, then creates a new row for each
    ''' with NotenNr i + 12. With 11 rows this gives 12 to 22; with 15 rows it gives 16 to 26.
    ''' </summary>
    Public Shared Sub DurchschnittBeurteilung(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim dtrsAusk() As DataRow
        Dim i As Integer
        Dim strQuerry, strFach, strKlasse As String

        If CStr(flgrNotenliste.Item(0, 4)) <> Nothing Then
            Exit Sub
        End If

        strFach = "Notendurchschnitt"
        strKlasse = "Notendurchschnitt"
        strQuerry = "Fach = '" & strKlasse & "' AND Klasse = '" & strFach & "'"
        dtrsAusk = dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)

        If dtrsAusk.Length >= 11 Then
            For i = dtrsAusk.Length - 11 To dtrsAusk.Length - 1
                ' Passing Nothing as the type clears the staged type, so NeueBeurteilung writes no
                ' correction columns for these rows.
                Uebernehmen(dtrsAusk(i)("Kuerzel"), dtrsAusk(i)("Gewichtung"), dtrsAusk(i)("Notenart"), Nothing, Nothing, Nothing, Nothing, Nothing)
                ' Class and subject both hold Notendurchschnitt, so their order here does not
                ' matter.
                NeueBeurteilung(i + 12, strFach, strKlasse)
            Next
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when exactly one definition matches the column's number in the current
    ''' school year and its Korrekturmethode is Noten, Punkte or Fehler, in any case. Empty headers,
    ''' average columns and other outcomes give False. Overwrites the shared strKorrekturmethode as
    ''' a side effect.
    ''' </summary>
    Public Shared Function IsKorrekturBeurteilung(ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSpalte As Integer, ByVal strKlasse As String, ByVal strFach As String) As Boolean
        Dim dtrsAusk() As DataRow
        Dim strQuerry, strKlassenAendern, strFachAendern As String
        Dim intNotenNr As Integer

        Dim frmBeurteilungsAendern As New frmBeurteilung

        If CStr(flgrNotenliste.Item(0, intSpalte)) = Nothing Or IsBlank(CStr(flgrNotenliste.Item(0, intSpalte))) Then
            Return False
        End If

        intNotenNr = CInt(flgrNotenliste.Item(3, intSpalte))

        If flgrNotenliste.Col <= intPhi1M Then
            Return False
        Else
            strKlassenAendern = strKlasse
            strFachAendern = strFach
        End If
        strQuerry = "Klasse = '" & strKlassenAendern & "' AND Fach = '" & strFachAendern & "' AND Datum >= '" & Schuljahr.Begin(datAktuellertag) & "' AND Datum <= '" & Schuljahr.Ende(datAktuellertag) & "' AND  NotenNr = '" & intNotenNr & "'"
        dtrsAusk = dsLehrerkalender.Tables("Beurteilungen").Select(strQuerry)
        If dtrsAusk.Length = 1 Then
            If DataRowNotNull(dtrsAusk(0), "Korrekturmethode", Nothing, Nothing, Nothing, Nothing) Then
                strKorrekturmethode = dtrsAusk(0)("Korrekturmethode")
                ' Any other method falls through to the end of the function, which returns the
                ' Boolean default False.
                If strKorrekturmethode.ToLower = "Noten".ToLower Or strKorrekturmethode.ToLower = "Punkte".ToLower Or strKorrekturmethode.ToLower = "Fehler".ToLower Then
                    Return True
                Else
                End If
            Else
                Return False
            End If
        ElseIf dtrsAusk.Length > 0 Then
            Return False
        Else
            Return False
        End If
    End Function

End Class
