' Start, sign-in, example user, save and exit, info and activation.
Public Class AnmeldungTests

    <Fact>
    Public Sub SplashZeigtVersionUndCopyright()
        Dim splash As New Lanroto.frmSplashScreen
        splash.Show()
        Assert.Equal("Version " & Lanroto.strVersion, splash.lblProgVersion.Text)
        Assert.Equal("© Copyright " & Lanroto.strProgrammJahr, splash.lblCopyright.Text)
        splash.Dispose()
    End Sub

    <Fact>
    Public Sub BeispielMeldetSichAn()
        Umgebung.Neu()
        Dim meldungen As New List(Of String)
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Anmelden("Beispiel", "beispiel", meldungen)
        Assert.NotNull(haupt)
        Assert.Contains(Lanroto.strProgrammName & " / Tages-Info", meldungen)
        Assert.True(Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Schueler").Rows.Count > 0)
        ' For the example user, archiving and restoring user data stay off and only restoring the
        ' example data is on.
        Assert.False(haupt.MenuItemBenutzerdatenArchivieren.Enabled)
        Assert.False(haupt.MenuItemBenutzerdatenWiederherstellen.Enabled)
        Assert.True(haupt.MenuItemBeispieldatenWiederherstellen.Enabled)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub FalschesKennwortUndLeererBenutzerWerdenAbgewiesen()
        Umgebung.Neu()
        Dim meldungen As New List(Of String)
        ' Same user as in BeispielMeldetSichAn, but with the password's first letter capitalised,
        ' so this expects the password check to be case-sensitive.
        Assert.Null(Umgebung.Anmelden("Beispiel", "Beispiel", meldungen))
        Assert.StartsWith("Überprüfen Sie Benutzernamen", meldungen.Last())
        Assert.Null(Umgebung.Anmelden("", "beispiel", meldungen))
        Assert.StartsWith("Das Programm konnte Sie nicht anmelden", meldungen.Last())
    End Sub

    <Fact>
    Public Sub ZweiterStartFindetDieTestzeitAbgelaufen()
        ' The first start is disposed at once; the check that follows, with every dialog answered
        ' No, must return Abort and show exactly one message about the end of the test period.
        Umgebung.Beispiel().Dispose()
        Dim antwort As DialogResult
        Dim meldungen As List(Of String) = Umgebung.Dialoge(DialogResult.No, Sub() antwort = Lanroto.Verwaltung.Test30TageDatei())
        Assert.Equal(DialogResult.Abort, antwort)
        Assert.Contains("Die Testzeit ist am", meldungen.Single())
    End Sub

    <Fact>
    Public Sub InfoZeigtBesitzerUndAktivierungWirdAbgewiesen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Dim info As Lanroto.frmProgInfo = Nothing
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemLanrotoInfo.PerformClick(),
                         Function(dialog)
                             info = TryCast(dialog, Lanroto.frmProgInfo)
                             If info Is Nothing Then Return False
                             Assert.Equal("root", info.lblBesitzer.Text)
                             Assert.Equal(Lanroto.strTest30Dni, info.lblKundenNrErstellt.Text)
                             info.cmdOKInfo.PerformClick()
                             Return True
                         End Function)
        Assert.NotNull(info)
        Assert.True(haupt.Enabled)
        Dim meldungen As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemProgReg.PerformClick())
        Assert.StartsWith("Bevor Sie  L-N-K  aktivieren", meldungen.Single())
        ' A made-up key must be refused with a single message, and no version can be read
        ' afterwards.
        meldungen = Umgebung.Dialoge(DialogResult.OK, Sub() Assert.False(Lanroto.Verwaltung.ProgRegPor("1234-5678-9012")))
        Assert.StartsWith("Der Programmaktivierungsschlüssel (PAS) ist falsch", meldungen.Single())
        Assert.Null(Lanroto.Verwaltung.LanrotoVersionLesen())
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub SpeichernBehaeltDatenBisZumNaechstenStart()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        ' The date of cell row 1, column 20 is taken before the same cell is selected and marked
        ' as a sick day.
        Dim tag As Date = Lanroto.Verwaltung.Datum(haupt.flgrJahresplan, 1, 20)
        haupt.flgrJahresplan.Select(1, 20)
        Umgebung.Dialoge(DialogResult.OK, Sub()
                                              haupt.cmnuFreieTageItemKrankheit.PerformClick()
                                              haupt.MenuItemSpeichern.PerformClick()
                                          End Sub)
        ' Closing the window asks to save; Abbrechen keeps it open.
        Dim meldungen As List(Of String) = Umgebung.Dialoge(DialogResult.Cancel, Sub() haupt.Close())
        Assert.Equal("Wollen Sie die Änderungen speichern ?", meldungen.Single())
        Assert.False(haupt.IsDisposed)
        haupt.Dispose()
        ' Signing in again after the cancelled close and Dispose must show the earlier save:
        ' exactly one FreieTage row, with the marked date.
        haupt = Umgebung.Anmelden("Lehrer", "lehrer")
        Dim freieTage As DataTable = Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("FreieTage")
        Assert.Equal(tag, CDate(freieTage.Rows.Cast(Of DataRow).Single()("Datum")))
        haupt.Dispose()
    End Sub

End Class
