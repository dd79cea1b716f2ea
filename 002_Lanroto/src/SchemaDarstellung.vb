Option Strict Off
Option Explicit On 
Imports System.Drawing

''' <summary>
''' Auslesen des Darstellungsschema: Farben beim Darstellen
''' </summary>
''' <remarks></remarks>
Public Class SchemaDarstellung
	''' <summary>
	''' Both arrays hold 42 entries (0 to 41) and are indexed by column number, so a scheme table
	''' with more than 42 columns makes lesen throw.
	''' </summary>
	Private Shared arrayDarstellungFarbeName(41) As String
	Private Shared arrayDarstellungColor(41) As Color
	''' <summary>
	''' Auslesen der Farbe des Darstellungsschema in Datenblatt Lehrerkalender.mdb (Tabelle Darstellungschema)
	''' basierend auf den Inhalt der Datenblatt und Datenfeldnamen, 
	''' "blassgelb","ws_schuelerliste_farbefussgeradezahl", "farbefreietage", "farbeknotenpunkte" u.ä
	''' </summary>
	''' <remarks>Inhalte der Datenblätter in dsLehrerkalender.mdb sind auf KleinbuchstabenGesetzt!!! arrayDarstellungFarbeName(...).ToLower_and_Trim</remarks>
	Public Shared Sub lesen()
		' Only the first row of the scheme table is read; any further rows are ignored.
		Dim drDarstelung() As DataRow
		Dim intNummer As Integer
		Dim strDarstellung As String = "Darstellungschema"
		Dim intFieldCount As Integer
		drDarstelung = dsLehrerkalender.Tables(strDarstellung).Select() 'alles lesen
		' On an empty table the arrays keep what they held before; before the first successful
		' read the names are Nothing and every colour is Color.Empty.
		If drDarstelung.Length = 0 Then
			Exit Sub
		End If
		'anzahl der Felder in Datenblatt ermitteln
		intFieldCount = dsLehrerkalender.Tables(strDarstellung).Columns.Count
		For intNummer = 0 To (dsLehrerkalender.Tables(strDarstellung).Columns.Count) - 1
			' Names are lower-cased but not trimmed; SchemaFarbe lower-cases its argument, so the
			' lookup ignores case but not spaces.
			arrayDarstellungFarbeName(intNummer) = dsLehrerkalender.Tables(strDarstellung).Columns(intNummer).ColumnName.ToLower
			If RaldeRix.DataRowNotNull(drDarstelung(0), arrayDarstellungFarbeName(intNummer), Nothing, Nothing, Nothing, Nothing) Then
				' The stored integer is an OLE colour with red in the low byte, so 255 gives pure
				' red.
				arrayDarstellungColor(intNummer) = System.Drawing.ColorTranslator.FromOle(CType(drDarstelung(0).Item(intNummer), Integer))
			Else
				' A null field gives white, so a missing scheme colour shows as a white cell.
				arrayDarstellungColor(intNummer) = System.Drawing.Color.White
			End If
		Next
	End Sub
	''' <summary>
	''' Zurückgeben der Farben des Darstellungsschema in Datenblatt Lehrerkalender.mdb (Tabelle Darstellungschema)
	''' </summary>
	''' <param name="strFarbeBezeichnung">Das dazugehörige Feld der Farbe</param>
	''' <remarks>Inhalte der Datenblätter in dsLehrerkalender.mdb sind auf Kleinbuchstaben beim Erzeugen gesetzt!!! arrayDarstellungFarbeName(...).ToLower_and_Trim</remarks>
	Public Shared Function SchemaFarbe(ByVal strFarbeBezeichnung As String) As System.Drawing.Color
		' An unknown name makes IndexOf return -1, and indexing the colour array with -1 throws
		' IndexOutOfRangeException.
		Return SchemaDarstellung.arrayDarstellungColor(System.Array.IndexOf(SchemaDarstellung.arrayDarstellungFarbeName, strFarbeBezeichnung.ToLower))
	End Function
	''' <summary>
	''' Zurückgeben der Farben des Darstellungsschema in Datenblatt Lehrerkalender.mdb (Tabelle Darstellungschema)
	''' </summary>
	''' <param name="intColorObject"></param>
	''' <remarks></remarks>
	Public Overloads Shared Function Farbe(ByVal intColorObject As Integer) As System.Drawing.Color
		' 16777215 is &HFFFFFF, the largest RGB value; anything above it becomes white. Negative
		' values still go to FromOle.
		If intColorObject > 16777215 Then 'maxWert= RGB(255,255,255)	
			Return System.Drawing.Color.White
		Else
			Return System.Drawing.ColorTranslator.FromOle(intColorObject)
		End If
	End Function
	''' <summary>
	''' Zurückgeben der Farben des Darstellungsschema in Datenblatt Lehrerkalender.mdb (Tabelle Darstellungschema)
	''' </summary>
	''' <param name="strColorObject"></param>
	''' <remarks></remarks>
	Public Overloads Shared Function Farbe(ByVal strColorObject As String) As System.Drawing.Color
		' A numeric string is an OLE colour value; any other text is a scheme field name.
		If RaldeRix.IsInteger(strColorObject) Then
			If CType(strColorObject, Integer) > 16777215 Then 'maxWert= RGB(255,255,255)
				Return System.Drawing.Color.White
			Else
				Return System.Drawing.ColorTranslator.FromOle(CType(strColorObject, Integer))
			End If
		Else
			' This name lookup throws if the field does not exist in the scheme.
			Return SchemaDarstellung.SchemaFarbe(strColorObject)
		End If
	End Function
	''' <summary>
	''' Überprüft, ob heute ein freier Tag ist oder nicht, und formatieren der ZellenFarben
	''' </summary>
	''' <param name="flgrC1FlexGrid">Name von FlexGrid Kontrolle das geändert werden sollte</param>
	''' <param name="intSelectRow">SelectedRow</param>
	''' <param name="intSelectCol">SelectedCol</param>
	''' <param name="intNewFontSize">Schriftgrösse, kann nicht sehr klein sein, weil es nicht lessbar ist</param>
	''' <param name="strNewFontName">die Schriftassart muss als Rechner font ein sein, deshalb keine sehr kleine Schriftgrösse</param>
	''' <param name="drawingFontStyle">zB. unterstrichen und Fetgrud-, Standard =drawing.FontStyle.Regular</param>
	''' <param name="strBackColor">Wenn ein Hintergrundfarbe gewünscht ist, dann nicht Auskommentieren!</param>
	''' <remarks></remarks>
	Public Overloads Shared Sub SetFlgrStyle(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal intSelectRow As Integer, ByVal intSelectCol As Integer, ByVal strSelectFreierTag As String, Optional ByVal intNewFontSize As Integer = 13, Optional ByVal strNewFontName As String = "Arial", Optional ByVal drawingFontStyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Bold, Optional ByVal strBackColor As String = "14480885") 'Graufarbe
		' With defaults this gives a 13 point bold Arial style whose background is the numeric
		' colour 14480885.
		Dim csStyleNew As C1.Win.C1FlexGrid.CellStyle
		Dim strBackColorObject As String
		' Day type plus "Farbe" names the foreground field, so "Krankheit" is looked up as
		' "krankheitfarbe".
		Dim strForeColor As String = strSelectFreierTag & "Farbe"
		'BackColor
		If RaldeRix.IsInteger(strBackColor) Then
			strBackColorObject = strBackColor
		Else
			strBackColorObject = strBackColor & "Farbe"
		End If
		' The style name is foreground name plus background text, so "Sonntag" with "none" gives
		' "SonntagFarbenone".
		csStyleNew = flgrC1FlexGrid.Styles.Add(strForeColor & strBackColor)
		' With "none" the background is left as the new style has it.
		If strBackColor <> "none" Then csStyleNew.BackColor = Farbe(strBackColorObject)
		csStyleNew.ForeColor = Farbe(strForeColor)
		csStyleNew.Font = New Font(strNewFontName, intNewFontSize, drawingFontStyle)
		' A negative column means intSelectRow is used as a column index and the whole column is
		' styled.
		If intSelectCol < 0 Then
			csStyleNew.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Groove
			csStyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
			flgrC1FlexGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Light
			flgrC1FlexGrid.Cols(intSelectRow).Style = csStyleNew
		ElseIf intSelectRow < 0 Then
			flgrC1FlexGrid.Rows(intSelectCol).Style = csStyleNew
		Else
			flgrC1FlexGrid.SetCellStyle(intSelectRow, intSelectCol, csStyleNew)
		End If
	End Sub
	''' <summary>
	''' Überprüft, ob heute ein freier Tag ist oder nicht, und formatieren der ZellenFarben
	''' </summary>
	''' <param name="flgrC1FlexGrid">Name von FlexGrid Kontrolle das geändert werden sollte</param>
	''' <param name="datCallDate">auflistung datum, für die Art des Tages feststellen zu können</param>
	''' <param name="intRow">Zeile</param>
	''' <param name="intCol">Spalte</param>
	''' <remarks></remarks>
	Public Overloads Shared Function SetFlgrStyleDate(ByVal flgrC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datCallDate As Date, ByVal intRow As Integer, ByVal intCol As Integer) As String
		Dim strFreieTag As String
		Dim strSelectFreierTag As String
		Dim intFontSize As Integer
		' Only the year plan uses 13 point; every other grid gets 8 point.
		If flgrC1FlexGrid.Name = "flgrJahresplan" Then
			intFontSize = 13
		Else
			intFontSize = 8
		End If
		If FreieTage.Vorhanden(datCallDate, strFreieTag) Then 'übergabe wert: strFreieTage wird im Funktion geändert!
			' The first match wins, so a text naming both Krankheit and Ferien is shown as
			' Krankheit. Without boolLanrotoStandard the first three types are skipped.
			If strFreieTag.IndexOf("Krankheit") >= 0 And boolLanrotoStandard Then
				SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "Krankheit", intFontSize)
				strSelectFreierTag = "Krankheit"
			ElseIf strFreieTag.IndexOf("Weiterbildung") >= 0 And boolLanrotoStandard Then
				SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "Weiterbildung", intFontSize)
				strSelectFreierTag = "Weiterbildung"
			ElseIf strFreieTag.IndexOf("Klassenfahrt") >= 0 And boolLanrotoStandard Then
				SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "Klassenfahrt", intFontSize)
				strSelectFreierTag = "Klassenfahrt"
			ElseIf strFreieTag.IndexOf("Feiertag") >= 0 Then
				SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "Feiertag", intFontSize)
				strSelectFreierTag = "Feiertag"
			ElseIf strFreieTag.IndexOf("Ferien") >= 0 Then
				SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "Ferien", intFontSize)
				strSelectFreierTag = "Ferien"
				If datCallDate.DayOfWeek = DayOfWeek.Sunday Then
					' This second call overwrites the Ferien style of the same cell, so Sundays in
					' holidays get a smaller, regular font on the grey background.
					SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "SonntagFerien", 8, "Microsoft Sans Serif", FontStyle.Regular, "14480885")
					strSelectFreierTag = "SonntagFerien"
				End If
			End If
		Else
			' Without a free day only Sundays are styled; other days keep their style and Nothing
			' is returned.
			Select Case datCallDate.DayOfWeek
				Case DayOfWeek.Sunday
					SetFlgrStyle(flgrC1FlexGrid, intRow, intCol, "Sonntag", 8, "Microsoft Sans Serif", FontStyle.Regular, "none")
					strSelectFreierTag = "Sonntag"
			End Select
		End If
		' Nothing also comes back for a free day whose text matches none of the types.
		Return strSelectFreierTag
	End Function
End Class
