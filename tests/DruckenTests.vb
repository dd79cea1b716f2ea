' Page preview / print of the visible grid, and the print lists through the
' print-list dialog. The printer is CUPS' PDF printer: each print lands as a PDF in ~/PDF.
Public Class DruckenTests

    ''' <summary>
    ''' A missing ~/PDF folder counts as 0, so the very first print is still detected.
    ''' </summary>
    Private Shared Function Pdfs() As Integer
        Dim ordner As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Return If(IO.Directory.Exists(ordner), IO.Directory.GetFiles(ordner, "*.pdf").Length, 0)
    End Function

    ' cups-pdf writes the file a few seconds after the job.
    Private Shared Sub NeuesPdf(ByVal vorher As Integer)
        ' Up to 60 polls 500 ms apart, so cups-pdf has about 30 seconds to write the file.
        For i As Integer = 1 To 60
            If Pdfs() > vorher Then Return
            Threading.Thread.Sleep(500)
        Next
        ' Reached only if the count never rose above the one taken before printing.
        Assert.True(False, "kein neues PDF in ~/PDF")
    End Sub

    <Fact>
    Public Sub SeitenansichtDrucktDenJahresplan()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        Umgebung.Schuljahr(haupt, 2003)
        ' The count is taken before printing so that NeuesPdf can tell when one more file has
        ' appeared.
        Dim vorher As Integer = Pdfs()
        ' the print dialog is closed with OK
        Assert.Single(Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSeitenansicht.PerformClick()))
        ' The header has two spaces between "Schuljahr" and the year.
        Assert.Contains("Schuljahr  2003 / 2004", haupt.flgrJahresplan.PrintParameters.Header)
        Assert.Contains(Lanroto.Bundesland.NameAktuell, haupt.flgrJahresplan.PrintParameters.Footer)
        NeuesPdf(vorher)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub NotenlisteHatEineZeileJeSchuelerUndWirdGedruckt()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        ' the school day shows the first lesson of the year: Deutsch in 5a
        Umgebung.Schuljahr(haupt, 2003)
        Dim vorher As Integer = Pdfs()
        ' Both are filled inside the dialog handler and read only after Dialoge returns.
        Dim zeilen() As String = Nothing, einzeln As String = Nothing
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemNotenliste.PerformClick(),
                         Function(dialog)
                             Dim liste As Lanroto.frmDruckListe = TryCast(dialog, Lanroto.frmDruckListe)
                             If liste Is Nothing Then Return False
                             ' The first page's text is split at CRLF, with empty lines kept, to
                             ' get the default list before the options change.
                             zeilen = liste.C1PrintDocument1.PageText(0).Split({vbCrLf}, StringSplitOptions.None)
                             ' One page per pupil with all subjects: 5a has lessons in Deutsch only.
                             liste.chkEinzelschueler.Checked = True
                             liste.chkAlleFaecher.Checked = True
                             ' The preview renders the document again, so PageText(0) then shows
                             ' the one-pupil-per-page layout.
                             liste.cmdVorschau.PerformClick()
                             einzeln = liste.C1PrintDocument1.PageText(0)
                             liste.cmdDrucken.PerformClick()
                             liste.cmdSchliessen.PerformClick()
                             Return True
                         End Function)
        Assert.Contains(zeilen, Function(z) z.Contains("Klasse: 5a") AndAlso z.Contains("Fach: Deutsch"))
        Dim schueler As New List(Of String)
        For Each z As String In zeilen
            ' Pupil lines start with one digit and a dot; the name is the second tab field, e.g.
            ' "3.<tab>Hoffmann…" gives "Hoffmann".
            If z Like "#.*" Then schueler.Add(z.Split(vbTab)(1))
        Next
        Assert.Equal({"Bauer", "Fischer", "Hoffmann", "Klein", "Neumann", "Schulz"}, schueler)
        ' The first single-pupil page holds Bauer and not the next pupil, Fischer.
        Assert.Contains("Bauer", einzeln)
        Assert.DoesNotContain("Fischer", einzeln)
        NeuesPdf(vorher)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub NachDerTestzeitWirdNichtGedruckt()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        ' With this flag set, both printing paths must refuse and show the message checked below.
        Lanroto.modLehrerkalenderIni.boolTrzydziesciDni = True
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.No, Sub()
                                                                             haupt.MenuItemSeitenansicht.PerformClick()
                                                                             haupt.MenuItemNotenliste.PerformClick()
                                                                         End Sub)
        ' One message for each of the two menu clicks.
        Assert.Equal(2, texte.Count)
        Assert.All(texte, Sub(t) Assert.Contains("Speichern  und  Drucken deaktiviert", t))
        haupt.Dispose()
    End Sub

End Class
