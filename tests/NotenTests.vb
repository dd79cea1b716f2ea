' Grades (tab Noten), assessments (frmBeurteilung), correction grades and the
' pupils of the grade list; through frmJahresplan's grid, menus and toolbar as a user works them.
' The example data: school year 2003/2004, Deutsch in 5a with KA1 (3-, 26.9.), mdl1 (1-, 14.11.)
' and KA2 (2, 12.3.) for Anna Bauer; the first half-year ends in February.
Public Class NotenTests

    ' As the user pages the year plan to the school year 2003/2004 and opens the tab Noten: the
    ' first lesson of its first day is Deutsch in 5a.
    Private Shared Function Noten() As Lanroto.frmJahresplan
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        haupt.cboJahr.Items.Add(2003)
        haupt.cboJahr.SelectedIndex = haupt.cboJahr.Items.Count - 1
        haupt.TabControlModule.SelectedTab = haupt.TabPageNoten
        Return haupt
    End Function

    Private Shared Function Zeile(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal name As String) As Integer
        Return Enumerable.Range(0, grid.Rows.Count).First(Function(r) CStr(grid(r, 1)) = name)
    End Function

    Private Shared Function Spalte(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal kopf As String) As Integer
        Return Enumerable.Range(0, grid.Cols.Count).First(Function(c) CStr(grid(0, c)) = kopf)
    End Function

    ' A click on the cell, the text typed into its editor and Enter; returns the messages shown.
    Private Shared Function Eingeben(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer, ByVal text As String) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub()
                                                     Umgebung.Eingeben(grid, zeile, spalte, text)
                                                     Umgebung.Ereignis(grid, "OnClick", EventArgs.Empty)
                                                 End Sub)
    End Function

    ' A click on a toggle button of the grades' toolbar.
    Private Shared Sub Knopf(ByVal haupt As Lanroto.frmJahresplan, ByVal knopf As ToolBarButton)
        knopf.Pushed = Not knopf.Pushed
        Umgebung.Ereignis(haupt.ToolBarTopNoten, "OnButtonClick", New ToolBarButtonClickEventArgs(knopf))
    End Sub

    ' The menu entry, with frmBeurteilung filled as a user does: bezeichnung and kategorie when
    ' given, the weight, and for methode Korrekturhilfe with that method and maximum; then OK.
    Private Shared Function Beurteilen(ByVal menu As MenuItem, ByVal bezeichnung As String, ByVal gewichtung As String, ByVal kategorie As String, Optional ByVal methode As String = Nothing, Optional ByVal maximum As String = Nothing) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub() menu.PerformClick(),
                                Function(dialog)
                                    Dim form As Lanroto.frmBeurteilung = TryCast(dialog, Lanroto.frmBeurteilung)
                                    If form Is Nothing Then Return False
                                    If bezeichnung IsNot Nothing Then form.txtBezeichnung.Text = bezeichnung
                                    form.txtGewichtung.Text = gewichtung
                                    If kategorie IsNot Nothing Then form.cboKategorie.Text = kategorie
                                    If methode IsNot Nothing Then
                                        form.radbKorrekturhilfe.PerformClick()
                                        form.cboKorrekturmethode.Text = methode
                                        form.txtMaxPunkteFehler.Text = maximum
                                    End If
                                    form.cmdOK.PerformClick()
                                    Return True
                                End Function)
    End Function

    ' A correction assessment by points, written, weight 100, added from the context menu of the
    ' cell (zeile, nach); returns its column (the points go in the column right of it).
    Private Shared Function Punktebeurteilung(ByVal haupt As Lanroto.frmJahresplan, ByVal zeile As Integer, ByVal nach As Integer, ByVal kuerzel As String, ByVal maximum As String) As Integer
        Umgebung.Maus(haupt.flgrNotenliste, MouseButtons.Right, zeile, nach)
        Beurteilen(haupt.cmnuNotenMenuItemBeurteilung, kuerzel, "100", "schriftlich", "Punkte", maximum)
        Return Spalte(haupt.flgrNotenliste, kuerzel)
    End Function

    ' The rows of NotenDaten for a pupil of 5a in Deutsch (1 Bauer, 2 Fischer, 4 Klein, 6 Schulz).
    Private Shared Function NotenDaten(ByVal schueler As Integer, Optional ByVal notenNr As Integer = -2) As DataRow()
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Select("schuelernummer = " & schueler & " AND Klasse = '5a' AND Fach = 'Deutsch'" & If(notenNr = -2, "", " AND NotenNr = " & notenNr))
    End Function

    Private Shared Function Beurteilungen(ByVal kuerzel As String) As DataRow()
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").Select("Klasse = '5a' AND Fach = 'Deutsch' AND Kuerzel = '" & kuerzel & "'")
    End Function

    Private Const Falsch As String = "Die Eingabe entspricht nicht der Notenkonvention."

    <Fact>
    Public Sub NoteWirdGeprueftUndGespeichert()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim klein As Integer = Zeile(grid, "Klein"), ka1 As Integer = Spalte(grid, "KA1")
        Assert.Empty(Eingeben(grid, klein, ka1, "2"))
        Assert.Equal("2", CStr(Assert.Single(NotenDaten(4, 23))("Note")))
        ' The half-year average follows: written 2 (60 %) and oral 1 (40 %).
        Assert.Equal(1.6, CDbl(grid(klein, Spalte(grid, "1.HJ"))))
        ' A 7 is refused with the message, and the grade before stays.
        Assert.StartsWith(Falsch, Assert.Single(Eingeben(grid, klein, ka1, "7")))
        Assert.Equal("2", CStr(grid(klein, ka1)))
        Assert.Equal("2", CStr(Assert.Single(NotenDaten(4, 23))("Note")))
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSpeichern.PerformClick())
        Assert.Null(Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").GetChanges())
        haupt.Dispose()
    End Sub

    ' On the scale 1 to 6 a tendency such as 2- is a grade, a 0 is none.
    <Fact>
    Public Sub NullIstKeineNote()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim klein As Integer = Zeile(grid, "Klein"), ka1 As Integer = Spalte(grid, "KA1")
        Assert.StartsWith(Falsch, Assert.Single(Eingeben(grid, klein, ka1, "0")))
        Assert.Empty(NotenDaten(4, 23).Where(Function(r) Not IsDBNull(r("Note"))))
        Assert.Empty(Eingeben(grid, klein, ka1, "2-"))
        Assert.Equal("2-", CStr(Assert.Single(NotenDaten(4, 23))("Note")))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub HalbjahreUndZeugnisZeigenDieDurchschnitte()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim bauer As Integer = Zeile(grid, "Bauer")
        Assert.False(grid.Cols(Spalte(grid, "1.HJ")).Visible)
        Knopf(haupt, haupt.ToolBarButton1Halbesjahr)
        ' 1st half-year: KA1 3- (3.25, 60 %) and mdl1 1- (1.25, 40 %).
        For Each kopf As String In {"ZZ", "1.HJ", "1.S", "1.M"}
            Assert.True(grid.Cols(Spalte(grid, kopf)).Visible, kopf)
        Next
        Assert.Equal(2.45, CDbl(grid(bauer, Spalte(grid, "1.HJ"))))
        Assert.Equal(2.0, CDbl(grid(bauer, Spalte(grid, "ZZ"))))
        Knopf(haupt, haupt.ToolBarButton2Halbesjahr)
        Assert.True(grid.Cols(Spalte(grid, "2.HJ")).Visible)
        Assert.Equal(2.0, CDbl(grid(bauer, Spalte(grid, "2.HJ"))))
        ' The report: written 3.25 and 2 half and half, oral 1.25; the year 2.07 rounds to 2.
        Knopf(haupt, haupt.ToolBarButtonZeugnis)
        Assert.True(grid.Cols(Spalte(grid, "JZ")).Visible)
        Assert.Equal(2.62, CDbl(grid(bauer, Spalte(grid, "S"))))
        Assert.Equal(2.07, CDbl(grid(bauer, Spalte(grid, "J"))))
        Assert.Equal(2.0, CDbl(grid(bauer, Spalte(grid, "JZ"))))
        Knopf(haupt, haupt.ToolBarButton1Halbesjahr)
        Assert.False(grid.Cols(Spalte(grid, "1.HJ")).Visible)
        Assert.True(grid.Cols(Spalte(grid, "ZZ")).Visible)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub BeurteilungEinfuegenAendernLoeschen()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim bauer As Integer = Zeile(grid, "Bauer")
        Umgebung.Maus(grid, MouseButtons.Right, bauer, Spalte(grid, "KA2"))
        Beurteilen(haupt.cmnuNotenMenuItemBeurteilung, "Test1", "50", "mündlich")
        Dim test1 As Integer = Spalte(grid, "Test1")
        Assert.Equal("50%", CStr(grid(1, test1)))
        Assert.Equal("muendlich", CStr(Assert.Single(Beurteilungen("Test1"))("Notenart")))
        ' Oral: mdl1 1- (1.25, 100 %) and Test1 5 (50 %).
        Assert.Empty(Eingeben(grid, bauer, test1, "5"))
        Assert.Equal(2.5, CDbl(grid(bauer, Spalte(grid, "1.M"))))
        Umgebung.Maus(grid, MouseButtons.Right, bauer, test1)
        Beurteilen(haupt.cmnuNotenMenuItemAendern, Nothing, "150", Nothing)
        Assert.Equal(150.0, CDbl(Assert.Single(Beurteilungen("Test1"))("Gewichtung")))
        Assert.Equal(3.5, CDbl(grid(bauer, Spalte(grid, "1.M"))))
        Umgebung.Maus(grid, MouseButtons.Right, bauer, test1)
        haupt.cmnuNotenMenuItemLoeschen.PerformClick()
        Assert.DoesNotContain("Test1", Enumerable.Range(0, grid.Cols.Count).Select(Function(c) CStr(grid(0, c))))
        Assert.Empty(Beurteilungen("Test1"))
        Assert.Equal(1.25, CDbl(grid(bauer, Spalte(grid, "1.M"))))
        ' An assessment stored without a kind counts in neither average, and a grade in it is kept.
        Beurteilungen("KA2")(0)("Notenart") = DBNull.Value
        Lanroto.Noten.GridFuellen(grid, "5a", "Deutsch")
        Assert.Empty(Eingeben(grid, bauer, Spalte(grid, "KA2"), "4"))
        Assert.Equal("4", CStr(Assert.Single(NotenDaten(1, 25))("Note")))
        ' With an average column missing from the school year the list is still filled.
        Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Beurteilungen").Select("Klasse = 'Notendurchschnitt' AND Kuerzel = '1.M' AND NotenNr > 11")(0).Delete()
        Lanroto.Noten.GridFuellen(grid, "5a", "Deutsch")
        Assert.Equal(bauer, Zeile(grid, "Bauer"))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub GewichtungAusserhalbVon1Bis200WirdAbgewiesen()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Umgebung.Maus(grid, MouseButtons.Right, Zeile(grid, "Bauer"), Spalte(grid, "KA2"))
        Dim ok As Boolean = True
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuNotenMenuItemBeurteilung.PerformClick(),
                                Function(dialog)
                                    Dim form As Lanroto.frmBeurteilung = TryCast(dialog, Lanroto.frmBeurteilung)
                                    If form Is Nothing Then Return False
                                    form.txtGewichtung.Text = "300"
                                    ok = form.cmdOK.Enabled
                                    form.cmdAbbrechen.PerformClick()
                                    Return True
                                End Function)
        Assert.Contains("Wählen Sie für die Gewichtung eine ganze Zahl zwischen 1 und 200", texte)
        Assert.False(ok)
        Assert.Equal(3, Lanroto.Noten.NextBeurteilungAnzahl("5a", "Deutsch") - 1)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub KorrekturnotenNachPunkten()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim bauer As Integer = Zeile(grid, "Bauer")
        Dim ka3 As Integer = Punktebeurteilung(haupt, bauer, Spalte(grid, "KA2"), "KA3", "40")
        Assert.StartsWith("Punkte Max = 40", CStr(grid(0, ka3 + 1)))
        ' Linear key on the scale 1 to 6: 6 - 5 * 30 / 40.
        Assert.Empty(Eingeben(grid, bauer, ka3 + 1, "30"))
        Assert.Equal(2.25, CDbl(grid(bauer, ka3)))
        Assert.StartsWith(Falsch, Assert.Single(Eingeben(grid, Zeile(grid, "Fischer"), ka3 + 1, "50")))
        ' A click on the column's header ends it: the others are to write it later.
        Umgebung.Maus(grid, MouseButtons.Left, 0, ka3 + 1)
        Assert.True(CBool(Assert.Single(NotenDaten(2, 26))("Nachschreiber")))
        Umgebung.Maus(grid, MouseButtons.Right, bauer, ka3)
        Assert.True(haupt.cmnuNotenMenuItemKorrekturNotenAendern.Enabled)
        haupt.cmnuNotenMenuItemKorrekturNotenAendern.PerformClick()
        Assert.Equal("30", CStr(grid(bauer, ka3 + 1)))
        Assert.Empty(Eingeben(grid, bauer, ka3 + 1, "20"))
        Assert.Equal(3.5, CDbl(grid(bauer, ka3)))
        Dim note As DataRow = Assert.Single(NotenDaten(1, 26))
        Assert.Equal({"3,5", "20"}, {CStr(note("Note")), CStr(note("Punkte"))})
        ' Ending it again adds no second row for Fischer, so saving goes through.
        Umgebung.Maus(grid, MouseButtons.Left, 0, ka3 + 1)
        Assert.Single(NotenDaten(2, 26))
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSpeichern.PerformClick())
        Assert.Null(Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").GetChanges())
        haupt.Dispose()
    End Sub

    ' Changing the points of an earlier correction assessment checks and converts them by that
    ' assessment; after the list is filled anew, points of a new one follow their own maximum.
    <Fact>
    Public Sub KorrekturnotenEinerFrueherenBeurteilungAendern()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim bauer As Integer = Zeile(grid, "Bauer")
        Dim ka3 As Integer = Punktebeurteilung(haupt, bauer, Spalte(grid, "KA2"), "KA3", "40")
        Assert.Empty(Eingeben(grid, bauer, ka3 + 1, "30"))
        Umgebung.Maus(grid, MouseButtons.Left, 0, ka3 + 1)
        Dim ka4 As Integer = Punktebeurteilung(haupt, bauer, ka3, "KA4", "20")
        Assert.Empty(Eingeben(grid, bauer, ka4 + 1, "10"))
        Assert.Equal(3.5, CDbl(grid(bauer, ka4)))
        Umgebung.Maus(grid, MouseButtons.Left, 0, ka4 + 1)
        ' KA3 changed: 36 of its 40 points.
        Umgebung.Maus(grid, MouseButtons.Right, bauer, ka3)
        haupt.cmnuNotenMenuItemKorrekturNotenAendern.PerformClick()
        Assert.Empty(Eingeben(grid, bauer, ka4 + 1, "36"))
        Assert.Equal(1.5, CDbl(grid(bauer, ka3)))
        ' Another class and back: 5 of 10 points in a new assessment.
        haupt.cbo2Klasse.SelectedItem = "6b"
        Umgebung.Ereignis(haupt.cbo2Klasse, "OnSelectionChangeCommitted", EventArgs.Empty)
        haupt.cbo2Klasse.SelectedItem = "5a"
        Umgebung.Ereignis(haupt.cbo2Klasse, "OnSelectionChangeCommitted", EventArgs.Empty)
        Dim ka5 As Integer = Punktebeurteilung(haupt, bauer, ka4, "KA5", "10")
        Assert.Empty(Eingeben(grid, bauer, ka5 + 1, "5"))
        Assert.Equal(3.5, CDbl(grid(bauer, ka5)))
        Assert.Equal("5", CStr(Assert.Single(NotenDaten(1, 28))("Punkte")))
        haupt.Dispose()
    End Sub

    ' The correction grade follows the class's grading scale (settings, tab Klasse): 0 to 15.
    <Fact>
    Public Sub KorrekturnoteImPunktesystem0Bis15()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Klasse").Select("klasse = '5a' AND jahr = '2003'")(0)("roberstufe") = "0-15"
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Dim bauer As Integer = Zeile(grid, "Bauer")
        Dim ka3 As Integer = Punktebeurteilung(haupt, bauer, Spalte(grid, "KA2"), "KA3", "40")
        Assert.Empty(Eingeben(grid, bauer, ka3 + 1, "30"))
        Assert.Equal(11.25, CDbl(grid(bauer, ka3)))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub SchuelerLoeschenUndEinfuegen()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        haupt.TabControlModule.SelectedTab = haupt.TabPageSchueler
        haupt.flgrSchuelerliste.Select(Zeile(haupt.flgrSchuelerliste, "Schulz"), 1)
        haupt.cmnuSchuelerItemKopieren.PerformClick()
        haupt.TabControlModule.SelectedTab = haupt.TabPageNoten
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
        Umgebung.Maus(grid, MouseButtons.Right, Zeile(grid, "Schulz"), 1)
        Assert.False(haupt.cmnuNotenMenuItemBeurteilung.Enabled)
        haupt.cmnuNotenMenuItemSchuelerLoeschen.PerformClick()
        Assert.DoesNotContain("Schulz", Enumerable.Range(0, grid.Rows.Count).Select(Function(r) CStr(grid(r, 1))))
        Assert.Empty(NotenDaten(6))
        Umgebung.Maus(grid, MouseButtons.Right, Zeile(grid, "Bauer"), 1)
        haupt.cmnuNotenMenuItemSchuelerEinfuegen.PerformClick()
        Assert.Contains("Schulz", Enumerable.Range(0, grid.Rows.Count).Select(Function(r) CStr(grid(r, 1))))
        Assert.Single(NotenDaten(6, 0))
        haupt.Dispose()
    End Sub

End Class
