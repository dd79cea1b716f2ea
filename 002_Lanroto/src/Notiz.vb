' Builds and fills a small notes grid that sits beside whichever main grid is active, and moves
' one student or grade remark between that grid and the in-memory DataSet. Zeigen drives the
' normal read path: it resets the grid with Initialisierung, fetches the remark with Lesen into
' row 1, then lets Teilen spread it over rows of at most 43 characters. Speichern reverses this by
' joining those rows back into a single Bemerkung value, so splitting and joining must stay free
' of separators. Lesen and Speichern pick their table and filter from the name of the list grid
' passed in, and both depend on the shared dsLehrerkalender and datAktuellertag.
Option Strict Off
Option Explicit On 

Imports C1.Win.C1FlexGrid


Public Class Notiz
	Public Shared Sub Initialisierung(ByVal flgrNotiz As C1FlexGrid, ByVal FlexGrid As C1FlexGrid)
		Dim intRow As Integer
		flgrNotiz.Clear()
		' Row 0 is the fixed header and rows 1 to 6 hold text, so a note can span at most six rows
		' of 43 characters, 258 in all, before Teilen drops the rest.
		flgrNotiz.Rows.Count = 7 'null gezählt!
		flgrNotiz.Rows(0).Height = 19
		For intRow = 1 To flgrNotiz.Rows.Count - 1
			flgrNotiz.Rows(intRow).Height = 16
			' The year plan's holiday list hides rows of this shared grid; the text rows show again.
			flgrNotiz.Rows(intRow).Visible = True
		Next
		'Sichbarkeit wenn zu wenig Text passt, Bezeichnung übernehmen aus dem Notizfenster beim Erstellen!
		If FlexGrid.Name.ToLower = "flgrJahresplan".ToLower Then
			' The grid name is compared in lower case, so a control named flgrjahresplan also
			' matches; the header and column layout of each branch replaces the seven-row text
			' layout set above.
			flgrNotiz.Rows.Count = 1
			flgrNotiz.Cols.Count = 3
			flgrNotiz.ScrollBars = ScrollBars.Horizontal
			flgrNotiz.Cols(0).Width = 156
			flgrNotiz.Cols(1).Width = 59
			flgrNotiz.Cols(2).Width = 59
			flgrNotiz(0, 0) = "Feiertag / Ferien"
			flgrNotiz(0, 1) = "von"
			flgrNotiz(0, 2) = "bis"
			FreieTage.NotizFerien(flgrNotiz)
			flgrNotiz.Visible = True
			flgrNotiz.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
		ElseIf FlexGrid.Name.ToLower = "flgrStundenplan".ToLower Then
			flgrNotiz.Visible = False
		ElseIf FlexGrid.Name.ToLower = "flgrNotenliste".ToLower Then
			flgrNotiz(0, 0) = "Notennotiz"
			flgrNotiz.Cols.Count = 1
			flgrNotiz.Cols(0).Width = 293
			flgrNotiz.Visible = True
			flgrNotiz.ScrollBars = ScrollBars.None
		ElseIf FlexGrid.Name.ToLower = "flgrSchuelerliste".ToLower Then
			flgrNotiz(0, 0) = "Schülernotiz"
			flgrNotiz.Cols.Count = 1
			flgrNotiz.Cols(0).Width = 293
			flgrNotiz.Visible = True
			flgrNotiz.ScrollBars = ScrollBars.None
		ElseIf FlexGrid.Name.ToLower = "flgrSchultag".ToLower Then
			flgrNotiz.Rows.Count = 1
			flgrNotiz.Cols.Count = 2
			flgrNotiz.ScrollBars = ScrollBars.Horizontal
			flgrNotiz.Cols(1).Width = 118
			' Column 0 takes what is left of 289 after column 1 and a 15-wide reserve: 289 - 118 -
			' 15 = 156.
			flgrNotiz.Cols(0).Width = 289 - flgrNotiz.Cols(1).Width - 15
			flgrNotiz(0, 0) = "Fach / Kurs"
			flgrNotiz(0, 1) = "(Doppel-) Std./ Halbjahr"
			Stunden.FachKurs(flgrNotiz)
			' With fewer than eight rows filled by Stunden.FachKurs, the 15-wide reserve goes back
			' to column 0, making it 171 wide.
			If flgrNotiz.Rows.Count < 8 Then
				flgrNotiz.Cols(0).Width += 15
			End If
			flgrNotiz.Visible = True
		End If
	End Sub
	''' <summary>
	''' Lesen des Datenfeld Notiz in den FlexGrid
	''' </summary>
	''' <param name="flgrNotiz">FlexGrid von Notiz</param>
	''' <remarks></remarks>
	Public Shared Function Lesen(ByVal flgrNotiz As C1FlexGrid, ByVal flgrNotizliste As C1FlexGrid, ByVal cbo2Klasse As ComboBox, ByVal cbo2Fach As ComboBox) As String
		Dim drNotiz() As DataRow
		Dim strSelect As String
		Dim strSelectTabelle As String
		Dim intSchueler As Integer = 0
		Dim strSchuelerKlasse As String
		Dim strSchuelerfach As String
		Dim intSchuelerDatum As Integer
		' Each guard returns Nothing, which Zeigen then writes into row 1, so a hidden or empty
		' list or an unset class or subject leaves the note area blank.
		If Not flgrNotizliste.Visible Then
			Return Nothing
		ElseIf flgrNotizliste.Rows.Count <= 1 Then
			Return Nothing
		ElseIf cbo2Klasse.Text = vbNullString Then
			Return Nothing
		ElseIf cbo2Fach.Text = vbNullString Or cbo2Klasse.Text = vbNullString Then
			Return Nothing
		Else
			' A student number of 0 is treated as no student selected.
			intSchueler = Stammdaten.Schuelernummer(flgrNotizliste)
			If intSchueler = 0 Then
				Return Nothing
			Else
				If flgrNotizliste.Name = "flgrNotenliste" Then
					strSchuelerKlasse = CType(cbo2Klasse.SelectedItem, String)
					strSchuelerfach = CType(cbo2Fach.SelectedItem, String)
					intSchuelerDatum = CType(flgrNotizliste(3, flgrNotizliste.Col), Integer)
					' Row 3 of the current column holds the grade number, and the date bounds
					' limit the match to the school year that contains datAktuellertag;
					' apostrophes are doubled so names stay valid inside the DataTable.Select
					' filter.
					strSelect = "schuelernummer='" & CType(intSchueler, String) & "' AND Klasse='" & Replace(strSchuelerKlasse, "'", "''") & "' AND Fach = '" & Replace(strSchuelerfach, "'", "''") & "' AND NotenNr='" & CType(intSchuelerDatum, String) & "' AND Datum >= '" & CType(Schuljahr.Begin(datAktuellertag), String) & "' AND Datum <= '" & CType(Schuljahr.Ende(datAktuellertag), String) & "'"
					strSelectTabelle = "NotenDaten"
				ElseIf flgrNotizliste.Name = "flgrSchuelerliste" Then
					strSelect = "schuelernummer=" & CType(intSchueler, String)
					strSelectTabelle = "SchuelerDaten"
				End If
				drNotiz = dsLehrerkalender.Tables(strSelectTabelle).Select(strSelect)
				' A remark is shown only when exactly one row matches; no row or several rows both
				' give Nothing, and so does a null Bemerkung.
				If drNotiz.Length <= 0 Then
					Return Nothing
				ElseIf drNotiz.Length = 1 Then
					If RaldeRix.DataRowNotNull(drNotiz(0), "Bemerkung", Nothing, Nothing, Nothing, Nothing) Then
						Return CType(drNotiz(0).Item("Bemerkung"), String)
					Else
						Return Nothing
					End If
				Else
					Return Nothing
				End If
			End If
		End If
	End Function
	''' <summary>
	''' Speichern das Datenfeld Notiz aus dem FlexGrid
	''' </summary>
	''' <param name="flgrNotiz">FlexGrid von Notizen</param>
	''' <remarks></remarks>
	Public Shared Function Speichern(ByVal flgrNotiz As C1FlexGrid, ByVal flgrNotizliste As C1FlexGrid, ByVal cbo2Klasse As ComboBox, ByVal cbo2Fach As ComboBox) As String
		Dim drNotiz() As DataRow
		Dim strSelect As String
		Dim strSelectTabelle As String
		Dim intSchueler As Integer = 0
		Dim strSchuelerfach As String
		Dim strSchuelerKlasse As String
		Dim intSchuelerDatum As Integer
		Dim intRow As Integer
		Dim strNotiz As String
		If Not flgrNotizliste.Visible Then 'muss signaliert werden, dass Text eingegeben ist!
			Return Nothing
		ElseIf flgrNotizliste.Rows.Count <= 1 Then
			Return Nothing
		ElseIf flgrNotizliste.Row > flgrNotizliste.Rows.Count - 1 Then
			Return Nothing
		ElseIf flgrNotizliste.Row <= 0 Then
			Return Nothing
		ElseIf cbo2Fach.Text = vbNullString Or cbo2Klasse.Text = vbNullString Then
			Return Nothing
		ElseIf CType(flgrNotizliste.Item(flgrNotizliste.Row, flgrNotizliste.Col), String) = vbNullString Then
			Return Nothing
		Else
			intSchueler = Stammdaten.Schuelernummer(flgrNotizliste)
			If intSchueler = 0 Then
				Return Nothing
			Else
				If flgrNotizliste.Name = "flgrNotenliste" Then
					strSchuelerKlasse = CType(cbo2Klasse.SelectedItem, String)
					strSchuelerfach = CType(cbo2Fach.SelectedItem, String)
					intSchuelerDatum = CType(flgrNotizliste.Item(3, flgrNotizliste.Col), Integer)
					' Unlike Lesen, this filter also requires Note to equal the text of the
					' current cell, so a remark is written only to the grade row that is shown.
					strSelect = "schuelernummer=" & CType(intSchueler, String) & " AND Klasse='" & Replace(strSchuelerKlasse, "'", "''") & "' AND Fach = '" & Replace(strSchuelerfach, "'", "''") & "' AND Datum >= '" & CType(Schuljahr.Begin(datAktuellertag), String) & "' AND Datum <= '" & CType(Schuljahr.Ende(datAktuellertag), String) & "' AND NotenNr=" & CType(intSchuelerDatum, String) & " AND Note='" & Replace(CType(flgrNotizliste.Item(flgrNotizliste.Row, flgrNotizliste.Col), String), "'", "''") & "'"
					strSelectTabelle = "NotenDaten"
				ElseIf flgrNotizliste.Name = "flgrSchuelerliste" Then
					strSelect = "schuelernummer=" & CType(intSchueler, String)
					strSelectTabelle = "SchuelerDaten"
				End If
				drNotiz = dsLehrerkalender.Tables(strSelectTabelle).Select(strSelect)
				If drNotiz.Length <= 0 Then
					Return Nothing
				ElseIf drNotiz.Length = 1 Then
					' Rows are joined with no separator, which exactly undoes the 43-character
					' split in Teilen; only the DataRow in dsLehrerkalender is changed here.
					For intRow = 1 To flgrNotiz.Rows.Count - 1
						strNotiz &= CType(flgrNotiz.Item(intRow, 0), String)
					Next
					drNotiz(0).Item("Bemerkung") = strNotiz
				Else
					Return Nothing
				End If
			End If
		End If
	End Function
	''' <summary>
	''' Bei Notizen mit mehr als 43 Zeichen wird ein Umbruch gemacht!:-) Nicht doppelt Wörter oder Satz Text!
	''' </summary>
	''' <param name="flgrNotiz">Cols Type FlexGrid</param>
	''' <remarks></remarks>
	Public Overloads Shared Sub Teilen(ByVal flgrNotiz As C1FlexGrid, ByVal flgrNotenliste As C1FlexGrid)
		Dim strNotiz As String
		Dim intNameArray As Integer
		Dim blnOnceteilen As Boolean
		Dim intScanConstante As Integer
		If flgrNotenliste.Visible Then 'wenn Notenliste Fenster ist offen
			' Both is not possible Because it is create inmitten with CallEvent
			'Die Notiz wird aber erst mit dem Callevent "RowcolChange" ausgelesen, wie im EinleseFenster(Call EinlesenNote())
			'Verlassen des Fenster Bei Button Speichern!
			If CType(flgrNotiz.Item(1, 0), String) IsNot Nothing Then
				'Notizen größer als 43 Zeichen werden auf mehrere Zeilen verteilt
				For intNameArray = 1 To flgrNotiz.Rows.Count - 1
					' All text rows are first joined into one string, so text edited in any row is
					' split again from the start.
					strNotiz &= CType(flgrNotiz.Item(intNameArray, 0), String)
				Next
				' Example with 100 characters: row 1 gets 0 to 42, row 2 gets 43 to 85, and since
				' 86 + 43 > 100 row 3 gets the last 14; the flag then clears rows 4 to 6. An exact
				' multiple such as 86 leaves row 3 as an empty string.
				If strNotiz.Length > 43 Then
					For intNameArray = 1 To flgrNotiz.Rows.Count - 1
						If blnOnceteilen Then
							flgrNotiz.Item(intNameArray, 0) = vbNullString
						ElseIf (intScanConstante + 43) > strNotiz.Length Then
							flgrNotiz.Item(intNameArray, 0) = strNotiz.Substring(intScanConstante, strNotiz.Length - intScanConstante)
							blnOnceteilen = True
						Else
							flgrNotiz.Item(intNameArray, 0) = strNotiz.Substring(intScanConstante, 43)
							intScanConstante += 43
						End If
					Next
				Else
					' A note of 43 characters or fewer fits in row 1; the rows it was joined from are emptied.
					intNameArray = 1
					flgrNotiz.Item(intNameArray, 0) = strNotiz
					flgrNotiz.Clear(ClearFlags.Content, 2, 0, flgrNotiz.Rows.Count - 1, 0)
				End If
			Else
				' With row 1 empty, only the cell being edited is cut to 43 characters, and only
				' when the grid has a current cell.
				If flgrNotiz.Row < 0 Or flgrNotiz.Col < 0 Then Exit Sub
				If CType(flgrNotiz.Item(flgrNotiz.Row, flgrNotiz.Col), String) IsNot Nothing Then
					If CType(flgrNotiz.Item(flgrNotiz.Row, flgrNotiz.Col), String).Length > 43 Then
						flgrNotiz.Item(flgrNotiz.Row, flgrNotiz.Col) = CType(flgrNotiz.Item(flgrNotiz.Row, flgrNotiz.Col), String).Substring(0, 43)
					End If
				End If
			End If
		End If

	End Sub
	Public Overloads Shared Sub Zeigen(ByVal flgrNotiz As C1FlexGrid, ByVal flgrSchuelerliste As C1FlexGrid, ByVal cbo2Klasse As ComboBox, ByVal cbo2Fach As ComboBox)
		' Initialisierung resets the row count to seven before Lesen writes the whole remark into
		' row 1, so Teilen always has all six text rows available for the split.
		flgrNotiz.Clear(ClearFlags.All, 1, 0, flgrNotiz.Rows.Count - 1, 0)
		Initialisierung(flgrNotiz, flgrSchuelerliste)
		flgrNotiz.Item(1, 0) = Lesen(flgrNotiz, flgrSchuelerliste, cbo2Klasse, cbo2Fach)
		Teilen(flgrNotiz, flgrSchuelerliste)
		flgrNotiz.Styles.Normal.TextAlign = TextAlignEnum.LeftCenter
	End Sub
	''' <summary>
	''' Verkleinern das FlexGrid und EditBox von Notenlistenfenster
	''' </summary>
	''' <param name="lblStabTag">Überschrift von der Monatsliste</param>
	''' <param name="fraNotiz">EditBox Notitz</param>
	''' <param name="flgrNotiz"></param>
	''' <remarks></remarks>
	Public Overloads Shared Sub Pushed(ByVal lblStabTag As Label, ByVal fraNotiz As GroupBox, ByVal flgrNotiz As C1.Win.C1FlexGrid.C1FlexGrid, ByVal ToolBarButtonNotizPushed As Boolean)
		' While the toolbar button is pressed, the header row grows to 115 and the group box and
		' label are hidden; releasing it restores the height of 19 set by Initialisierung.
		If ToolBarButtonNotizPushed Then
			flgrNotiz.Rows(0).Height = 115
			fraNotiz.Visible = False
			lblStabTag.Visible = False
		Else
			flgrNotiz.Rows(0).Height = 19
			fraNotiz.Visible = True
			lblStabTag.Visible = True
		End If
	End Sub
End Class
