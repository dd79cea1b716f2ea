' Holds the program's user-facing German message boxes, grouped into nested classes by program
' area, so callers write, for example, Message.Schueler.PLZ(). Each method shows exactly one modal
' MessageBox and returns only after the user closes it; no method stores anything. The captions
' and some texts read values held outside this class, mainly strProgrammName, plus strwwwlnkde,
' strTest30Dni, datAktuellertag and members of Lanroto.Verwaltung and Lanroto.Schuljahr. Results
' reach the caller in three forms: a Boolean mapped from OK/Yes, the raw DialogResult, or nothing
' usable, where the function only returns its type's default.
Option Strict Off
Option Explicit On
''' <summary>
''' The outer class has no members of its own. The nested classes only give identical method names
''' such as Klasse or DatumFormat separate scopes, so Noten.Klasse and Schueler.Klasse are two
''' different dialogs.
''' </summary>
Public Class Message

	''' <summary>
	''' Dialogs for the grades view. Apart from NeueBeurteilung and Klasse, they only report a
	''' condition, and the caller performs any reset or refusal itself.
	''' </summary>
	Public Class Noten

		Public Shared Function NeueBeurteilung() As Boolean
			' Yes/No question with Button1 (Yes) preselected, so pressing Enter counts as Yes.
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Wollen Sie eine neue Beurteilung einfügen? " , strProgrammName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
			' Yes maps to True. The only other button is No, so every other result falls to False
			' in the Else branch.
			If vbMsgResult = DialogResult.Yes Then
				NeueBeurteilung = True   ' User chose Yes.
			Else
				NeueBeurteilung = False
			End If
		End Function

		''' <summary>
		''' OK-only error about the weighting range 1 to 200; the range itself is not checked here.
		''' The function name is never assigned, so the call always returns False, the Boolean
		''' default, and callers can use it only for its side effect of showing the box.
		''' </summary>
		Public Shared Function Beurteilung() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Wählen Sie für die Gewichtung eine ganze Zahl zwischen 1 und 200", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

		End Function

		''' <summary>
		''' The text tells the user the grade is reset to its original value, but the reset is not
		''' done here. Like Beurteilung, this returns False because nothing is assigned.
		''' </summary>
		Public Shared Function Eingabe() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Die Eingabe entspricht nicht der Notenkonvention." & Environment.NewLine & Environment.NewLine & _
			"Die Note wird auf den Ursprungswert gesetzt.", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Tells the user to use the context menu entry instead of editing correction grades
		''' directly. Returns False by default.
		''' </summary>
		Public Shared Function KorrekturhilfeAenderung() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Die direkte Änderung der Korrekturnoten ist nicht möglich." & Environment.NewLine & Environment.NewLine & _
			"Benutzen Sie bitte das Kontextmenü ""Korrekturnote ändern"".", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' The empty string after the two NewLines only adds trailing blank space to the text.
		''' Unlike its neighbours, this method returns False explicitly.
		''' </summary>
		Public Shared Function Zeugniskorrektur() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Bei Zeugnisnoten können Sie eine direkte Änderung der Noten vornehmen." & Environment.NewLine & Environment.NewLine & _
			"", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			Return False
		End Function


		''' <summary>
		''' OKCancel box captioned with the " / Noten" suffix. OK returns True. Cancel, and closing
		''' the box with Escape or the close button (which yields Cancel), returns False, so the
		''' caller can tell "go on" from "abort".
		''' </summary>
		Public Shared Function Klasse() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Sie müssen erst die Schüler in die Klasse einfügen," & Environment.NewLine & Environment.NewLine & _
			"dann können Sie  Noten eintragen.", strProgrammName & " / Noten", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			' Only OK and Cancel can come back from an OKCancel box, so these two branches cover
			' every outcome.
			If vbMsgResult = DialogResult.OK Then
				Klasse = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Klasse = False
			End If
		End Function


	End Class


	''' <summary>
	''' Dialogs for pupil master data; most carry the " / Schüler Stammdaten" caption suffix.
	''' </summary>
	Public Class Schueler

		''' <summary>
		''' OKCancel date-format warning. OK gives True and Cancel gives False, so the caller can
		''' let the user retry or drop the input.
		''' </summary>
		Public Shared Function DatumFormat() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Das Datumformat  ist falsch." & Environment.NewLine & Environment.NewLine & _
			"Bitte das Datum im üblichen Datumformat eingeben.", strProgrammName & " / Schüler Stammdaten", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				DatumFormat = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				DatumFormat = False
			End If
		End Function

		''' <summary>
		''' Same OK/Cancel-to-Boolean mapping as DatumFormat. The text permits 'm', 'w' or an empty
		''' field, but the input is not checked here.
		''' </summary>
		Public Shared Function Geschlecht() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Tragen Sie bitte  'm'  für mänlich oder  'w'  für weiblich," & Environment.NewLine & Environment.NewLine & _
			"oder lassen Sie das Feld leer.", strProgrammName & " / Schüler Stammdaten", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				Geschlecht = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Geschlecht = False
			End If
		End Function

		''' <summary>
		''' Differs from Noten.Klasse only in its text and caption suffix. OK gives True and Cancel
		''' gives False.
		''' </summary>
		Public Shared Function Klasse() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Sie müssen erst die Klasse auswählen," & Environment.NewLine & Environment.NewLine & _
			"in der Tagesansicht oder in der Kopfleiste," & Environment.NewLine & Environment.NewLine & _
			"dann können Sie einen Schüler einfügen.", strProgrammName & " / Schüler Stammdaten", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				Klasse = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Klasse = False
			End If
		End Function

		''' <summary>
		''' Postal code must be numeric or empty. OK gives True and Cancel gives False; the check
		''' itself is not done here.
		''' </summary>
		Public Shared Function PLZ() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Postleitzel muß nummmerisch sein." & Environment.NewLine & Environment.NewLine & _
			"Ändern Sie die Eingabe oder lassen Sie das Feld leer.", strProgrammName & " / Schüler Stammdaten", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				PLZ = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				PLZ = False
			End If
		End Function

		''' <summary>
		''' OK-only notice that no pupils are selected for copying. Nothing is assigned, so it
		''' returns False.
		''' </summary>
		Public Shared Function Kopieren() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Sie haben keine Schüler zum Kopieren ausgewählt." & Environment.NewLine & Environment.NewLine & _
			"Selektieren Sie die Schüler, die Sie kopieren wollen.", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' The text says only the first selected pupil is deleted. That choice is made by the
		''' caller, not here. Returns False.
		''' </summary>
		Public Shared Function Loeschen() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Sie haben mehrere Schüler zum Löschen ausgewählt." & Environment.NewLine & Environment.NewLine & _
			"Die Schüler lassen sich nur einzell löschen." & Environment.NewLine & Environment.NewLine & _
			"Es wird nur der erste ausgewähle Schüler gelöscht.", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Reports that a pupil already existed during copying and was skipped. Returns False.
		''' </summary>
		Public Shared Function Doppel() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Ein Schüler beim Kopieren war schon vorhanden." & Environment.NewLine & Environment.NewLine & _
			"Er wurde beim Kopieren übersprungen.", strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

	End Class


	''' <summary>
	''' Dialogs for the basic settings screen, captioned with " / Grundeinstellungen".
	''' </summary>
	Public Class Grundeinstellungen

		''' <summary>
		''' Unlike Schueler.DatumFormat, this offers only OK and assigns nothing, so it always
		''' returns False and gives the user no cancel choice.
		''' </summary>
		Public Shared Function DatumFormat() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Das Datumformat des ersten Halbjahrende ist falsch." & Environment.NewLine & Environment.NewLine & _
			"Bitte das Datum im üblichen Datuformat eingeben.", strProgrammName & " / Grundeinstellungen", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Information icon rather than error. The trailing " " after the NewLines only pads the
		''' text. Returns False.
		''' </summary>
		Public Shared Function Neustart() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Nach Ändern der Grundeinstellungen starten Sie bitte L-N-K neu." & Environment.NewLine & Environment.NewLine & " ", strProgrammName & " / Grundeinstellungen", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End Function

	End Class

	''' <summary>
	''' Attendance variant of the date-format dialog, with the same OK-to-True and Cancel-to-False
	''' mapping.
	''' </summary>
	Public Class Anwesenheit

		Public Shared Function DatumFormat() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Das Datumformat  ist falsch." & Environment.NewLine & Environment.NewLine & _
			"Bitte das Datum im üblichen Datumformat eingeben.", strProgrammName & " / Anwesenheit", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				DatumFormat = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				DatumFormat = False
			End If
		End Function

	End Class

	''' <summary>
	''' Login and password dialogs, all captioned with " / Anmeldung" and shown with the Exclamation
	''' icon.
	''' </summary>
	Public Class Passwort

		''' <summary>
		''' With only an OK button, the result is OK even when the box is closed, so this returns
		''' True whenever the dialog ends.
		''' </summary>
		Public Shared Function Anmeldung() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Das Programm konnte Sie nicht anmelden. Überprüfen Sie Benutzernamen und geben Sie Ihr Kennwort erneut ein." & System.Environment.NewLine & System.Environment.NewLine & _
			"Bei Kennwörtern wird die Groß-/Kleinschreibung beachtet. Stellen Sie sicher, dass die FESTSTELLTASTE nicht versehentlich aktiviert ist.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				Anmeldung = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Anmeldung = False
			End If
		End Function

		''' <summary>
		''' Uses Return instead of assigning the function name, with the same outcome: OK-only, so
		''' True. The 3-character minimum and the no-blank rule live in the text only.
		''' </summary>
		Public Shared Function ZuKurz() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Kennwort muß min. 3 Zeichen lang sein, und keine leere Zeichen beinhalten." & Environment.NewLine & Environment.NewLine & _
			"Bitte geben Sie Ihr Kennwort erneut ein.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				Return True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Return False
			End If
		End Function

		''' <summary>
		''' Same text as Anmeldung without its first sentence and the same OK-only result, so True.
		''' </summary>
		Public Shared Function Proba() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Überprüfen Sie Benutzernamen und geben Sie Ihr Kennwort erneut ein." & System.Environment.NewLine & System.Environment.NewLine & _
			"Bei Kennwörtern wird die Groß-/Kleinschreibung beachtet. Stellen Sie sicher, dass die FESTSTELLTASTE nicht versehentlich aktiviert ist.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				Proba = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Proba = False
			End If
		End Function

		''' <summary>
		''' OK-only, so True.
		''' </summary>
		Public Shared Function NichtUeberein() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Das Kennwort stimmt nicht überein." & Environment.NewLine & Environment.NewLine & _
			"Bitte geben Sie neues Kennwort erneut ein.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				NichtUeberein = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				NichtUeberein = False
			End If
		End Function

		''' <summary>
		''' The argument is placed inside literal quotes, because doubled "" in a VB string yields
		''' one quote character. For "abc" the text reads Der  "Benutzernamen = abc"  ist schon
		''' vorhander. OK-only, so True.
		''' </summary>
		Public Shared Function DoppelBenutzer(ByVal strBenutzerPfad As String) As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Der  ""Benutzernamen = " & strBenutzerPfad & """  ist schon vorhander." & Environment.NewLine & Environment.NewLine & _
			"Bitte geben Sie einen  Benutzernamen erneut ein.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				DoppelBenutzer = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				DoppelBenutzer = False
			End If
		End Function

		''' <summary>
		''' Same pattern as DoppelBenutzer, but for the owner name. OK-only, so True.
		''' </summary>
		Public Shared Function DoppelBesitzer(ByVal strBenutzerPfad As String) As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Der  ""Besitzername = " & strBenutzerPfad & """  ist schon vorhanden." & Environment.NewLine & Environment.NewLine & _
			"Bitte geben Sie einen anderen Besitzernamen erneut ein.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				DoppelBesitzer = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				DoppelBesitzer = False
			End If
		End Function

	End Class

	''' <summary>
	''' This nested class has the same simple name as Lanroto.Schuljahr. Inside Message, the bare
	''' name Schuljahr resolves to this class, which is why the code below must qualify the other
	''' one.
	''' </summary>
	Public Class Schuljahr

		Public Shared Function Intervall() As Boolean
			' Lanroto.Schuljahr.Begin and Ende are given datAktuellertag, and only the years are
			' shown. If Begin falls in 2023 and Ende in 2024, the first line reads "Schuljahr
			' 2023 / 2024". Its caption uses " / Anmeldung" although the text concerns the
			' half-year date.
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Schuljahr  " & Lanroto.Schuljahr.Begin(datAktuellertag).Year.ToString & " / " & Lanroto.Schuljahr.Ende(datAktuellertag).Year.ToString & Environment.NewLine & Environment.NewLine & _
			"Überprüfen Sie bitte das Datum des Halbjahres." , strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
			If vbMsgResult = DialogResult.OK Then
				Intervall = True
			ElseIf vbMsgResult = DialogResult.Cancel Then
				Intervall = False
			End If
		End Function

		''' <summary>
		''' The leading " " plus NewLine puts an almost empty first line above the text. OK-only, so
		''' it returns False.
		''' </summary>
		Public Shared Function Jahresbereich() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show(" " & Environment.NewLine & _
			"Das Blättern zwischen den Unterichtsstunden ist nur innerhalb eines Schuljahres möglich.", strProgrammName & " / Schultag", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

	End Class

	''' <summary>
	''' Licensing, activation, system-error and archive/restore dialogs. Most return the raw
	''' DialogResult so that callers can branch on Yes/No/Cancel.
	''' </summary>
	Public Class Verwaltung

		Public Shared Function KundenNr() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Das ist keine gültige Kundennummer." & Environment.NewLine & Environment.NewLine & _
			"Holen Sie sich bitte die Kundennummer von der Internetseite:" & Space(13) & Environment.NewLine & Environment.NewLine & _
			Space(30) & "http://" & strwwwlnkde, strProgrammName & " / Kundennummer", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Tells the user how to get the program hardware number (PHN) before activating, via the ?
		''' / Info menu. Returns False.
		''' </summary>
		Public Shared Function ProgAtivierung() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Bevor Sie  L-N-K  aktivieren, müssen Sie die Programm-Hardware-Nummer (PHN) von  L-N-K" & Environment.NewLine & System.Environment.NewLine & _
			"erstellen lassen.  Dazu gehen Sie im Menü von  L-N-K  auf:  ? / Info", strProgrammName & " / (PHN)", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Same layout as KundenNr with a deeper indent of Space(39) before the URL. Returns False.
		''' </summary>
		Public Shared Function ProgRegNummer() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Der Programmaktivierungsschlüssel (PAS) ist falsch oder zu alt." & Environment.NewLine & Environment.NewLine & _
			"Holen Sie sich bitte neuen Programmaktivierungsschlüssel von der Internetseite:" & Space(13) & Environment.NewLine & _
			Environment.NewLine & _
			Space(39) & "http://" & strwwwlnkde, strProgrammName & " / Programmaktivierung ", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Success notice with strProgrammName placed in the body as well as the caption. Returns
		''' False.
		''' </summary>
		Public Shared Function ProgRegVollversion() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("  " & strProgrammName & "  wurde erfolgreich als  ""Vollversion""  aktiviert." & Environment.NewLine & Environment.NewLine, strProgrammName & " / Programmaktivierung ", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Freeware counterpart of ProgRegVollversion. Returns False.
		''' </summary>
		Public Shared Function ProgRegLightVersion() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("  " & strProgrammName & "  wurde erfolgreich als  ""Freeware Version""  aktiviert." & Environment.NewLine & Environment.NewLine, strProgrammName & " / Programmaktivierung ", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Inside this function the bare name Test30Dni is the return value, so the start value is
		''' read through the fully qualified Lanroto.Verwaltung.Test30Dni. The date shown is that value
		''' plus TestDni days. "d. MMMM yyy" gives the day, the full month name in the current
		''' culture, and the year with at least three digits, so a four-digit year prints in full.
		''' No default button is passed, so Yes is preselected, and the caller gets Yes or No.
		''' </summary>
		Public Shared Function Test30Dni() As DialogResult
			' The caption ends with the value of strTest30Dni after " / ".
			Test30Dni = MessageBox.Show(System.Environment.NewLine & "Die Testzeit ist am   " & Lanroto.Verwaltung.Test30Dni.AddDays(Lanroto.Verwaltung.TestDni).ToString("d. MMMM yyy") & "   abgelaufen." & System.Environment.NewLine & System.Environment.NewLine & _
							 System.Environment.NewLine & "Sie können  " & strProgrammName & "   als eine etwas eingeschränkte  ""Freeware Version""  aktivieren." & System.Environment.NewLine & System.Environment.NewLine & _
							 System.Environment.NewLine & "Ihre bisherigen Daten bleiben erhalten, und wenn Sie eine  ""Vollversion""  Lizenz erweben," & Space(30) & System.Environment.NewLine & _
							 "wird die  ""Freeware Version""  zu einer  ""Vollversion""  umgewandelt." & System.Environment.NewLine & System.Environment.NewLine & _
							 System.Environment.NewLine & "Wollen Sie das Programm jetzt aktivieren ?" & System.Environment.NewLine & System.Environment.NewLine & _
							System.Environment.NewLine, strProgrammName & " / " & strTest30Dni, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
			' The return value is the DialogResult from MessageBox.Show above, Yes or No.
			Return Test30Dni
		End Function

		''' <summary>
		''' OK-only, so the returned DialogResult is OK. The text is the same as VollVersion without
		''' the closing question.
		''' </summary>
		Public Shared Function LightVersion() As DialogResult
			LightVersion = MessageBox.Show(System.Environment.NewLine & "Sie haben  " & strProgrammName & "  als  ""Freeware Version""   aktiviert." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "Bei  ""Freeware Version""  ist das  Speichern  und  Drucken deaktiviert." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "Ihre bisherige Daten bleiben erhalten, und wenn Sie eine ""Vollversion""  Lizenz erweben," & Space(30) & System.Environment.NewLine & _
			 "wird die  ""Freeware Version""  zu einer  ""Vollversion""  umgewandelt." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine, strProgrammName & " / Freeware Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Function

		''' <summary>
		''' YesNo with no default button given, so Yes is preselected. The caller gets Yes or No to
		''' decide whether to start activation as the full version.
		''' </summary>
		Public Shared Function LightVersionAbgelaufen() As DialogResult
			LightVersionAbgelaufen = MessageBox.Show(System.Environment.NewLine & "Die ""Freeware Version"" ist am   Schuljahrende   abgelaufen." & System.Environment.NewLine & System.Environment.NewLine & _
				 System.Environment.NewLine & "Ihre bisherige Daten bleiben erhalten, und wenn Sie eine ""Vollversion""  Lizenz erweben," & Space(30) & System.Environment.NewLine & _
				 "wird die  ""Freeware Version""  zu einer  ""Vollversion""  umgewandelt." & System.Environment.NewLine & System.Environment.NewLine & _
				 "Wollen Sie das Programm jetzt als ""Vollversion"" aktivieren ?" & System.Environment.NewLine & System.Environment.NewLine & _
				 System.Environment.NewLine, strProgrammName & " / Freeware Version", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
		End Function

		''' <summary>
		''' Same body as LightVersion plus the activation question, with YesNo instead of OK. The
		''' caller reads Yes or No.
		''' </summary>
		Public Shared Function VollVersion() As DialogResult
			VollVersion = MessageBox.Show(System.Environment.NewLine & "Sie haben  " & strProgrammName & "  als  ""Freeware Version""   aktiviert." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "Bei  ""Freeware Version""  ist das  Speichern  und  Drucken deaktiviert." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "Ihre bisherige Daten bleiben erhalten, und wenn Sie eine ""Vollversion""  Lizenz erweben," & Space(30) & System.Environment.NewLine & _
			 "wird die  ""Freeware Version""  zu einer  ""Vollversion""  umgewandelt." & System.Environment.NewLine & System.Environment.NewLine & _
			 "Wollen Sie das Programm jetzt als ""Vollversion"" aktivieren ?" & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine, strProgrammName & " / Freeware Version", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
		End Function


		''' <summary>
		''' Reports a changed system clock and an abort, but ends nothing itself, so any termination
		''' is up to the caller. Returns False.
		''' </summary>
		Public Shared Function LanrotoDatum() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Die Computerurzeit wurde umgestellt. Programm wurde abgebrochen." & Environment.NewLine & Environment.NewLine, strProgrammName & " / System", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Same as LanrotoDatum: the abort is reported here, not carried out.
		''' </summary>
		Public Shared Function SysDatBeschaedigt() As Boolean
			Dim vbMsgResult As System.Windows.Forms.DialogResult = _
			MessageBox.Show("Die Installation  von   L-N-K   wurde nicht richtig abgeschlossen." & Environment.NewLine & Environment.NewLine & _
			"Programm wurde abgebrochen." & Environment.NewLine & Environment.NewLine, strProgrammName & " / System", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' YesNoCancel save prompt with Yes preselected. Escape or the close button gives Cancel,
		''' so the caller must handle three outcomes, typically save, discard or stay open.
		''' </summary>
		Public Shared Function LanrotoClosed() As DialogResult
			LanrotoClosed = MessageBox.Show("Wollen Sie die Änderungen speichern ?", strProgrammName & " / Speichern", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
		End Function

		''' <summary>
		''' OK-only error returned as DialogResult, so the value is OK.
		''' </summary>
		Public Shared Function Restore() As DialogResult
			Restore = MessageBox.Show("Die Archivdaten sind beschädigt oder gelöscht worden." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Die Benutzerdaten können nicht wiederhergestellt werden.", strProgrammName & " / Restore", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' OK-only, so the result is OK. The manual deletion mentioned in the text is not performed
		''' here.
		''' </summary>
		Public Shared Function RestoreLoeschen() As DialogResult
			RestoreLoeschen = MessageBox.Show("Die Datenbank ist teiweise beschädigt." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Aus dem Grund ist das Löschen nur manuel möglich.", strProgrammName & " / Löschen", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' The argument is joined to "hergestellt" with no space, so passing "wieder" yields
		''' "wiederhergestellt". Returns OK.
		''' </summary>
		Public Shared Function BenutzerRestoreOK(ByVal wieder As String) As DialogResult
			BenutzerRestoreOK = MessageBox.Show("Die Daten wurden erfolgreich " & wieder & "hergestellt." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Bitte beenden Sie das Programm und melden sich erneut an.", strProgrammName & " / Restore", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Reminds the user that this session's login password is needed to restore the archive.
		''' Returns OK.
		''' </summary>
		Public Shared Function BenutzerArchivOK() As DialogResult
			BenutzerArchivOK = MessageBox.Show("Die Daten wurden erfolgreich archiviert." & Environment.NewLine & Environment.NewLine & _
			"Merken Sie sich das Anmeldekennwort dieser Sitzung, sonst können Sie die Daten nicht wiederherstellen." & Environment.NewLine, strProgrammName & " / Archiv", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' OK-only. The session loss and restart described in the text happen elsewhere.
		''' </summary>
		Public Shared Function BenutzerRestoreBeschaedigt() As DialogResult
			BenutzerRestoreBeschaedigt = MessageBox.Show("Die Archivdaten sind beschädigt." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Die  Änderungen dieser Sitzung gehen verloren." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Beenden Sie das Programm und melden sich erneut an.", strProgrammName & " / Restore", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' The text says the program will close, but nothing here ends it. Returns OK.
		''' </summary>
		Public Shared Function BenutzerPasswordRestore() As DialogResult
			BenutzerPasswordRestore = MessageBox.Show("Das Kennwort der Archivdaten stimmt nicht überein." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Die  Änderungen dieser Sitzung gehen verloren." & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "Das Programm wird beendet, melden Sie sich erneut an," & Environment.NewLine & Environment.NewLine & _
			Environment.NewLine & "ändern Sie das Kennwort und führen Sie die Wiederherstellung der Daten noch einmal durch.", strProgrammName & " / Restore", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function
	End Class

	''' <summary>
	''' Mandatory-field and database dialogs for creating a user.
	''' </summary>
	Public Class NeuerBenutzer


		''' <summary>
		''' The Show result is discarded and the function name is never assigned, so the return
		''' value is the enum default DialogResult.None (0), never the button pressed.
		''' </summary>
		Public Shared Function BenutzerPflichteingabe() As DialogResult
			MessageBox.Show("Bentzername für die Anmeldung ist Pflichteingabe.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Same as BenutzerPflichteingabe: the return value is always DialogResult.None.
		''' </summary>
		Public Shared Function NamePflichteingabe() As DialogResult
			MessageBox.Show("Besitzer ist Pflichteingabe.", strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' Reports an abort without ending the program. Returns DialogResult.None.
		''' </summary>
		Public Shared Function DBBeschaedigt() As DialogResult
			MessageBox.Show(System.Environment.NewLine & "Die Datenbank ist beschädigt." & System.Environment.NewLine & System.Environment.NewLine & _
			System.Environment.NewLine & "Das Programm wurde abgebrochen." & System.Environment.NewLine & System.Environment.NewLine, strProgrammName & " / Anmeldung", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Function

	End Class

	''' <summary>
	''' Print-related notices.
	''' </summary>
	Public Class Drucken

		''' <summary>
		''' A Sub, so callers cannot get a result; the box only informs the user that the print
		''' preview cannot open.
		''' </summary>
		Public Shared Sub IsDrukarka()
			MessageBox.Show(System.Environment.NewLine & "Der Drucker ist beschädigt oder nicht installiert." & System.Environment.NewLine & System.Environment.NewLine & _
																	System.Environment.NewLine & "Die Seitenansicht kann nicht angezeigt werden." & System.Environment.NewLine & System.Environment.NewLine, strProgrammName & " / Drucken", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Sub


	End Class

	''' <summary>
	''' Lesson-planning dialogs.
	''' </summary>
	Public Class Schulwoche

		''' <summary>
		''' YesNo with Yes preselected. The caller deletes only when it receives Yes.
		''' </summary>
		Public Shared Function StundeLoeschen() As DialogResult
			StundeLoeschen = MessageBox.Show("Wollen Sie diese Stunde wirklich löschen?", strProgrammName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
		End Function

		''' <summary>
		''' The Show result is ignored and True is always returned, so a caller testing this can
		''' rely on True after the notice.
		''' </summary>
		Public Shared Function Schreibschutz() As Boolean
			MessageBox.Show("Unterichtsplanung ist nur für das aktuelle Schuljahr möglich. " & System.Environment.NewLine & System.Environment.NewLine & _
			 " " & System.Environment.NewLine & System.Environment.NewLine, strProgrammName, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Return True
		End Function

	End Class


	''' <summary>
	''' Help dialogs; each returns the raw DialogResult from an OK-only box, that is OK.
	''' </summary>
	Public Class Hilfe

		Public Shared Function f() As DialogResult
			Return MessageBox.Show("Zu diesem Thema ist Hilfe nicht vorhanden." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "Benutzen Sie bitte die online Hilfe auf der Internet-Seite:" & Space(19) & System.Environment.NewLine & System.Environment.NewLine & _
			System.Environment.NewLine & Space(22) & "http://" & strwwwlnkde & "/" & System.Environment.NewLine & " ", strProgrammName & " / Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Function

		Public Shared Function KeineDemo() As DialogResult
			' ExecutableVerzeichnisname is joined directly to "Daten\Demo\" (where Hilfe.Demo looks), so it has to end with a
			' path separator for the shown folder to read as one path.
			Return MessageBox.Show("Um die Präsentation von  L-N-K  starten zu können, muss die Offline-Präsentations-Datei nach der Installation von L-N-K, " & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "in das Installations-Verzeichnis:  " & Lanroto.Verwaltung.ExecutableVerzeichnisname & "Daten\Demo\  kopiert werden." & System.Environment.NewLine & System.Environment.NewLine & _
			System.Environment.NewLine & "Sie finden die Offline-Präsentations-Datei auf der Internet-Seite http://" & strwwwlnkde & "/  bzw. auf der L-N-K CD." & System.Environment.NewLine & " ", strProgrammName & " / Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Function

		''' <summary>
		''' strZip is inserted as given. The text asks the user to unpack the file; nothing is
		''' unpacked here.
		''' </summary>
		Public Shared Function DemoZip(ByVal strZip As String) As DialogResult
			Return MessageBox.Show("Sie habe die Datei  " & strZip & "  in gepackter Form in das Installations-Verzeichnis kopiert." & System.Environment.NewLine & System.Environment.NewLine & _
			System.Environment.NewLine & "Entpacken Sie bitte diese Datei.", strProgrammName & " / Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Function
	End Class

	''' <summary>
	''' Dialogs for importing an Excel table, captioned with " / Import".
	''' </summary>
	Public Class ExcelAutomation

		''' <summary>
		''' Error icon. Returns OK so the caller can abort the import after the user closes the box.
		''' </summary>
		Public Shared Function TabellePruefen() As DialogResult
			Return MessageBox.Show("Die Import-Excel-Tabelle enthält falsche Überschtift." & System.Environment.NewLine & System.Environment.NewLine & _
			 System.Environment.NewLine & "Verwenden Sie für den Import die L-N-K Standard-Tabelle." & System.Environment.NewLine & " ", strProgrammName & " / Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Function

		''' <summary>
		''' Information notice that the end of the import data was reached. Returns OK.
		''' </summary>
		Public Shared Function DatenEnde() As DialogResult
			Return MessageBox.Show("Das Ende der Daten wurde erreicht." & System.Environment.NewLine & " ", strProgrammName & " / Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Function

	End Class
End Class
