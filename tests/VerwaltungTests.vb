' Archive and restore, example data, delete a school year and all
' data, student import from a workbook, help and offline presentation; through frmJahresplan's menus.
Public Class VerwaltungTests

    ''' <summary>
    ''' Tabelle returns a table of the program's shared data set, so the assertions check what the
    ''' program holds in memory at that moment.
    ''' </summary>
    Private Shared Function Tabelle(ByVal name As String) As DataTable
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables(name)
    End Function

    Private Shared Function FreierTag(ByVal tag As Date) As DataRow()
        ' In a DataTable filter, a date between # signs is read month/day/year. The escaped
        ' slashes stay literal, whatever the culture's date separator is. For example, 20 March
        ' 2004 gives "Datum=#03/20/2004#".
        Return Tabelle("FreieTage").Select("Datum=#" & tag.ToString("MM\/dd\/yyyy") & "#")
    End Function

    <Fact>
    Public Sub WiederherstellenBringtDieArchiviertenDatenZurueck()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemBenutzerdatenWiederherstellen.PerformClick())
        ' On a fresh user no archive has been made yet, so restoring is refused with a single
        ' message.
        Assert.StartsWith("Die Archivdaten sind beschädigt oder gelöscht worden.", texte.Single())
        texte = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemBenutzerdatenArchivieren.PerformClick())
        Assert.StartsWith("Die Daten wurden erfolgreich archiviert.", texte.Single())
        ' a change after archiving: a sick day
        Dim tag As Date = Lanroto.Verwaltung.Datum(haupt.flgrJahresplan, 1, 20)
        haupt.flgrJahresplan.Select(1, 20)
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuFreieTageItemKrankheit.PerformClick())
        Assert.Single(FreierTag(tag))
        ' Restoring is expected to drop the sick day entered after the archive.
        texte = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemBenutzerdatenWiederherstellen.PerformClick())
        Assert.StartsWith("Die Daten wurden erfolgreich wiederhergestellt.", texte.Single())
        Assert.Empty(FreierTag(tag))
        haupt.Dispose()
        ' A new start on the same data checks that the restore also reached the saved files, not
        ' only the data set in memory.
        haupt = Umgebung.Anmelden("Lehrer", "lehrer")
        Assert.Empty(FreierTag(tag))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub BeispieldatenWiederherstellen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        ' The row count of the example data is taken before the changes, to compare against after
        ' restoring.
        Dim stunden As Integer = Tabelle("Stunden").Rows.Count
        Dim tag As Date = Lanroto.Verwaltung.Datum(haupt.flgrJahresplan, 1, 20)
        haupt.flgrJahresplan.Select(1, 20)
        ' The sick day, the change to school year 2003, the deletion and the save run inside one
        ' Dialoge call. Every confirmation they raise is answered OK.
        Umgebung.Dialoge(DialogResult.OK, Sub()
                                              haupt.cmnuFreieTageItemKrankheit.PerformClick()
                                              Umgebung.Schuljahr(haupt, 2003)
                                              haupt.MenuItemSchuljahrLoeschen.PerformClick()
                                              haupt.MenuItemSpeichern.PerformClick()
                                          End Sub)
        Assert.Equal(0, Tabelle("Stunden").Rows.Count)
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemBeispieldatenWiederherstellen.PerformClick())
        ' Restoring the example data is expected to bring back the counted hours and to remove the
        ' sick day.
        Assert.Equal(stunden, Tabelle("Stunden").Rows.Count)
        Assert.Empty(FreierTag(tag))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub SchuljahrLoeschenLoeschtNurDiesesSchuljahr()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        ' Schuljahr adds 2003 to cboJahr and selects it, so the deletion below acts on that year.
        Umgebung.Schuljahr(haupt, 2003)
        Assert.NotEmpty(Tabelle("Klasse").Select("jahr = 2003"))
        Umgebung.Dialoge(DialogResult.OK, Sub()
                                              haupt.MenuItemSchuljahrLoeschen.PerformClick()
                                              haupt.MenuItemSpeichern.PerformClick()
                                          End Sub)
        haupt.Dispose()
        haupt = Umgebung.Anmelden("Beispiel", "beispiel")
        Assert.NotNull(haupt)
        ' From 1 August 2003 to 31 July 2004 is the span these filters treat as the school year
        ' 2003; rows in it must be gone after a new start.
        Assert.Empty(Tabelle("Stunden").Select("Datum >= #8/1/2003# AND Datum <= #7/31/2004#"))
        Assert.Empty(Tabelle("NotenDaten").Select("Datum >= #8/1/2003# AND Datum <= #7/31/2004#"))
        Assert.Empty(Tabelle("Klasse").Select("jahr = 2003"))
        ' the grading defaults of 2002 stay
        Assert.NotEmpty(Tabelle("Beurteilungen").Select("Datum < #8/1/2003#"))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub GesamteDatenLoeschen()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        ' Deleting everything answers its confirmations OK and must show exactly one message.
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemGesamteDatenLoeschen.PerformClick())
        Assert.StartsWith("Die Daten wurden erfolgreich neu hergestellt.", texte.Single())
        Assert.Equal(0, Tabelle("Schueler").Rows.Count)
        ' the message asks to end the program; ending saves first
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSpeichern.PerformClick())
        haupt.Dispose()
        ' Signing in again after saving checks that the emptied data, not the example data, was
        ' written.
        haupt = Umgebung.Anmelden("Beispiel", "beispiel")
        Assert.NotNull(haupt)
        Assert.Equal(0, Tabelle("Stunden").Rows.Count)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub ImportNimmtDieSchuelerDerTabelleAuf()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        ' The import reads this fixed file below the working folder that Umgebung.Neu set. Each
        ' template is copied over it, overwriting the one before.
        Dim datei As String = IO.Path.Combine(Environment.CurrentDirectory, "Daten", "Import", "SchuelerDaten.xls")
        Dim vorlagen As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        IO.File.Copy(IO.Path.Combine(vorlagen, "SchuelerDatenFalsch.xls"), datei, True)
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemDatenImportieren.PerformClick())
        ' A file with a wrong header is rejected, and no student is added.
        Assert.StartsWith("Die Import-Excel-Tabelle enthält falsche Überschtift.", texte.Single())
        Assert.Equal(0, Tabelle("Schueler").Rows.Count)
        IO.File.Copy(IO.Path.Combine(vorlagen, "SchuelerDaten.xls"), datei, True)
        ' The class name selects where the imported students go.
        haupt.cbo2Klasse.Text = "Import"
        texte = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemDatenImportieren.PerformClick())
        Assert.StartsWith("Das Ende der Daten wurde erreicht.", texte.Single())
        Dim namen As New List(Of String)
        ' The student rows of the grid start at intSchuelerTopRow, and column 1 holds the name.
        For r As Integer = Lanroto.Schueler.intSchuelerTopRow To haupt.flgrSchuelerliste.Rows.Count - 1
            namen.Add(CStr(haupt.flgrSchuelerliste(r, 1)))
        Next
        Assert.Equal({"Müller", "Özdemir", "Schmidt"}, namen)
        ' The VB date literal is month/day/year: 12 March 1993.
        Assert.Equal(#3/12/1993#, Tabelle("Schueler").Select("Name = 'Müller'").Single()("Gebdat"))
        ' Saved with the toolbar (the data set is not read again), then one of them deleted from
        ' Import: he stands in Pool, also after saving and a new start.
        Umgebung.Ereignis(haupt.ToolBarTop, "OnButtonClick", New ToolBarButtonClickEventArgs(haupt.ToolBarButtonSpeichern))
        ' Left and then right button on the third student row, which is Schmidt in the order
        ' asserted above, before the delete item of the context menu is used.
        For Each taste As MouseButtons In {MouseButtons.Left, MouseButtons.Right}
            Umgebung.Maus(haupt.flgrSchuelerliste, taste, Lanroto.Schueler.intSchuelerTopRow + 2, 1)
        Next
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuSchuelerItemLoeschen.PerformClick())
        Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSpeichern.PerformClick())
        haupt.Dispose()
        haupt = Umgebung.Anmelden("Lehrer", "lehrer")
        Dim schmidt As Integer = CInt(Tabelle("Schueler").Select("Name = 'Schmidt'").Single()("schuelernummer"))
        ' After a new start, Schmidt's only NotenDaten row names the class Pool.
        Assert.Equal("Pool", Tabelle("NotenDaten").Select("schuelernummer = " & schmidt).Single()("Klasse"))
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub HilfeZeigtDenHilfetext()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemHilfe.PerformClick())
        ' Without a help file, help shows a single message.
        Assert.StartsWith("Zu diesem Thema ist Hilfe nicht vorhanden.", texte.Single())
        haupt.Dispose()
        Dim anmeldung As New Lanroto.frmPasswort
        ' The sign-in form is shown inside Dialoge, so any dialog it opens is closed.
        Umgebung.Dialoge(DialogResult.OK, Sub() anmeldung.Show())
        ' The help button on the sign-in form must show the same message as the menu.
        Assert.Equal(texte, Umgebung.Dialoge(DialogResult.OK, Sub() anmeldung.cmdHilfe.PerformClick()))
        anmeldung.Dispose()
    End Sub

    <Fact>
    Public Sub OfflinePraesentationStartetDieDemo()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Dim texte As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemDemo.PerformClick())
        ' Without a demo program, the first click only shows a message naming the folder
        ' Daten\Demo\.
        Assert.Contains("Daten\Demo\  kopiert werden.", texte.Single())
        ' a demo program in Daten\Demo (here a script that leaves a mark) is started
        Dim demo As String = IO.Path.Combine(Environment.CurrentDirectory, "Daten", "Demo")
        ' A shell script under the program's file name, made executable with chmod, lets the test
        ' see that the program was started.
        IO.File.WriteAllText(IO.Path.Combine(demo, "LanrotoDemoDSL.exe"), "#!/bin/sh" & vbLf & "touch """ & demo & "/gestartet""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & IO.Path.Combine(demo, "LanrotoDemoDSL.exe") & """").WaitForExit()
        Assert.Empty(Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemDemo.PerformClick()))
        ' The started process may finish later, so the marker file is polled up to 40 times at 250
        ' ms each, 10 seconds in all.
        For i As Integer = 1 To 40
            If IO.File.Exists(IO.Path.Combine(demo, "gestartet")) Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.True(IO.File.Exists(IO.Path.Combine(demo, "gestartet")))
        haupt.Dispose()
    End Sub

End Class
