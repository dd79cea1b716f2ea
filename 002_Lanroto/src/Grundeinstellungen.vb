''' <summary>
''' Manages a settings dialog whose grids list the current school year's subjects, classes, rooms
''' and supervision areas, plus a general grid for the federal state and the end of the first
''' half-year. Initiallisierung lays out the grids and fills them through lesen. Neu, Aendern and
''' Loeschen edit a grid in place and log each action into two shared parallel lists, one for the
''' button name and one for the row's original label. cmdUebernehmen locks editing and enables OK;
''' cmdOk then replays the log through Update into the in-memory DataSet tables, clears the log and
''' calls the save routine. Hidden column 2 keeps each row's original label, and its header cell
''' records the last button used.
''' </summary>
Public Class Grundeinstellungen

    ''' <summary>
    ''' Log of button names, in click order, shared by every grid on the dialog. Update tells the
    ''' grids apart only by comparing entries with each grid's own button names. Entries already
    ''' handled are overwritten with a marker string that matches no button, so the list keeps its
    ''' length.
    ''' </summary>
    Private Shared alstGrundeinstellungenChange As New ArrayList() 'Change event
    ''' <summary>
    ''' Runs parallel to the change log: entry i holds the label that log entry i refers to. Every
    ''' Add to one list is paired with an Add to the other, and neither list ever has an entry
    ''' removed. This is what lets Update use the index of a key to find its label.
    ''' </summary>
    Private Shared alstGrundeinstellungenChangeItem As New ArrayList() 'Item
    'Befehlsschalter    Funktion   Grund   gewählte Zelle 0
    Public Shared Sub Initiallisierung(ByVal flgrAllgemein As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrFach As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrKlasse As C1.Win.C1FlexGrid.C1FlexGrid, _
                                    ByVal flgrRaum As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAufsichtsbereich As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrPunktenschluessel As C1.Win.C1FlexGrid.C1FlexGrid, _
                                    ByVal cboBundesland As ComboBox, ByVal txtErstesHalbJahrEnde As TextBox, ByVal txtBenutzer As TextBox, _
                                    ByVal txtPasswort As TextBox, ByVal txtPasswortNeu As TextBox, ByVal txtPasswortBis As TextBox)

        ' Header row height here; data rows get the same height later in C1FlexGridHeight.
        Const anInt_Lines As Integer = 20
        ' Fixed width of the label column. The rest of the grid width goes either to that column
        ' or to a second column.
        Const conintSpalteNr0 As Integer = 84 ' muss größer sein wie Fonsize
        Const conintSpalteNr1 As Integer = 4


        'Die Lines breite vom NET Formular kann nach Eigenschaftfester verändert werden
        'deshalb imer die Bereite ermitteln
        Dim inBreit As Integer = flgrFach.Size.Width - conintSpalteNr0 - conintSpalteNr1

        'Höhe der Zeile setzen
        flgrFach.Rows(0).Height = anInt_Lines
        flgrKlasse.Rows(0).Height = anInt_Lines
        flgrRaum.Rows(0).Height = anInt_Lines
        flgrAufsichtsbereich.Rows(0).Height = anInt_Lines
        flgrPunktenschluessel.Rows(0).Height = anInt_Lines

        ' Breite der Spalte festlegen
        'flgrFach
        flgrFach.Cols(0).Width = conintSpalteNr0 + inBreit
        ' Grids with only a label hide column 1, and column 0 takes over its width.
        flgrFach.Cols(1).Visible = False

        'flgrKlasse
        flgrKlasse.Cols(0).Width = conintSpalteNr0
        ' Klasse shows a second visible column; lesen fills it from the "roberstufe" field.
        flgrKlasse.Cols(1).Width = inBreit
        'flgrRaum
        flgrRaum.Cols(0).Width = conintSpalteNr0 + inBreit
        flgrRaum.Cols(1).Visible = False
        'flgrAufsichtsbereich
        flgrAufsichtsbereich.Cols(0).Width = conintSpalteNr0 + inBreit
        flgrAufsichtsbereich.Cols(1).Visible = False
        ' flgrPunktenschluessel
        flgrPunktenschluessel.Cols(0).Width = conintSpalteNr0
        ' Punktenschluessel uses the same two-column layout as Klasse, but it is not read by lesen
        ' here and gets no third column.
        flgrPunktenschluessel.Cols(1).Width = inBreit
        ' Spaltekopf festlegen
        'flgrFach
        flgrFach.Item(0, 0) = "Bezeichnung"
        'flgrKlasse
        flgrKlasse.Item(0, 0) = "Bezeichnung"
        flgrKlasse.Item(0, 1) = "Notensystem"
        ' flgrRaum
        flgrRaum.Item(0, 0) = "Bezeichnung"
        'flgrAufsichtsbereich
        flgrAufsichtsbereich.Item(0, 0) = "Bezeichnung"
        'flgrPunktenschluessel
        flgrPunktenschluessel.Item(0, 0) = "Bezeichnung"
        flgrPunktenschluessel.Item(0, 1) = "Notensystem"
        ' Defintion Colons für die Update
        flgrAllgemein.Cols.Count = 3
        flgrFach.Cols.Count = 3
        flgrKlasse.Cols.Count = 3
        flgrRaum.Cols.Count = 3
        flgrAufsichtsbereich.Cols.Count = 3
        ' Third spaltee verstecken
        flgrFach.Cols(2).Visible = False
        flgrKlasse.Cols(2).Visible = False
        flgrRaum.Cols(2).Visible = False
        flgrAufsichtsbereich.Cols(2).Visible = False

        ' Reading Fach first matters, because lesen clears the shared change log only for that
        ' grid. Each initialisation therefore starts with an empty log before the other grids are
        ' read.
        lesen(flgrFach)
        lesen(flgrKlasse)
        lesen(flgrRaum)
        lesen(flgrAufsichtsbereich)
        'cboBundesland

        Bundesland.CboBoxFuellen(cboBundesland)
        cboBundesland.Text = Bundesland.Grundeistellung


        ' Shows the first half-year end for the current day's school year in a long date format;
        ' cmdUebernehmen later validates this text and rewrites it in the same format.
        txtErstesHalbJahrEnde.Text = Schuljahr.Halbjahr(modLehrerkalenderIni.datAktuellertag).ToString("d.  MMMM  yyyy")

        txtBenutzer.Text = Passwort.Benutzernamen
        ' Password fields start empty every time the dialog is initialised; only the user name is
        ' prefilled.
        txtPasswort.Text = Nothing
        txtPasswortNeu.Text = Nothing
        txtPasswortBis.Text = Nothing

        ' Row heights are set after lesen, because lesen cuts each grid back to its header and
        ' reloads the data rows.
        C1FlexGridHeight(flgrFach)
        C1FlexGridHeight(flgrKlasse)
        C1FlexGridHeight(flgrRaum)
        C1FlexGridHeight(flgrAufsichtsbereich)
        C1FlexGridHeight(flgrPunktenschluessel)

    End Sub


    ''' <summary>
    ''' Sets every data row, from row 1 to the last, to a fixed height; the header row is left as it
    ''' is. On a grid with only a header the loop does not run.
    ''' </summary>
    Public Shared Sub C1FlexGridHeight(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        Const conintRowHeigth As Integer = 20

        Dim inrow As Integer
        For inrow = 1 To FlexGrid.Rows.Count - 1
            FlexGrid.Rows(inrow).Height = conintRowHeigth
        Next
    End Sub


    ''' <summary>
    ''' Reloads one grid from the DataSet table chosen by the grid's name. Only rows whose jahr
    ''' equals the start year of the current school year are loaded. Rows come back sorted by label,
    ''' so rows added later by Neu always sit at the bottom, which is where Update and Loeschen look
    ''' for them.
    ''' </summary>
    Public Shared Sub lesen(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim strSQLTable As String ' Recordset name
        Dim strTable As String    ' DataSet tablename
        Dim strSQL As String      'sql filter

        ' Keeps only the header row, so reading twice does not append duplicates.
        FlexGrid.Rows.Count = 1

        If FlexGrid.Name = "flgrFach" Then
            strTable = "Fach"
            strSQLTable = "Fach"
            ' Clearing here discards every pending change on all grids, not only Fach.
            alstGrundeinstellungenChange.Clear() ' Change event
            alstGrundeinstellungenChangeItem.Clear() ' Item

        ElseIf FlexGrid.Name.ToLower() = "flgrKlasse".ToLower() Then
            strTable = "Klasse"
            strSQLTable = "Klasse"
        ElseIf FlexGrid.Name.ToLower() = "flgrRaum".ToLower() Then
            strTable = "Raum"
            strSQLTable = "Raum"
        ElseIf FlexGrid.Name.ToLower() = "flgrAufsichtsbereich".ToLower() Then
            strTable = "AufsichtRaum"
            strSQLTable = "AufsichtRaum"
        End If

        ' Itzt sind nur die "Change item" vom Jahr zu löschen
        strSQL = "jahr = " & Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year
        ' Refreshes the named table in the DataSet from the database before the grid is filled
        ' from it.
        DBAccess.AdoAdapterFill(strTable)
        ' Fills grid column 0 from the table.
        LanrotoTools.flgrDataSet(strTable, strSQLTable, strSQL, FlexGrid, 0)

        If FlexGrid.Name.ToLower() = "flgrKlasse".ToLower() Then
            strSQLTable = "roberstufe"
            ' Second pass over the same table and filter, this time putting the "roberstufe" field
            ' into column 1 of the Klasse grid.
            LanrotoTools.flgrDataSet(strTable, strSQLTable, strSQL, FlexGrid, 1)
        End If
        ' Sorts only when there is at least one data row; sorting a header-only grid is skipped.
        If FlexGrid.Rows.Count > 1 Then
            FlexGrid.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 0)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected row from the grid and logs the delete for Update. A row that was added
    ''' by Neu and not yet written is only taken back instead. The log entry's label is the hidden
    ''' original label if the row was edited, otherwise the visible one, so Update's filter can
    ''' still find the stored record.
    ''' </summary>
    Public Shared Sub Loeschen(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, _
                                  ByVal cmdLoeschenFach As Button, _
                                  ByVal cmdUebernehmenButton As Button, _
                                  ByVal cmdUebernehmenAllgemein As Button)

        Dim inRowLast As Integer
        Dim inRow As Integer
        Dim inCol As Integer

        ' If Grid is leer then leave
        If FlexGrid.Rows.Count <= 1 Then Exit Sub


        ' Selected row
        If FlexGrid.Row < 1 Then
            ' With no row selected, a grid holding exactly one data row deletes that row. With
            ' several rows and no selection, nothing happens.
            If FlexGrid.Rows.Count = 2 Then
                FlexGrid.Row = 1
                FlexGrid.Col = 0
            Else
                Exit Sub
            End If
        End If

        inRowLast = FlexGrid.Row
        ' The rows of the grid's logged Neu entries are the last ones (Update reads them from the
        ' bottom). Deleting one of them takes a Neu entry back instead of logging a delete.
        Dim strNeuButton As String = Replace(cmdLoeschenFach.Name, "Loeschen", "Neu")
        ' Counts this grid's pending Neu entries. The Neu button name is derived from the Loeschen
        ' button name, so the two buttons must share that naming pattern.
        Dim intNeu As Integer = 0
        For Each Key As String In alstGrundeinstellungenChange
            If Key = strNeuButton Then intNeu += 1
        Next
        ' With n pending new rows, the last n grid rows are the new ones. Example: Rows.Count 6
        ' and n = 2 gives 6 - 1 - 2 = 3, so deleting row 4 or row 5 marks the most recent Neu
        ' entry instead of logging a delete. That entry's item stays in place, so both lists keep
        ' their alignment.
        If inRowLast > FlexGrid.Rows.Count - 1 - intNeu Then
            alstGrundeinstellungenChange(alstGrundeinstellungenChange.LastIndexOf(strNeuButton)) = "XXXXXXXXXXXXX"
        Else
            alstGrundeinstellungenChange.Add(cmdLoeschenFach.Name)
            ' An empty hidden column means the row was never edited, so its visible label is still
            ' the stored one.
            If CStr(FlexGrid.Item(inRowLast, 2)) <> Nothing Then

                ' Jahr auf aktuell zus,men stellen
                alstGrundeinstellungenChangeItem.Add(FlexGrid.Item(inRowLast, 2))
            Else
                alstGrundeinstellungenChangeItem.Add(FlexGrid.Item(inRowLast, 0))
            End If
        End If

        ' Darunter hochziehen eine position
        For inRow = FlexGrid.Row To FlexGrid.Rows.Count - 2
            ' Moves every row below the selection up by one. All columns, including hidden column
            ' 2, move with it, so original labels stay on their rows before the last row is
            ' dropped.
            For inCol = 0 To FlexGrid.Cols.Count - 1
                FlexGrid.Item(inRow, inCol) = FlexGrid.Item(inRow + 1, inCol)
            Next
        Next

        ' Gridrow löschen

        FlexGrid.Rows.Count -= 1

        ' Set active row  position
        If inRowLast - 1 <= FlexGrid.Rows.Count - 2 Then
            ' Selects the row that moved into the deleted position, if there is one. Example:
            ' after deleting row 3 of 5 data rows, Count is 5 and 2 <= 3, so row 3 (the old row 4)
            ' is selected. After deleting row 5, 4 <= 3 is false and the selection is not set.
            FlexGrid.Row = inRowLast
            FlexGrid.Col = 0
        End If

        ' A delete needs no cell edit to finish, so the apply buttons are enabled here directly,
        ' unlike after Neu and Aendern.
        cmdUebernehmenButton.Enabled = True
        cmdUebernehmenAllgemein.Enabled = True
    End Sub

    ''' <summary>
    ''' Appends an empty row, opens it for editing and logs a Neu entry. Update later reads the
    ''' typed label from the bottom rows, counting one row upward for each Neu entry.
    ''' </summary>
    Public Shared Sub Neu(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, _
                           ByVal cmdButton As Button, _
                           ByVal cmdUebernehmenButton As Button, _
                           ByVal cmdUebernehmenAllgemein As Button)

        FlexGrid.Rows.Count += 1
        ' In Edit modus umschaten mit letzte Zeile
        FlexGrid.StartEditing(FlexGrid.Rows.Count - 1, FlexGrid.Col)
        alstGrundeinstellungenChange.Add(cmdButton.Name)
        ' Edit Row number
        alstGrundeinstellungenChangeItem.Add(FlexGrid.Item(FlexGrid.Rows.Count - 1, FlexGrid.Col))
        cmdUebernehmenButton.Enabled = False
        ' wegen DuplicatClick
        FlexGrid.Item(0, 2) = cmdButton.Name
    End Sub
    ''' <summary>
    ''' Starts an in-place edit of the selected row and logs it together with the row's original
    ''' label, which Update uses to find the stored record. On the Klasse grid any column of a row
    ''' with a label can be edited. On the other grids only column 0 can be edited, and only when it
    ''' is not empty.
    ''' </summary>
    Public Shared Sub Aendern(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, _
                            ByVal cmdButton As Button, _
                            ByVal cmdUebernehmenButton As Button, _
                            ByVal cmdUebernehmenAllgemein As Button)
        ' Exits on a grid that has no data rows.
        If FlexGrid.Rows.Count <= 1 Then Exit Sub

        If CStr(FlexGrid.Item(FlexGrid.Row, 0)) <> Nothing And FlexGrid.Name.ToLower() = "flgrKlasse".ToLower() Then
            ' The original label is saved only on the first edit of a row. Later edits keep it, so
            ' it still matches the value stored in the table.
            If CStr(FlexGrid.Item(FlexGrid.Row, 2)) = Nothing Then

                FlexGrid.Item(FlexGrid.Row, 2) = FlexGrid.Item(FlexGrid.Row, 0)
            End If
            FlexGrid.StartEditing(FlexGrid.Row, FlexGrid.Col)
            alstGrundeinstellungenChange.Add(cmdButton.Name)
            ' Logs the saved original label, not the visible one, which may already have been
            ' changed by an earlier edit.
            alstGrundeinstellungenChangeItem.Add(FlexGrid.Item(FlexGrid.Row, 2))
        ElseIf FlexGrid.Col <> 0 Then

            MessageBox.Show("Nur Bezeichnung kann  geändert werden", "Grundeinstellungen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf CStr(FlexGrid.Item(FlexGrid.Row, FlexGrid.Col)) <> Nothing Then
            If CStr(FlexGrid.Item(FlexGrid.Row, 2)) = Nothing Then

                FlexGrid.Item(FlexGrid.Row, 2) = FlexGrid.Item(FlexGrid.Row, 0)
            End If
            FlexGrid.StartEditing(FlexGrid.Row, FlexGrid.Col)
            alstGrundeinstellungenChange.Add(cmdButton.Name)
            alstGrundeinstellungenChangeItem.Add(FlexGrid.Item(FlexGrid.Row, 2))
        Else
            MessageBox.Show("Bezeichnung=leer kann nicht geändert werden", "Grundeinstellungen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Apply stays disabled until the edited cell is left; the header marker below makes that
        ' happen, even when only a message was shown.
        cmdUebernehmenButton.Enabled = False
        ' wegen ButtonDouble Click
        FlexGrid.Item(0, 2) = cmdButton.Name
    End Sub
    ''' <summary>
    ''' Writes one grid's logged changes into its DataSet table, walking a copy of the shared log in
    ''' click order. Neu entries take their labels from the bottom rows. Loeschen and Aendern
    ''' entries find their records by year plus original label. For the general grid, Aendern
    ''' entries alternate between saving the federal state and the half-year end date.
    ''' </summary>
    Public Shared Sub Update(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, _
                             ByVal cmdNeuButton As Button, _
                             ByVal cmdLoeschenButton As Button, _
                             ByVal cmdAendernButton As Button)

        Dim intKey As Integer
        Dim intZuweisen As Integer = 0
        Dim intAendern As Integer = 0
        Dim strFilter As String
        Dim arrDataRows() As DataRow
        Dim arrDataRow As DataRow
        Dim alstGrundeinstellungenChangeT As New ArrayList()

        ' Start year of the current school year; every record written or looked up here is tied to
        ' it.
        Dim strJahr As String = Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year

        Dim strFieldName As String
        Dim strTableName As String

        ' Table Name
        If FlexGrid.Name.ToLower() = "flgrAllgemein".ToLower() Then
            strTableName = "Rozpoznawcza"
            strFieldName = "Bundesland"
        ElseIf FlexGrid.Name.ToLower() = "flgrFach".ToLower() Then
            strTableName = "Fach"
            strFieldName = "Fach"
        ElseIf FlexGrid.Name.ToLower() = "flgrKlasse".ToLower() Then
            strTableName = "Klasse"
            strFieldName = "Klasse"
        ElseIf FlexGrid.Name.ToLower() = "flgrRaum".ToLower() Then
            strTableName = "Raum"
            strFieldName = "Raum"
        ElseIf FlexGrid.Name.ToLower() = "flgrAufsichtsbereich".ToLower() Then
            strTableName = "AufsichtRaum"
            strFieldName = "AufsichtRaum"
        Else
            ' Grids not listed here (Punktenschluessel, for example) are not written.
            Exit Sub
        End If
        ' Update Bundesland Allgemein--> dataset

        ' Only change rows by griend direkt State
        If alstGrundeinstellungenChange.Count = 0 Then
        Else
            For Each Key As String In alstGrundeinstellungenChange
                ' Iterates over a copy, because the loop overwrites entries of the original
                ' ArrayList, and changing a list while it is being enumerated would end the
                ' enumeration with an exception.
                alstGrundeinstellungenChangeT.Add(Key)
            Next

            ' Update by Change event
            For Each Key As String In alstGrundeinstellungenChangeT

                ' Newfildine
                If Key = cmdNeuButton.Name Then
                    ' The k-th Neu entry reads row Rows.Count - k. For example, with Count 7 and
                    ' two pending new rows, the first entry uses row 6 and the second uses row 5.
                    intZuweisen += 1

                    ' einen neue Zeile erstellen
                    ' datarow einen neue leeren Tabel-Zeile erstellen
                    ' Newtablerow hihumefügen

                    arrDataRow = modLehrerkalenderIni.dsLehrerkalender.Tables(strTableName).NewRow
                    ' Editieren
                    If CStr(FlexGrid.Item(FlexGrid.Rows.Count - intZuweisen, 0)) <> Nothing Then
                        arrDataRow(strFieldName) = FlexGrid.Item(FlexGrid.Rows.Count - intZuweisen, 0)


                        ' Jahr auf aktuell umstellen
                        arrDataRow("jahr") = strJahr
                        ' Jahr auf aktuell zus,men stellen
                        If FlexGrid.Name.ToLower() = "flgrKlasse".ToLower() Then
                            arrDataRow("roberstufe") = FlexGrid.Item(FlexGrid.Rows.Count - intZuweisen, 1)
                        End If

                        ' Zeile hizuügen also neues feld zu fügen
                        modLehrerkalenderIni.dsLehrerkalender.Tables(strTableName).Rows.Add(arrDataRow)
                    End If

                ElseIf Key = cmdLoeschenButton.Name Then

                    ' IndexOf returns the first unhandled entry with this key. Overwriting it with
                    ' the marker makes the next identical key resolve to the next entry, and the
                    ' same index selects the matching label in the item list.
                    intKey = alstGrundeinstellungenChange.IndexOf(Key)
                    alstGrundeinstellungenChange(intKey) = "XXXXXXXXXXXXX" 'need not, but for safe

                    ' Single quotes in the label are doubled so that the DataTable filter
                    ' expression stays valid.
                    strFilter = "jahr = " & strJahr & " and " & strFieldName & " = '" & Replace(CStr(alstGrundeinstellungenChangeItem(intKey)), "'", "''") & "'"

                    arrDataRows = modLehrerkalenderIni.dsLehrerkalender.Tables(strTableName).Select(strFilter)

                    ' ReDate bekannt--Löschen
                    If arrDataRows.Length > 0 Then
                        ' Only the first matching record is marked deleted; the database itself is
                        ' written by the save routine called after Update.
                        arrDataRows(0).Delete()
                    End If
                ElseIf Key = cmdAendernButton.Name And FlexGrid.Name.ToLower() = "flgrAllgemein".ToLower() Then
                    ' First one is Bundesland

                    If intAendern = 0 Then
                        intKey = alstGrundeinstellungenChange.IndexOf(Key)
                        alstGrundeinstellungenChange(intKey) = "XXXXXXXXXXXXX" 'need not, but for safe
                        intAendern = 1

                        If Bundesland.Speichern(FlexGrid.Item(intAendern, 0)) = True Then
                            intAendern = 1
                            ' Neuzuweisen FreieTage
                            FreieTage.lesen()
                        End If

                    Else ' First one is Bundesland is yet verabeitet

                        ' Bundesland ge,dert
                        ' Only change rows by griend direkt State

                        intKey = alstGrundeinstellungenChange.IndexOf(Key)
                        alstGrundeinstellungenChange(intKey) = "XXXXXXXXXXXXX" 'need not, but for safe

                        ' Nur Ein Halbjahr möglich ist. 25.10.2006
                        strFilter = "jahr = '" & CType(alstGrundeinstellungenChangeItem(intKey), Date).Year & "'"

                        arrDataRows = modLehrerkalenderIni.dsLehrerkalender.Tables("halbjahr").Select(strFilter)
                        If arrDataRows.Length = 1 Then
                            intAendern = 2
                            ' An existing half-year record for that year gets the date from row 2
                            ' of the general grid.
                            arrDataRows(0).Item("datum") = CDate(FlexGrid.Item(intAendern, 0))

                        ElseIf arrDataRows.Length = 0 Then

                            intAendern = 2
                            Dim drNewRowHalbjahr As DataRow 'New Database
                            drNewRowHalbjahr = modLehrerkalenderIni.dsLehrerkalender.Tables("halbjahr").NewRow()
                            ' A new half-year record is keyed by the end year of the current
                            ' school year, not the start year used elsewhere.
                            drNewRowHalbjahr.Item("jahr") = Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year
                            drNewRowHalbjahr.Item("datum") = CDate(FlexGrid.Item(intAendern, 0))
                            'neue Zeile addieren
                            modLehrerkalenderIni.dsLehrerkalender.Tables("halbjahr").Rows.Add(drNewRowHalbjahr)
                        End If
                        ' Resets the alternation, so a following Aendern entry is again treated as
                        ' the federal state.
                        intAendern = 0
                    End If
                ElseIf Key = cmdAendernButton.Name Then
                    intKey = alstGrundeinstellungenChange.IndexOf(Key)
                    alstGrundeinstellungenChange(intKey) = "XXXXXXXXXXXXX" 'need not, but for safe
                    ' Looks up the stored record by year and original label, the same way as for a
                    ' delete.
                    strFilter = "jahr = " & strJahr & " and " & strFieldName & " = '" & Replace(CStr(alstGrundeinstellungenChangeItem(intKey)), "'", "''") & "'"


                    arrDataRows = modLehrerkalenderIni.dsLehrerkalender.Tables(strTableName).Select(strFilter)

                    If arrDataRows.Length > 0 Then
                        intAendern = 1
                        If alstGrundeinstellungenChangeItem.Count > 0 Then
                            Do

                                ' Scans grid rows from 1 for the row whose hidden original label
                                ' equals the logged label, and copies its current label (and, for
                                ' Klasse, column 1) into the record. The loop stops after the
                                ' matching row or after the last row.
                                If CStr(FlexGrid.Item(intAendern, 2)) = CStr(alstGrundeinstellungenChangeItem(intKey)) Then

                                    arrDataRows(0).Item(strFieldName) = CStr(FlexGrid.Item(intAendern, 0))
                                    If FlexGrid.Name.ToLower() = "flgrKlasse".ToLower() Then
                                        arrDataRows(0).Item("roberstufe") = CStr(FlexGrid.Item(intAendern, 1))
                                    End If
                                End If

                                intAendern = intAendern + 1
                            Loop Until CStr(FlexGrid.Item(intAendern - 1, 2)) = CStr(alstGrundeinstellungenChangeItem(intKey)) Or intAendern > FlexGrid.Rows.Count - 1
                        End If
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Handler for the dialog's OK: writes all changes, resets the buttons through cmdAbbrechen,
    ''' then shows the restart message.
    ''' </summary>
    Public Shared Sub cmdOK_Click(ByVal flgrFach As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuFach As Button, ByVal cmdLoeschenFach As Button, ByVal cmdAendernFach As Button, _
                        ByVal flgrKlasse As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuKlasse As Button, ByVal cmdLoeschenKlasse As Button, ByVal cmdAendernKlasse As Button, _
                        ByVal flgrRaum As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuRaum As Button, ByVal cmdLoeschenRaum As Button, ByVal cmdAendernRaum As Button, _
                        ByVal flgrAufsichtsbereich As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuAufsichtsbereich As Button, ByVal cmdLoeschenAufsichtsbereich As Button, ByVal cmdAendernAufsichtsbereich As Button, _
                        ByVal flgrAllgemein As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuAllgemein As Button, ByVal cmdLoeschenAllgemein As Button, ByVal cmdAendernAllgemein As Button, _
                        ByVal StatusBarPanelRight As System.Windows.Forms.StatusBarPanel, ByVal cboBundesland As ComboBox, _
                        ByVal cmdNeuPunktenschluessel As Button, ByVal cmdLoeschenPunktenschluessel As Button, ByVal cmdAendernPunktenschluessel As Button, _
                        ByVal cmdAendernBenutzer As Button, ByVal cmdOkAktuell As Button, ByVal cmdAbbrechenAktuell As Button, ByVal cmdUebernehmenAkturll As Button, _
                        ByRef cmdOkAllgemein As Button, ByRef cmdAbbrechenAllgemein As Button, ByRef cmdUebernehmenAllgemein As Button, _
                        ByVal txtBenutzer As TextBox, ByVal txtPasswort As TextBox, ByVal txtPasswortNeu As TextBox, ByVal txtPasswortBis As TextBox, _
                        ByVal txtErstesHalbJahrEnde As TextBox, ByVal cboBundeslandGEin As ComboBox)


        ' Update Allgemein

        cmdOk(flgrFach, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, flgrKlasse, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, flgrRaum, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, flgrAllgemein, cmdNeuAllgemein, cmdLoeschenAllgemein, cmdAendernAllgemein, cmdOkAllgemein, StatusBarPanelRight, cboBundesland)

        ' Reuses the cancel routine only to put the buttons and fields back into their editing
        ' state; the change log was already cleared by cmdOk.
        cmdAbbrechen(cmdAendernAllgemein, txtErstesHalbJahrEnde, cboBundeslandGEin, _
                    cmdNeuFach, cmdLoeschenFach, cmdAendernFach, _
                    cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, _
                    cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, _
                    cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, _
                    cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, _
                    cmdAendernBenutzer, cmdOkAktuell, cmdAbbrechenAktuell, cmdUebernehmenAkturll, _
                    cmdOkAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, _
                    txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)

        Call Message.Grundeinstellungen.Neustart()

    End Sub

    ''' <summary>
    ''' Writes every grid's log into the DataSet, then saves and refreshes the displayed federal
    ''' state. Update runs for each grid in turn over the same shared log. The log is cleared only
    ''' after the last grid has been written, because clearing it earlier would lose the other
    ''' grids' entries.
    ''' </summary>
    Public Shared Sub cmdOk(ByVal flgrFach As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuFach As Button, ByVal cmdLoeschenFach As Button, ByVal cmdAendernFach As Button, _
                            ByVal flgrKlasse As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuKlasse As Button, ByVal cmdLoeschenKlasse As Button, ByVal cmdAendernKlasse As Button, _
                            ByVal flgrRaum As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuRaum As Button, ByVal cmdLoeschenRaum As Button, ByVal cmdAendernRaum As Button, _
                            ByVal flgrAufsichtsbereich As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuAufsichtsbereich As Button, ByVal cmdLoeschenAufsichtsbereich As Button, ByVal cmdAendernAufsichtsbereich As Button, _
                            ByVal flgrAllgemein As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeuAllgemein As Button, ByVal cmdLoeschenAllgemein As Button, ByVal cmdAendernAllgemein As Button, _
                            ByVal cmdOkButton As Button, _
                            ByVal StatusBarPanelRight As System.Windows.Forms.StatusBarPanel, ByVal cboBundesland As ComboBox)


        ' Update Allgemein
        Update(flgrFach, cmdNeuFach, cmdLoeschenFach, cmdAendernFach)
        Update(flgrKlasse, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse)
        Update(flgrRaum, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum)
        Update(flgrAufsichtsbereich, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich)
        ' The general grid is written last.
        Update(flgrAllgemein, cmdNeuAllgemein, cmdLoeschenAllgemein, cmdAendernAllgemein)
        ' Written now: a further OK in the same visit must not write the logged changes again.
        alstGrundeinstellungenChange.Clear()
        alstGrundeinstellungenChangeItem.Clear()

        ' Update Inbi
        Verwaltung.GrundEinstellungenSpeichern()
        StatusBarPanelRight.Text = Bundesland.Grundeistellung
        cboBundesland.Text = Bundesland.NameAktuell

        ' Disabled so that OK can only be pressed again after a new apply.
        cmdOkButton.Enabled = False


    End Sub

    ''' <summary>
    ''' Handler for apply. It checks the half-year end text first; if it is not a date, or the date
    ''' is outside the allowed interval, it shows a message and leaves every control unchanged.
    ''' Otherwise it reformats the date, locks all editing controls and enables OK and Cancel, so
    ''' the logged changes can only be written or discarded.
    ''' </summary>
    Public Shared Sub cmdUebernehmen(ByVal cmdAendernAllgemein As Button, ByVal txtErstesHalbJahrEnde As TextBox, ByVal cboBundeslandGEin As ComboBox, _
                                ByVal cmdNeuFach As Button, ByVal cmdLoeschenFach As Button, ByVal cmdAendernFach As Button, _
                                ByVal cmdNeuKlasse As Button, ByVal cmdLoeschenKlasse As Button, ByVal cmdAendernKlasse As Button, _
                                ByVal cmdNeuRaum As Button, ByVal cmdLoeschenRaum As Button, ByVal cmdAendernRaum As Button, _
                                ByVal cmdNeuAufsichtsbereich As Button, ByVal cmdLoeschenAufsichtsbereich As Button, ByVal cmdAendernAufsichtsbereich As Button, _
                                ByVal cmdNeuPunktenschluessel As Button, ByVal cmdLoeschenPunktenschluessel As Button, ByVal cmdAendernPunktenschluessel As Button, _
                                ByVal cmdAendernBenutzer As Button, ByVal cmdOkAktuell As Button, ByVal cmdAbbrechenAktuell As Button, ByVal cmdUebernehmenAkturll As Button, _
                                ByRef cmdOkAllgemein As Button, ByRef cmdAbbrechenAllgemein As Button, ByRef cmdUebernehmenAllgemein As Button, _
                                ByVal txtBenutzer As TextBox, ByVal txtPasswort As TextBox, ByVal txtPasswortNeu As TextBox, ByVal txtPasswortBis As TextBox)


        If LanrotoTools.DatumFormat(txtErstesHalbJahrEnde.Text) = True Then

            If Schuljahr.HalbjahrIntrvall(CDate(txtErstesHalbJahrEnde.Text)) = False Then

                Call Message.Schuljahr.Intervall()
                Exit Sub
            End If

            ' Rewrites the accepted date in the same long format that Initiallisierung shows.
            txtErstesHalbJahrEnde.Text = CType(txtErstesHalbJahrEnde.Text, Date).ToString("d.  MMMM  yyyy")

            txtErstesHalbJahrEnde.Enabled = False
        Else
            Call Message.Grundeinstellungen.DatumFormat()
            Exit Sub
        End If

        cboBundeslandGEin.Enabled = False

        ' Enable EnableButtons
        cmdAendernAllgemein.Enabled = False
        cmdNeuFach.Enabled = False
        cmdAendernFach.Enabled = False
        cmdLoeschenFach.Enabled = False
        cmdNeuKlasse.Enabled = False
        cmdAendernKlasse.Enabled = False
        cmdLoeschenKlasse.Enabled = False
        cmdNeuRaum.Enabled = False
        cmdAendernRaum.Enabled = False
        cmdLoeschenRaum.Enabled = False
        cmdNeuAufsichtsbereich.Enabled = False
        cmdAendernAufsichtsbereich.Enabled = False
        cmdLoeschenAufsichtsbereich.Enabled = False
        cmdNeuPunktenschluessel.Enabled = False
        cmdAendernPunktenschluessel.Enabled = False
        cmdLoeschenPunktenschluessel.Enabled = False

        ' Enable und Speicherbutton
        cmdOkAktuell.Enabled = True

        cmdOkAllgemein.Enabled = True
        cmdAbbrechenAllgemein.Enabled = True

        ' Disable Übernehmenbutton
        cmdUebernehmenAkturll.Enabled = False
        cmdUebernehmenAllgemein.Enabled = False
        txtBenutzer.Enabled = False
        txtPasswort.Enabled = False
        txtPasswortNeu.Enabled = False
        txtPasswortBis.Enabled = False

    End Sub

    ''' <summary>
    ''' Puts the dialog back into editing mode: the edit buttons are enabled, while OK and apply are
    ''' disabled. The change log is not touched, so pending changes remain for a later apply and OK.
    ''' </summary>
    Public Shared Sub cmdAbbrechen(ByVal cmdAendernAllgemein As Button, ByVal txtErstesHalbJahrEnde As TextBox, ByVal cboBundeslandGEin As ComboBox, _
                            ByVal cmdNeuFach As Button, ByVal cmdLoeschenFach As Button, ByVal cmdAendernFach As Button, _
                            ByVal cmdNeuKlasse As Button, ByVal cmdLoeschenKlasse As Button, ByVal cmdAendernKlasse As Button, _
                            ByVal cmdNeuRaum As Button, ByVal cmdLoeschenRaum As Button, ByVal cmdAendernRaum As Button, _
                            ByVal cmdNeuAufsichtsbereich As Button, ByVal cmdLoeschenAufsichtsbereich As Button, ByVal cmdAendernAufsichtsbereich As Button, _
                            ByVal cmdNeuPunktenschluessel As Button, ByVal cmdLoeschenPunktenschluessel As Button, ByVal cmdAendernPunktenschluessel As Button, _
                            ByVal cmdAendernBenutzer As Button, ByVal cmdOkAktuell As Button, ByVal cmdAbbrechenAktuell As Button, ByVal cmdUebernehmenAkturll As Button, _
                            ByRef cmdOk As Button, ByRef cmdAbbrechen As Button, ByRef cmdUebernehmenAllgemein As Button, _
                            ByVal txtBenutzer As TextBox, ByVal txtPasswort As TextBox, ByVal txtPasswortNeu As TextBox, ByVal txtPasswortBis As TextBox)

        ' Enable EnableButtons
        cmdAendernAllgemein.Enabled = True


        ' Enable EnableButtons
        txtErstesHalbJahrEnde.Enabled = False
        ' The date and federal-state fields stay disabled here as well; this routine does not
        ' unlock them.
        cboBundeslandGEin.Enabled = False
        cmdNeuFach.Enabled = True
        cmdAendernFach.Enabled = True
        cmdLoeschenFach.Enabled = True
        cmdNeuKlasse.Enabled = True
        cmdAendernKlasse.Enabled = True
        cmdLoeschenKlasse.Enabled = True
        cmdNeuRaum.Enabled = True
        cmdAendernRaum.Enabled = True
        cmdLoeschenRaum.Enabled = True
        cmdNeuAufsichtsbereich.Enabled = True
        cmdAendernAufsichtsbereich.Enabled = True
        cmdLoeschenAufsichtsbereich.Enabled = True
        cmdNeuPunktenschluessel.Enabled = True
        cmdAendernPunktenschluessel.Enabled = True
        cmdLoeschenPunktenschluessel.Enabled = True
        cmdAendernBenutzer.Enabled = True
        txtBenutzer.Enabled = False
        txtPasswort.Enabled = False
        txtPasswortNeu.Enabled = False
        txtPasswortBis.Enabled = False


        ' disable Speicherbutton
        cmdOkAktuell.Enabled = False


        cmdOk.Enabled = False
        ' Cancel itself stays enabled.
        cmdAbbrechen.Enabled = True

        ' Disable Übernehmenbutton

        cmdUebernehmenAkturll.Enabled = False
        cmdUebernehmenAllgemein.Enabled = False

    End Sub


    ''' <summary>
    ''' Enables or disables the new, change and delete buttons of one grid together.
    ''' </summary>
    Public Shared Sub cmdSchalter(ByVal cmdNeu As Button, ByVal cmdAendern As Button, ByVal cmdLoeschen As Button, ByVal ButtonEnabled As Boolean)

        cmdNeu.Enabled = ButtonEnabled
        cmdAendern.Enabled = ButtonEnabled
        cmdLoeschen.Enabled = ButtonEnabled

    End Sub

    ''' <summary>
    ''' Runs when a cell of a settings grid is left. It ends editing and re-enables the grid's
    ''' buttons. If the header marker names one of this grid's buttons, it clears the marker and
    ''' enables both apply buttons, so apply becomes available only after a started Neu or Aendern
    ''' has left the cell.
    ''' </summary>
    Public Shared Sub flgrGrundeistellungenLeaveCell(ByVal flgrFlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal cmdNeu As Button, ByVal cmdAendern As Button, ByVal cmdLoeschen As Button, ByVal cmdUebernehmen As Button, ByVal cmdUebernehmenAllgemein As Button)

        ' Disable  Edit modus
        flgrFlexGrid.AllowEditing = False
        Call cmdSchalter(cmdNeu, cmdAendern, cmdLoeschen, True)

        ' Disable Grid for neue ,Andern und Löschen
        If CStr(flgrFlexGrid.Item(0, 2)) = cmdNeu.Name Or CStr(flgrFlexGrid.Item(0, 2)) = cmdAendern.Name Or CStr(flgrFlexGrid.Item(0, 2)) = _
                cmdLoeschen.Name Then

            cmdUebernehmen.Enabled = True
            ' Clearing the marker makes a second cell-leave do nothing until another edit starts.
            flgrFlexGrid.Item(0, 2) = Nothing
            ' Enable Übernehmenbutto

            cmdUebernehmenAllgemein.Enabled = True
        End If
    End Sub

End Class
