' Students (tab Schüler) with their data and note, the grade note, attendance and the summary of
' missed days; through frmJahresplan's grids, menus and handlers as a user works them.
Public Class SchuelerTests

    ' The example user, the year plan paged to the school year 2003/2004 and the tab shown: its first
    ' day's first lesson is Deutsch in 5a.
    Private Shared Function Beispiel2003(ByVal seite As Func(Of Lanroto.frmJahresplan, TabPage)) As Lanroto.frmJahresplan
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        haupt.cboJahr.Items.Add(2003)
        haupt.cboJahr.SelectedIndex = haupt.cboJahr.Items.Count - 1
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.TabControlModule.SelectedTab = seite(haupt))
        Return haupt
    End Function

    ' A mouse button pressed and released on a cell (a left one is a click); returns the messages.
    Private Shared Function Klick(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer, Optional ByVal taste As MouseButtons = MouseButtons.Left) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub()
                                                     Umgebung.Maus(grid, taste, zeile, spalte)
                                                     If taste = MouseButtons.Left Then Umgebung.Ereignis(grid, "OnClick", EventArgs.Empty)
                                                 End Sub)
    End Function

    ' The text typed into the cell's editor and Enter; returns the messages shown.
    Private Shared Function Eingeben(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer, ByVal text As String) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub() Umgebung.Eingeben(grid, zeile, spalte, text))
    End Function

    ' A menu item of the student list's context menu, right-clicked on the row.
    Private Shared Function Menue(ByVal haupt As Lanroto.frmJahresplan, ByVal zeile As Integer, ByVal eintrag As MenuItem) As List(Of String)
        Klick(haupt.flgrSchuelerliste, zeile, 1)
        Dim texte As List(Of String) = Klick(haupt.flgrSchuelerliste, zeile, 1, MouseButtons.Right)
        texte.AddRange(Umgebung.Dialoge(DialogResult.OK, Sub() eintrag.PerformClick()))
        Return texte
    End Function

    Private Shared Function Zeile(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal name As String) As Integer
        Return Enumerable.Range(0, grid.Rows.Count).First(Function(r) CStr(grid(r, 1)) = name)
    End Function

    Private Shared Function Namen(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid) As String()
        Return Enumerable.Range(Lanroto.Schueler.intSchuelerTopRow, grid.Rows.Count - Lanroto.Schueler.intSchuelerTopRow).Select(Function(r) CStr(grid(r, 1))).ToArray()
    End Function

    Private Shared Function Tabelle(ByVal name As String, ByVal filter As String) As DataRow()
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables(name).Select(filter)
    End Function

    Private Shared Sub Klasse(ByVal haupt As Lanroto.frmJahresplan, ByVal name As String)
        haupt.cbo2Klasse.SelectedItem = name
        Umgebung.Ereignis(haupt.cbo2Klasse, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub NeuerSchuelerStehtNachNamenMitSeinenDaten()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageSchueler)
        Try
            Dim liste As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrSchuelerliste
            For Each name As String In {"Bauer", "Fischer", "Hoffmann", "Klein", "Neumann"}
                Klick(liste, Zeile(liste, name), 1)
            Next
            Menue(haupt, Zeile(liste, "Schulz"), haupt.cmnuSchuelerItemSchuelerEinfügen)
            Dim neu As Integer = liste.Rows.Count - 1
            ' Leaving the new row without a name asks to correct it, and OK goes back to the name.
            Assert.Contains("Wollen Sie die Angabe korriegieren", Klick(liste, Zeile(liste, "Bauer"), 1).First())
            Assert.Equal({neu, 1}, {liste.Row, liste.Col})
            Eingeben(liste, neu, 1, "Adam")
            Eingeben(liste, neu, 2, "Zoe")
            Eingeben(liste, neu, 6, "Ringstr. 5")
            ' Leaving the row saves the pupil; the list is filled again in the order of the names.
            Klick(liste, Zeile(liste, "Bauer"), 1)
            Assert.Equal({"Adam", "Bauer", "Fischer", "Hoffmann", "Klein", "Neumann", "Schulz"}, Namen(liste))
            Assert.Equal("1", CStr(liste(Lanroto.Schueler.intSchuelerTopRow, 0)))
            ' Every second row has the background of the colour scheme, also after the new filling.
            Assert.Equal({False, True, False, True, False, True, False}, Enumerable.Range(Lanroto.Schueler.intSchuelerTopRow, 7).Select(Function(r) liste.Rows(r).Style IsNot Nothing))
            Dim nr As Integer = CInt(liste(Lanroto.Schueler.intSchuelerTopRow, 3))
            Assert.Equal("Zoe", CStr(Assert.Single(Tabelle("Schueler", "schuelernummer = " & nr))("Vorname")))
            Assert.Equal("Ringstr. 5", CStr(Assert.Single(Tabelle("SchuelerDaten", "schuelernummer = " & nr))("Strasse")))
            ' One entry for each subject of the school year makes the pupil a member of the class.
            Assert.Equal(3, Tabelle("NotenDaten", "schuelernummer = " & nr & " AND Klasse = '5a' AND NotenNr = 0").Length)
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GeaenderterSchuelerBehaeltDieEingabe()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageSchueler)
        Try
            Dim liste As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrSchuelerliste
            ' The last pupil of the list, changed, stays one pupil.
            Dim reihe As Integer = Zeile(liste, "Schulz")
            Menue(haupt, reihe, haupt.cmnuSchuelerItemAendern)
            Eingeben(liste, reihe, 2, "Timo")
            Eingeben(liste, reihe, 8, "Potsdam")
            Klick(liste, Zeile(liste, "Bauer"), 1)
            Assert.Equal({"Bauer", "Fischer", "Hoffmann", "Klein", "Neumann", "Schulz"}, Namen(liste))
            Assert.Equal("Timo", CStr(Assert.Single(Tabelle("Schueler", "Name = 'Schulz'"))("Vorname")))
            Assert.Equal("Potsdam", CStr(Tabelle("SchuelerDaten", "schuelernummer = 6")(0)("Wohnort")))
            ' A pupil of the example data with nothing but his name is changed as well.
            Klasse(haupt, "6b")
            reihe = Zeile(liste, "Becker")
            Menue(haupt, reihe, haupt.cmnuSchuelerItemAendern)
            Eingeben(liste, reihe, 2, "Lukas Paul")
            Klick(liste, Zeile(liste, "Koch"), 1)
            Assert.Equal("Lukas Paul", CStr(Tabelle("Schueler", "schuelernummer = 7")(0)("Vorname")))
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub KopierterSchuelerWirdEingefuegtUndGeloescht()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageSchueler)
        Try
            Dim liste As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrSchuelerliste
            Menue(haupt, Zeile(liste, "Bauer"), haupt.cmnuSchuelerItemKopieren)
            Klasse(haupt, "6b")
            Menue(haupt, Zeile(liste, "Koch"), haupt.cmnuSchuelerItemEinfügen)
            Assert.Contains("Bauer", Namen(liste))
            ' Pasted twice: the pupil is there already, and the program says so.
            Dim texte As List(Of String) = Menue(haupt, Zeile(liste, "Koch"), haupt.cmnuSchuelerItemEinfügen)
            Assert.Contains(texte, Function(t) t.Contains("schon vorhanden"))
            Assert.Equal(1, Namen(liste).Count(Function(n) n = "Bauer"))
            Menue(haupt, Zeile(liste, "Bauer"), haupt.cmnuSchuelerItemLoeschen)
            Assert.DoesNotContain("Bauer", Namen(liste))
            Klasse(haupt, "5a")
            Assert.Contains("Bauer", Namen(liste))
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AusSeinerEinzigenKlasseGeloeschterSchuelerStehtImPool()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageSchueler)
        Try
            Dim liste As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrSchuelerliste
            Menue(haupt, Zeile(liste, "Bauer"), haupt.cmnuSchuelerItemLoeschen)
            Assert.DoesNotContain("Bauer", Namen(liste))
            Klasse(haupt, "Pool")
            Assert.Equal({"Bauer"}, Namen(liste))
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OhneKlasseGibtEsKeinSchuelermenue()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Try
            Umgebung.Dialoge(DialogResult.OK, Sub() haupt.TabControlModule.SelectedTab = haupt.TabPageSchueler)
            Dim texte As List(Of String) = Klick(haupt.flgrSchuelerliste, 0, 1, MouseButtons.Right)
            Assert.Contains(texte, Function(t) t.Contains("erst die Klasse"))
            Assert.Null(haupt.flgrSchuelerliste.ContextMenu)
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SchuelernotizWirdGezeigtUndBehalten()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageSchueler)
        Try
            Dim liste As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrSchuelerliste, notiz As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotiz
            ' The lesson chosen in the day view gives class and subject.
            Klick(haupt.flgrSchultag, 3, 3)
            Klick(liste, Zeile(liste, "Bauer"), 1)
            Assert.Equal("Sitzt vorn (Brille)", CStr(notiz(1, 0)))
            Assert.True(notiz.Rows(1).Visible)
            Eingeben(notiz, 2, 0, ", Eltern anrufen")
            Klick(liste, Zeile(liste, "Schulz"), 1)
            Eingeben(notiz, 1, 0, "Hausaufgaben fehlen oft")
            Klick(liste, Zeile(liste, "Fischer"), 1)
            Klick(liste, Zeile(liste, "Bauer"), 1)
            Assert.Equal({"Sitzt vorn (Brille), Eltern anrufen", ""}, {CStr(notiz(1, 0)), CStr(notiz(2, 0)) & ""})
            Klick(liste, Zeile(liste, "Schulz"), 1)
            Assert.Equal("Hausaufgaben fehlen oft", CStr(notiz(1, 0)))
            Assert.Equal("Hausaufgaben fehlen oft", CStr(Tabelle("SchuelerDaten", "schuelernummer = 6")(0)("Bemerkung")))
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NotennotizGehoertZurNote()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageNoten)
        Try
            Dim noten As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste, notiz As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotiz
            Dim ka1 As Integer = Enumerable.Range(0, noten.Cols.Count).First(Function(c) CStr(noten(0, c)) = "KA1")
            Klick(noten, Zeile(noten, "Bauer"), ka1)
            Eingeben(notiz, 1, 0, "Gute Gliederung")
            Klick(noten, Zeile(noten, "Fischer"), ka1)
            Assert.Equal("", CStr(notiz(1, 0)) & "")
            Klick(noten, Zeile(noten, "Bauer"), ka1)
            Assert.Equal("Gute Gliederung", CStr(notiz(1, 0)))
            Assert.Equal("Gute Gliederung", CStr(Assert.Single(Tabelle("NotenDaten", "schuelernummer = 1 AND Note = '3-'"))("Bemerkung")))
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FehlzeitenWerdenBehaltenUndGezaehlt()
        Dim haupt As Lanroto.frmJahresplan = Beispiel2003(Function(h) h.TabPageSchulwoche)
        Try
            Dim woche As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrStundenplan, liste As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrAnwesenheitsliste
            Dim deutsch As Integer = Lanroto.Stunden.StundenReihe(1), montag As Integer = DayOfWeek.Monday
            Klick(woche, deutsch, montag)
            ' Klein and Neumann miss the lesson unexcused (Klein with a note), Schulz excused with a
            ' note; a date the code refuses.
            Klick(liste, Zeile(liste, "Klein"), 4)
            Klick(liste, Zeile(liste, "Neumann"), 4)
            Eingeben(liste, Zeile(liste, "Klein"), 8, "spät")
            Klick(liste, Zeile(liste, "Schulz"), 4)
            Klick(liste, Zeile(liste, "Schulz"), 5)
            Eingeben(liste, Zeile(liste, "Schulz"), 8, "krank")
            Dim texte As List(Of String) = Eingeben(liste, Zeile(liste, "Schulz"), 6, "gestern")
            texte.AddRange(Umgebung.Dialoge(DialogResult.OK, Sub() Umgebung.Ereignis(liste, "OnKeyDown", New KeyEventArgs(Keys.Right))))
            Assert.Contains(texte, Function(t) t.Contains("Datumformat"))
            Klick(woche, Lanroto.Stunden.StundenReihe(1), DayOfWeek.Tuesday)
            Assert.Equal("6b", Lanroto.modLehrerkalenderIni.strKlasseAktuelleStunde)
            Klick(woche, deutsch, montag)
            Assert.Equal({True, False, True, True}, {CBool(liste(Zeile(liste, "Klein"), 4)), CBool(liste(Zeile(liste, "Klein"), 5)), CBool(liste(Zeile(liste, "Schulz"), 4)), CBool(liste(Zeile(liste, "Schulz"), 5))})
            Assert.Equal("krank", CStr(liste(Zeile(liste, "Schulz"), 8)))
            ' Neighbours with the same box keep boxes of their own, and Klein's note is not Neumann's.
            Assert.Equal(Zeile(liste, "Neumann"), liste.MergedRange(Zeile(liste, "Neumann"), 4).r1)
            Assert.Null(liste(Zeile(liste, "Neumann"), 8))
            ' The summary for the print list counts each pupil's missed lessons of the class;
            ' Fischer's one of the example data is excused.
            Umgebung.Dialoge(DialogResult.Cancel, Sub() haupt.MenuItemAnwesenheitsliste.PerformClick())
            Dim summe As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrAnwesenheitsVollliste
            Dim gezaehlt = Enumerable.Range(Lanroto.Schueler.intSchuelerTopRow, summe.Rows.Count - Lanroto.Schueler.intSchuelerTopRow).ToDictionary(Function(r) CStr(summe(r, 1)), Function(r) CStr(summe(r, 5)) & "/" & CStr(summe(r, 6)))
            Assert.Equal("1/1", gezaehlt("Klein"))
            Assert.Equal("1/0", gezaehlt("Schulz"))
            Assert.Equal("1/0", gezaehlt("Fischer"))
        Finally
            haupt.Dispose()
        End Try
    End Sub

End Class
