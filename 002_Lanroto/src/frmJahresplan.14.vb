' Routes the OK, Abbrechen and Uebernehmen buttons of the Fach, Klasse, Raum, Aufsichtsbereich,
' Punktenschluessel, Benutzer and Allgemein sections to shared routines in Grundeinstellungen.
' Each handler passes the form's controls so that one routine serves every section. Within each
' routine's calls, the handlers differ only in the OK/Abbrechen/Uebernehmen triple of the clicked
' section, which sits just before the Allgemein triple. Abbrechen handlers run Initiallisierung
' over grids and fields before cmdAbbrechen, and Uebernehmen handlers call cmdUebernehmen alone.
' The Benutzer OK handler saves through Passwort before the shared OK routine. No fields are
' declared here; all state lives in the controls and the called modules.
Partial Public Class frmJahresplan
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Does no work of its own, so changing what OK does for this section means changing
  ''' Grundeinstellungen.cmdOK_Click, which every OK handler here shares.
  ''' </summary>
  Private Sub cmdOKAufsichtsbereich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKAufsichtsbereich.Click
    ' The 38 arguments are positional: the Aufsichtsbereich triple fills positions 27 to 29 and
    ' the Allgemein triple follows at 30 to 32. Reordering any control here or in cmdOK_Click's
    ' parameters silently hands the routine the wrong button.
    Call Grundeinstellungen.cmdOK_Click(Me.flgrFach, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.flgrKlasse, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.flgrRaum, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.flgrAufsichtsbereich, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.flgrAllgemein, Me.cmdNeuAllgemein, Me.cmdLoeschenAllgemein, Me.cmdAendernAllgemein, Me.StatusBarPanelRight, Me.cboBundesland, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKAufsichtsbereich, Me.cmdAbbrechenAufsichtsbereich, Me.cmdUebernehmenAufsichtsbereich, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin)
  End Sub

  ''' <summary>
  ''' Same dispatch as the other OK handlers. Only the Punktenschluessel triple changes.
  ''' </summary>
  Private Sub cmdOKPunktenschluessel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKPunktenschluessel.Click
    ' cmdOK_Click gets the Punktenschluessel Neu/Loeschen/Aendern buttons but not
    ' flgrPunktenschluessel, while the Fach, Klasse, Raum, Aufsichtsbereich and Allgemein grids
    ' are all passed. It also gets both Bundesland combos plus the right status bar panel.
    Call Grundeinstellungen.cmdOK_Click(Me.flgrFach, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.flgrKlasse, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.flgrRaum, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.flgrAufsichtsbereich, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.flgrAllgemein, Me.cmdNeuAllgemein, Me.cmdLoeschenAllgemein, Me.cmdAendernAllgemein, Me.StatusBarPanelRight, Me.cboBundesland, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKPunktenschluessel, Me.cmdAbbrechenPunktenschluessel, Me.cmdUebernehmenPunktenschluessel, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin)
  End Sub

  ''' <summary>
  ''' The only OK handler that does more than dispatch: it stores user and password data first, then
  ''' runs the shared OK routine with the Benutzer triple.
  ''' </summary>
  Private Sub cmdOKBenutzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKBenutzer.Click

    'Speichern des Kennwortes und Benutzers (Sperrung)
    Call Passwort.Speichern2()
    ' Speichern2 runs before Speichern, and both take no arguments, so they work from state they
    ' reach themselves. Both finish before cmdOK_Click is handed txtBenutzer and the three
    ' password boxes.
    Call Passwort.Speichern()

    ' The Benutzer triple fills positions 27 to 29. The rest of the list matches the other OK
    ' handlers.
    Call Grundeinstellungen.cmdOK_Click(Me.flgrFach, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.flgrKlasse, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.flgrRaum, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.flgrAufsichtsbereich, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.flgrAllgemein, Me.cmdNeuAllgemein, Me.cmdLoeschenAllgemein, Me.cmdAendernAllgemein, Me.StatusBarPanelRight, Me.cboBundesland, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKBenutzer, Me.cmdAbbrechenBenutzer, Me.cmdUebernehmenBenutzer, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin)
  End Sub

  ''' <summary>
  ''' Cancelling the Allgemein section first calls Initiallisierung on the data controls and then
  ''' calls cmdAbbrechen on the buttons.
  ''' </summary>
  Private Sub cmdAbbrechenAllgemein_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenAllgemein.Click
    ' Initiallisierung receives all six grids, including flgrPunktenschluessel, plus
    ' cboBundeslandGEin, txtErstesHalbJahrEnde and the four user/password boxes. cmdAbbrechen also
    ' receives those five text boxes and the combo, so swapping the two calls changes which
    ' routine touches them last.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' Because the clicked section is Allgemein itself, its triple appears twice: at positions 20
    ' to 22 as the section triple and at 23 to 25 as the fixed Allgemein triple. The list has 29
    ' arguments.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Cancel for the Fach section, with the same two-step sequence as the Allgemein cancel.
  ''' </summary>
  Private Sub cmdAbbrechenFach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenFach.Click
    ' Identical to every other Abbrechen handler's Initiallisierung call. The grids are refilled
    ' the same way regardless of which section was cancelled.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' The Fach triple takes positions 20 to 22, ahead of the Allgemein triple.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKFach, Me.cmdAbbrechenFach, Me.cmdUebernehmenFach, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Cancel for the Klasse section, which also calls Initiallisierung before cmdAbbrechen.
  ''' </summary>
  Private Sub cmdAbbrechenKlasse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenKlasse.Click
    ' The argument list is identical to the other cancel handlers, so any change to
    ' Initiallisierung's parameters has to be mirrored in all seven copies.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' The Klasse triple takes positions 20 to 22.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKKlasse, Me.cmdAbbrechenKlasse, Me.cmdUebernehmenKlasse, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Cancel for the Raum section.
  ''' </summary>
  Private Sub cmdAbbrechenRaum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenRaum.Click
    ' All six grids go in here, not just flgrRaum.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' The Raum triple takes positions 20 to 22, ahead of the Allgemein triple.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKRaum, Me.cmdAbbrechenRaum, Me.cmdUebernehmenRaum, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Cancel for the Aufsichtsbereich section.
  ''' </summary>
  Private Sub cmdAbbrechenAufsichtsbereich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenAufsichtsbereich.Click
    ' The same Initiallisierung call as every cancel handler.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' The Aufsichtsbereich triple takes positions 20 to 22.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKAufsichtsbereich, Me.cmdAbbrechenAufsichtsbereich, Me.cmdUebernehmenAufsichtsbereich, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Cancel for the Punktenschluessel section.
  ''' </summary>
  Private Sub cmdAbbrechenPunktenschluessel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenPunktenschluessel.Click
    ' flgrPunktenschluessel is among the grids passed here, unlike in the OK handlers' cmdOK_Click
    ' calls.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' The Punktenschluessel triple takes positions 20 to 22.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKPunktenschluessel, Me.cmdAbbrechenPunktenschluessel, Me.cmdUebernehmenPunktenschluessel, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Cancel for the Benutzer section. Unlike its OK handler, it calls nothing in Passwort.
  ''' </summary>
  Private Sub cmdAbbrechenBenutzer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbrechenBenutzer.Click
    ' Initiallisierung receives txtBenutzer, txtPasswort, txtPasswortNeu and txtPasswortBis along
    ' with the grids.
    Call Grundeinstellungen.Initiallisierung(Me.flgrAllgemein, Me.flgrFach, Me.flgrKlasse, Me.flgrRaum, Me.flgrAufsichtsbereich, Me.flgrPunktenschluessel, Me.cboBundeslandGEin, Me.txtErstesHalbJahrEnde, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
    ' The Benutzer triple takes positions 20 to 22.
    Call Grundeinstellungen.cmdAbbrechen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKBenutzer, Me.cmdAbbrechenBenutzer, Me.cmdUebernehmenBenutzer, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Apply for the Allgemein section. It skips Initiallisierung and passes no grids, so only the
  ''' buttons, the Bundesland combo and the text fields reach the routine.
  ''' </summary>
  Private Sub cmdUebernehmenAllgemein_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUebernehmenAllgemein.Click
    ' Has the same 29-argument shape as cmdAbbrechen. The Allgemein triple appears in both triple
    ' slots because the clicked section is Allgemein.
    Call Grundeinstellungen.cmdUebernehmen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

  ''' <summary>
  ''' Apply for the Fach section, which goes through the same single cmdUebernehmen call.
  ''' </summary>
  Private Sub cmdUebernehmenFach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUebernehmenFach.Click
    ' The Fach triple takes positions 20 to 22, and flgrFach itself is not passed.
    Call Grundeinstellungen.cmdUebernehmen(Me.cmdAendernAllgemein, Me.txtErstesHalbJahrEnde, Me.cboBundeslandGEin, Me.cmdNeuFach, Me.cmdLoeschenFach, Me.cmdAendernFach, Me.cmdNeuKlasse, Me.cmdLoeschenKlasse, Me.cmdAendernKlasse, Me.cmdNeuRaum, Me.cmdLoeschenRaum, Me.cmdAendernRaum, Me.cmdNeuAufsichtsbereich, Me.cmdLoeschenAufsichtsbereich, Me.cmdAendernAufsichtsbereich, Me.cmdNeuPunktenschluessel, Me.cmdLoeschenPunktenschluessel, Me.cmdAendernPunktenschluessel, Me.cmdAendernBenutzer, Me.cmdOKFach, Me.cmdAbbrechenFach, Me.cmdUebernehmenFach, Me.cmdOKAllgemein, Me.cmdAbbrechenAllgemein, Me.cmdUebernehmenAllgemein, Me.txtBenutzer, Me.txtPasswort, Me.txtPasswortNeu, Me.txtPasswortBis)
  End Sub

End Class
