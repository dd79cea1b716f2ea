' The first user on a fresh install; changing user name and password.
Public Class BenutzerTests

    <Fact>
    Public Sub ErsterStartLegtBenutzerMitOrdnerUndDatenAn()
        ' The returned path is the root under which the new user's folder is expected, as
        ' Daten\<proposed name>.
        Dim ziel As String = Umgebung.Neu()
        Dim anmeldung As New Lanroto.frmPasswort
        ' Filled inside the dialog handler with the owner name that frmNeuerBenutzer proposes
        ' before anything is typed; it is checked only after Dialoge returns.
        Dim vorschlag As String = Nothing
        ' The user first types a password too short, then a good one.
        Dim meldungen As List(Of String) = Umgebung.Dialoge(DialogResult.OK, Sub() anmeldung.Show(),
            Function(dialog)
                ' Only frmNeuerBenutzer is filled here; for any other dialog the handler returns
                ' False.
                Dim neu As Lanroto.frmNeuerBenutzer = TryCast(dialog, Lanroto.frmNeuerBenutzer)
                If neu Is Nothing Then Return False
                vorschlag = neu.txtBesitzer.Text
                ' Focus moves into the field, then away from it, so the two-character password is
                ' left and checked before the valid entry follows.
                neu.txtPasswortNeu.Focus()
                neu.txtPasswortNeu.Text = "ab"
                neu.txtPasswortBis.Focus()
                Umgebung.NeuerBenutzerEintragen(neu, "Lehrer", "geheim")
                Return True
            End Function)
        ' The second collected message must be the short-password one, so at least one other
        ' message comes before it.
        Assert.StartsWith("Kennwort muß min. 3 Zeichen lang sein", meldungen(1))
        Assert.Equal(Environment.UserName, vorschlag)
        Dim ordner As String = IO.Path.Combine(ziel, "Daten", vorschlag)
        ' Each missing database file fails with its own name as the message.
        For Each datei As String In {"Lanroto01.mdb", "Lanroto02.mdb", "Lanroto04.mdb", "Lanroto07.mdb"}
            Assert.True(IO.File.Exists(IO.Path.Combine(ordner, datei)), datei)
        Next
        ' Single() makes the test fail unless the fresh install holds exactly one user row.
        Dim benutzer As DataRow = Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Rozpoznawcza").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"Lehrer", "geheim", vorschlag, vorschlag}, {benutzer("Benutzer"), benutzer("Passwort"), benutzer("Dateiname"), benutzer("Besitzername")})
        anmeldung.Dispose()
        ' The sign-in form is disposed first; the new credentials must then open the main window.
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Anmelden("Lehrer", "geheim")
        Assert.NotNull(haupt)
        Assert.Equal(0, Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Schueler").Rows.Count)
        Assert.False(haupt.MenuItemBeispieldatenWiederherstellen.Enabled)
        haupt.Dispose()
    End Sub

    <Fact>
    Public Sub NeuerNameUndKennwortGeltenBeimNaechstenStart()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        haupt.MenuItemGrundeinstellungen.PerformClick()
        haupt.TabControlGrundeinstellungen.SelectedTab = haupt.TabPageBenuzer
        Dim meldungen As List(Of String) = Umgebung.Dialoge(DialogResult.OK,
            Sub()
                ' Focus moves between the fields so that each one's leave handling runs, in order:
                ' the current password, the new name and the new password twice, then Übernehmen
                ' and OK.
                haupt.cmdAendernBenutzer.PerformClick()
                haupt.txtPasswort.Text = "lehrer"
                haupt.txtBenutzer.Focus()
                haupt.txtBenutzer.Text = "Meier"
                haupt.txtPasswortNeu.Focus()
                haupt.txtPasswortNeu.Text = "neu12"
                haupt.txtPasswortBis.Focus()
                haupt.txtPasswortBis.Text = "neu12"
                haupt.cmdUebernehmenBenutzer.Focus()
                haupt.cmdUebernehmenBenutzer.PerformClick()
                haupt.cmdOKBenutzer.PerformClick()
            End Sub)
        ' Exactly one message is allowed, the notice that the settings take effect on the next
        ' start.
        Assert.StartsWith("Nach Ändern der Grundeinstellungen", meldungen.Single())
        haupt.Dispose()
        ' The old name with the old password must no longer sign in.
        Assert.Null(Umgebung.Anmelden("Lehrer", "lehrer"))
        haupt = Umgebung.Anmelden("Meier", "neu12")
        Assert.NotNull(haupt)
        haupt.Dispose()
    End Sub

End Class
