' The settings (Grundeinstellungen), worked through the main window's buttons.
Public Class GrundeinstellungenTests

    ''' <summary>Opens the settings as the menu does and shows the given tab.</summary>
    Private Shared Sub Oeffnen(ByVal haupt As Lanroto.frmJahresplan, ByVal seite As TabPage)
        haupt.MenuItemGrundeinstellungen.PerformClick()
        haupt.TabControlGrundeinstellungen.SelectedTab = seite
        Application.DoEvents()
    End Sub

    ''' <summary>Neu or Ändern, the name typed into the grid's editor and Enter, then a click on the first row.</summary>
    Private Shared Sub Eintragen(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal knopf As Button, ByVal name As String)
        knopf.PerformClick()
        Dim editor As TextBox = grid.Controls.OfType(Of TextBox)().Single()
        editor.Text = name
        Umgebung.Ereignis(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        grid.Row = 1
        Umgebung.Ereignis(grid, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Übernehmen, then OK; returns the messages (OK asks for a new start).</summary>
    Private Shared Function Speichern(ByVal uebernehmen As Button, ByVal ok As Button) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub()
                                                     uebernehmen.PerformClick()
                                                     ok.PerformClick()
                                                 End Sub)
    End Function

    Private Shared Function Namen(ByVal tabelle As String, ByVal feld As String) As String()
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables(tabelle).Select("", feld).Select(Function(r) CStr(r(feld))).ToArray()
    End Function

    <Fact>
    Public Sub NeuesFachIstNachOkInDerNotenlisteUndNachNeuemStart()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Oeffnen(haupt, haupt.TabPageFach)
        Eintragen(haupt.flgrFach, haupt.cmdNeuFach, "Physik")
        Eintragen(haupt.flgrFach, haupt.cmdNeuFach, "Chemie")
        ' A new row deleted before it is saved is not stored, and nothing else in its place.
        Eintragen(haupt.flgrFach, haupt.cmdNeuFach, "Kunst")
        haupt.flgrFach.Row = 3
        haupt.cmdLoeschenFach.PerformClick()
        Assert.StartsWith("Nach Ändern der Grundeinstellungen", Speichern(haupt.cmdUebernehmenFach, haupt.cmdOKFach).Single())
        haupt.MenuItemNoten.PerformClick()
        Assert.Equal({"Chemie", "Physik"}, haupt.cbo2Fach.Items.Cast(Of String)().OrderBy(Function(s) s))
        haupt.Dispose()
        haupt = Umgebung.Anmelden("Lehrer", "lehrer")
        Oeffnen(haupt, haupt.TabPageFach)
        Assert.Equal({"Chemie", "Physik"}, {CStr(haupt.flgrFach(1, 0)), CStr(haupt.flgrFach(2, 0))})
        haupt.Dispose()
    End Sub

    ''' <summary>At a real start the program's folder is not known yet when the sign-in form checks
    ''' for Lanroto06.mdb; the relative "Daten\Lanroto06.mdb" is not found under Mono, and the
    ''' template was copied over the users, so the new user (and what it set) was gone.</summary>
    <Fact>
    Public Sub NeuerBenutzerBleibtBeimNaechstenStart()
        Umgebung.NeuerBenutzer().Dispose()
        Lanroto.Verwaltung.ExecutableVerzeichnisname = Nothing
        Dim anmeldung As New Lanroto.frmPasswort
        Dim neuerBenutzerGezeigt As Boolean = False
        Umgebung.Dialoge(DialogResult.OK, Sub() anmeldung.Show(),
                         Function(dialog)
                             If Not TypeOf dialog Is Lanroto.frmNeuerBenutzer Then Return False
                             neuerBenutzerGezeigt = True
                             dialog.Hide()
                             Return True
                         End Function)
        anmeldung.Dispose()
        Assert.False(neuerBenutzerGezeigt)
        Assert.Single(Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Grundeinstellungen").Select("Benutzer = 'Lehrer'"))
    End Sub

    <Fact>
    Public Sub BeispielRaumLoeschenUndAufsichtAbbrechen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Umgebung.Schuljahr(haupt, 2003)
        haupt.flgrJahresplan.Select(3, 10)
        Oeffnen(haupt, haupt.TabPageRaum)
        haupt.flgrRaum.Row = 3
        Dim raum As String = CStr(haupt.flgrRaum(3, 0))
        haupt.cmdLoeschenRaum.PerformClick()
        Speichern(haupt.cmdUebernehmenRaum, haupt.cmdOKRaum)
        Assert.DoesNotContain(raum, Namen("Raum", "Raum"))
        Assert.Equal(2, Namen("Raum", "Raum").Length)
        haupt.TabControlGrundeinstellungen.SelectedTab = haupt.TabPageAufsichtsbereich
        Dim vorher As String() = Namen("AufsichtRaum", "AufsichtRaum")
        Eintragen(haupt.flgrAufsichtsbereich, haupt.cmdNeuAufsichtsbereich, "Pausenhalle")
        haupt.cmdAbbrechenAufsichtsbereich.PerformClick()
        Assert.Equal(vorher, Namen("AufsichtRaum", "AufsichtRaum"))
        Assert.Equal(vorher.Length + 1, haupt.flgrAufsichtsbereich.Rows.Count)
        haupt.Dispose()
    End Sub

    ''' <summary>A single Ändern was not written (Update wanted more than one logged item), and a
    ''' second OK in one visit wrote the first OK's new rows again.</summary>
    <Fact>
    Public Sub EinzelnesAendernWirdGespeichert()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Oeffnen(haupt, haupt.TabPageRaum)
        Eintragen(haupt.flgrRaum, haupt.cmdNeuRaum, "R1")
        Speichern(haupt.cmdUebernehmenRaum, haupt.cmdOKRaum)
        Oeffnen(haupt, haupt.TabPageRaum)
        Eintragen(haupt.flgrRaum, haupt.cmdAendernRaum, "R2")
        Speichern(haupt.cmdUebernehmenRaum, haupt.cmdOKRaum)
        Assert.Equal({"R2"}, Namen("Raum", "Raum"))
        haupt.Dispose()
    End Sub

    ''' <summary>The date is left before the state changes: the hidden grid that holds both had an
    ''' editor open with the old date, and moving its cursor wrote that back.</summary>
    <Fact>
    Public Sub BundeslandUndHalbjahrEndeWerdenGespeichert()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Oeffnen(haupt, haupt.TabPageAllgemein)
        Dim ende As Date = Lanroto.Schuljahr.Ende(Lanroto.modLehrerkalenderIni.datAktuellertag)
        Dim halbjahr As New Date(ende.Year, 1, 29)
        haupt.cmdAendernAllgemein.PerformClick()
        haupt.txtErstesHalbJahrEnde.Text = halbjahr.ToString("d")
        Umgebung.Ereignis(haupt.txtErstesHalbJahrEnde, "OnLeave", EventArgs.Empty)
        haupt.cboBundeslandGEin.SelectedItem = "Bayern"
        Speichern(haupt.cmdUebernehmenAllgemein, haupt.cmdOKAllgemein)
        Assert.Equal("Bayern", Lanroto.Bundesland.NameAktuell)
        Assert.Equal("Bayern", haupt.StatusBarPanelRight.Text)
        Assert.Equal(halbjahr, Lanroto.Schuljahr.Halbjahr(Lanroto.modLehrerkalenderIni.datAktuellertag))
        Assert.True(haupt.cmdAendernAllgemein.Enabled)
        haupt.Dispose()
        haupt = Umgebung.Anmelden("Lehrer", "lehrer")
        Assert.Equal("Bayern", Lanroto.Bundesland.NameAktuell)
        Assert.Equal(halbjahr, Lanroto.Schuljahr.Halbjahr(Lanroto.modLehrerkalenderIni.datAktuellertag))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub FalschesHalbjahrEndeWirdAbgewiesen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Oeffnen(haupt, haupt.TabPageAllgemein)
        Dim vorher As String = haupt.txtErstesHalbJahrEnde.Text
        Dim beginn As Date = Lanroto.Schuljahr.Begin(Lanroto.modLehrerkalenderIni.datAktuellertag)
        haupt.cmdAendernAllgemein.PerformClick()
        For Each falsch As String In {"31.02." & beginn.Year + 1, New Date(beginn.Year, 12, 1).ToString("d")}
            haupt.txtErstesHalbJahrEnde.Text = falsch
            Dim meldung As String = Umgebung.Dialoge(DialogResult.OK, Sub() Umgebung.Ereignis(haupt.txtErstesHalbJahrEnde, "OnLeave", EventArgs.Empty)).Single()
            Assert.Equal(vorher, haupt.txtErstesHalbJahrEnde.Text)
            Assert.Contains(If(falsch.StartsWith("31.02."), "Datumformat", "Datum des Halbjahres"), meldung)
        Next
        ' Abbrechen leaves the settings as they were and Ändern can start again.
        haupt.cmdAbbrechenAllgemein.PerformClick()
        Assert.True(haupt.cmdAendernAllgemein.Enabled)
        haupt.Dispose()
    End Sub

    ''' <summary>The grading scale a class gets in the settings is the one the grade list checks.</summary>
    <Fact>
    Public Sub NotensystemDerKlasseGiltInDerNotenliste()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Oeffnen(haupt, haupt.TabPageKlasse)
        haupt.cmdNeuKlasse.PerformClick()
        haupt.flgrKlasse(1, 0) = "Q1"
        haupt.flgrKlasse(1, 1) = "0-15"
        haupt.flgrKlasse.Row = 1
        Umgebung.Ereignis(haupt.flgrKlasse, "OnClick", EventArgs.Empty)
        haupt.TabControlGrundeinstellungen.SelectedTab = haupt.TabPagePunktenschlüssel
        Speichern(haupt.cmdUebernehmenPunktenschluessel, haupt.cmdOKPunktenschluessel)
        Assert.True(Lanroto.Noten.IsGymOberstufe("Q1"))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub FarbschemaFaerbtDenJahresplan()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Dim schema As DataRow = Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Darstellungschema").Rows(0)
        schema("Ferienfarbe") = Drawing.ColorTranslator.ToOle(Drawing.Color.Blue)
        Lanroto.SchemaDarstellung.lesen()
        ' The plan takes its styles anew when the school year changes.
        Umgebung.Schuljahr(haupt, 2002)
        Umgebung.Schuljahr(haupt, 2003)
        ' A weekday in the summer holidays of the first month (August 2003).
        Dim plan As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrJahresplan
        Dim spalte As Integer = Enumerable.Range(1, 37).First(Function(c) IsNumeric(plan(1, c)) AndAlso
            Lanroto.FreieTage.FerienTag(Lanroto.Verwaltung.Datum(plan, 1, c)) AndAlso Lanroto.Verwaltung.Datum(plan, 1, c).DayOfWeek <> DayOfWeek.Sunday)
        Assert.Equal(Drawing.Color.Blue.ToArgb(), plan.GetCellStyle(1, spalte).ForeColor.ToArgb())
        Assert.Equal(Drawing.ColorTranslator.FromOle(CInt(schema("Notizfarbe"))), Lanroto.SchemaDarstellung.SchemaFarbe("Notizfarbe"))
        haupt.Dispose()
    End Sub

End Class
