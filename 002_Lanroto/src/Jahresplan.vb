' Draws a twelve-month calendar into a C1FlexGrid and records free days as flag columns
' (Krankheit, Weiterbildung, Klassenfahrt) in the FreieTage table of dsLehrerkalender. Each grid
' row is one month, and hidden column 39 holds that month's first day; row 0's column 39 holds the
' month before row 1. Day numbers sit in columns 1 to 37, shifted so each column keeps one weekday
' down all rows. frmLoad prepares the form and calls GridFuellen, which either rebuilds the
' calendar or only moves the current cell; GridFuellenThread does the same on a grid and arguments
' stored beforehand by GridFuellenThreadIni. The selection routines turn cells into dates through
' Verwaltung.Datum, set or clear a flag per date and restyle the cells, and
' FreieLehrerTageSaetzeLoeschen later deletes rows whose flags are all zero.
Option Explicit On 

Imports C1.Win.C1FlexGrid

Public Class Jahresplan

    ''' <summary>
    ''' Sets up both grids in order: labels and text boxes first, then the day grid for the shared
    ''' datAktuellertag, then the year plan for the school year containing datAktuellertag.
    ''' DatumRahmen.Rahmen runs only after GridFuellen has set the current cell and passed every
    ''' shown date through DatumRahmen.RowColPut. The lesson texts and highlight are read from
    ''' flgrSchultag after its own fill, so that fill must come first.
    ''' </summary>
    Public Shared Sub frmLoad(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal intSelectR1 As Integer, _
    ByVal intSelectC1 As Integer, _
    ByRef imgOben As PictureBox, _
    ByRef imgLinks As PictureBox, _
    ByRef imgRechts As PictureBox, _
    ByRef imgUnten As PictureBox, _
    ByVal lblHeuteBack As Label, _
    ByVal Vorhaben As TextBox, _
    ByVal Durchgefuehrt As TextBox, _
    ByVal Plan As TextBox, _
    ByVal Bemerkung As TextBox, _
    ByVal HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox, _
    ByVal lblHeute As Label, _
    ByVal cbo2Klasse As ComboBox, _
    ByVal cbo2Fach As ComboBox, _
    ByRef datAktuellertagSchulwoche As Date, _
    ByVal lblVorhaben As Label, _
    ByVal lblDurchgefuehrt As Label, _
    ByVal lblPlan As Label, _
    ByVal lblBemerkungen As Label, _
    ByVal cmdUebernahme As Button, _
    ByVal fraStundeninhalte As GroupBox)

        Call Initialisierung(flgrJahresplan, lblHeute, Vorhaben, Durchgefuehrt, Plan, Bemerkung, lblVorhaben, lblDurchgefuehrt, lblPlan, lblBemerkungen, cmdUebernahme, fraStundeninhalte)
        Call Schultag.Initialisierung(flgrSchultag)
        Call Schultag.GridFuellen(datAktuellertag)
        Call Jahresplan.GridFuellen(flgrJahresplan, Schuljahr.Begin(datAktuellertag))
        Call DatumRahmen.Rahmen(imgLinks, imgOben, imgRechts, imgUnten, lblHeuteBack, DatumRahmen.RowColGet(flgrJahresplan, 0, 0), "flgrJahresplan")
        Call Stunden.StundenInhalte.StundenInhalteTxt(flgrSchultag, Vorhaben, Durchgefuehrt, Plan, Bemerkung, HyperLink4)
        Call Stunden.flgrHighlight(flgrSchultag, flgrSchultag.GetCellStyle(flgrSchultag.Row, flgrSchultag.Col).BackColor, False)
        intAktuelleStundeAlsRowCol = 0
        Call Stunden.Zelle.CboBoxFuellen(cbo2Fach)
        Call Stunden.Zelle.CboBoxFuellen(cbo2Klasse)

    End Sub

    Public Shared Sub Initialisierung(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal lblHeute As Label, _
    ByVal Vorhaben As TextBox, _
    ByVal Durchgefuehrt As TextBox, _
    ByVal Plan As TextBox, _
    ByVal Bemerkung As TextBox, _
    ByVal lblVorhaben As Label, _
    ByVal lblDurchgefuehrt As Label, _
    ByVal lblPlan As Label, _
    ByVal lblBemerkungen As Label, _
    ByVal cmdUebernahme As Button, _
    ByVal fraStundeninhalte As GroupBox)

        Call DatumRahmen.RahmenHeute(lblHeute)
        Call Stunden.StundenInhalte.Anzeigen(Vorhaben, Durchgefuehrt, Plan, Bemerkung, lblVorhaben, lblDurchgefuehrt, lblPlan, lblBemerkungen, cmdUebernahme, fraStundeninhalte)

    End Sub


    ''' <summary>
    ''' Fixes the layout the fill routines rely on: row 0 for weekday names, rows 1 to 12 for
    ''' months, column 0 for month names, columns 1 to 37 for days and column 38 for the year.
    ''' Thirty-seven day columns fit the widest case, a 31-day month starting six weekdays after row
    ''' 1's first weekday (6 + 31 = 37).
    ''' </summary>
    Public Shared Sub IniC1FlexGrid(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim intRow As Integer

        With flgrJahresplan
            .Rows(0).Height = 33
            For intRow = 1 To 12
                .Rows(intRow).Height = 24
            Next
            .Cols(0).Width = 36
            .Cols(38).Width = 37
            .Cols(39).Visible = False
            For intRow = 1 To 37
                .Cols(intRow).Width = 24
            Next
        End With

    End Sub


    ''' <summary>
    ''' GridFuellenThread takes no arguments and reads these three fields instead, so
    ''' GridFuellenThreadIni has to run first; a second Ini call before the thread reads them
    ''' replaces the values.
    ''' </summary>
    Private Shared _FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Private Shared _datScroll As Date
    Private Shared _boolMonatBlaettern As Boolean

    Public Shared Sub GridFuellenThreadIni(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datScroll As Date, Optional ByVal boolMonatBlaettern As Boolean = False)
        _FlexGrid = flgrJahresplan
        _datScroll = datScroll
        _boolMonatBlaettern = boolMonatBlaettern
    End Sub

    ''' <summary>
    ''' This works on the grid stored by GridFuellenThreadIni. Unlike GridFuellen it does not reset
    ''' sizes and does not mark notes, and it applies the year-plan styles only to a grid named
    ''' flgrJahresplan. It clears boolLanrotoStandardChange before the rebuild.
    ''' </summary>
    Public Shared Sub GridFuellenThread()
        Dim intWochentagNrMax As Integer
        Dim datBuffer As Date
        Dim intRow As Integer
        Dim intColumn As Integer
        Dim intFirstWeekday As Integer
        Dim intDay As Integer
        Dim intSpacer As Integer
        Dim intSpacerMin As Integer
        Dim intSpacerMax As Integer
        Dim intMonthMaxDay As Integer
        Dim intNowColmn As Integer
        Dim intNowRow As Integer

        With _FlexGrid
            Dim datScroll As Date = _datScroll
            Dim boolMonatBlaettern As Boolean = _boolMonatBlaettern
            Dim boolNow As Boolean = True
            ' The empty If branch keeps a forced rebuild. Otherwise a rebuild is forced when
            ' datScroll lies in a different school year than the one shown, since row 0's stored
            ' month plus one is row 1's month.
            If boolMonatBlaettern = True Then
            ElseIf Schuljahr.Begin(datScroll) <> Schuljahr.Begin(CDate(.GetData(0, 39)).AddMonths(1)) Then
                boolMonatBlaettern = True
            End If
            ' Unlike GridFuellen, a set boolLanrotoStandardChange here leads to a full Clear and
            ' rebuild rather than a day-cell rewrite.
            If boolMonatBlaettern = True Or boolLanrotoStandardChange = True Then
                boolLanrotoStandardChange = False
                .Clear()
                .SetData(0, 39, datScroll.AddMonths(0).AddDays(-datScroll.Day + 1))  'Date Anfang
                .SetData(0, 39, CDate(.GetData(0, 39)).AddMonths(-1)) 'Zurück an den Beginn des Schuljahrs
                For intRow = 1 To 12
                    .SetData(intRow, 39, CDate(.GetData(intRow - 1, 39)).AddMonths(1))
                    .SetData(intRow, 0, CDate(.GetData(intRow, 39)).ToString("MMM"))
                    .SetData(intRow, 38, CDate(.GetData(intRow, 39)).ToString("yyy"))
                    If .Name = "flgrJahresplan" Then SchemaDarstellung.SetFlgrStyle(_FlexGrid, intRow, 38, "FixedRight", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")
                    If CDate(.GetData(intRow, 39)).Month = 1 Then .Rows.Frozen = intRow - 1
                    intWochentagNrMax = CInt(CDate(.GetData(intRow, 39)).DayOfWeek)       'Wochentag (Start der Zeile)
                    ' Column placement, padding and cursor choice follow the same rules as in
                    ' GridFuellen, so day 1 of row 1 lands in column 1.
                    intFirstWeekday = CInt(CDate(.GetData(1, 39)).DayOfWeek) - 1     'Der Wochentag des 1. Monatstags
                    intSpacer = 0
                    intSpacerMax = 0
                    intMonthMaxDay = CDate(.GetData(intRow, 39)).AddMonths(1).AddDays(-1).Day
                    For intDay = 1 To intMonthMaxDay
                        If intDay = 1 And intDay + intWochentagNrMax - 1 - intFirstWeekday < 1 Then intSpacer = intSpacer + 7
                        intColumn = intDay + intWochentagNrMax - 1 - intFirstWeekday + intSpacer
                        If intDay = 1 Then intSpacerMin = intColumn - 1
                        datBuffer = CDate(.GetData(intRow, 39)).AddMonths(0).AddDays(intDay - 1)  'Das Datum
                        If intRow = 1 Or intSpacerMax < intColumn Then
                            .SetData(0, intColumn, datBuffer.ToString("ddd"))
                            If datBuffer.DayOfWeek = DayOfWeek.Sunday Then SchemaDarstellung.SetFlgrStyle(_FlexGrid, 0, intColumn, "SonntagFixed", 8, "Microsoft Sans Serif", FontStyle.Regular, "none")
                        End If
                        If intRow = 1 Or intSpacerMax < intColumn Then intSpacerMax = intColumn
                        .SetData(intRow, intColumn, intDay)
                        If .Name = "flgrJahresplan" Then SchemaDarstellung.SetFlgrStyleDate(_FlexGrid, datBuffer, intRow, intColumn)
                        If datBuffer = datAktuellertag Then
                            intNowColmn = intColumn
                            intNowRow = intRow
                            boolNow = False
                        End If
                        If datBuffer = datHeute And boolNow = True Then
                            intNowColmn = intColumn
                            intNowRow = intRow
                        End If
                        If datBuffer = datScroll And boolNow = True Then
                            intNowColmn = intColumn
                            intNowRow = intRow
                        End If
                        Call DatumRahmen.RowColPut(_FlexGrid, datBuffer, intRow, intColumn, 0, 0)
                    Next
                    If .Name = "flgrJahresplan" Then
                        For intColumn = 1 To intSpacerMin
                            SchemaDarstellung.SetFlgrStyle(_FlexGrid, intRow, intColumn, "JahresplanBack", 13, "Arial", FontStyle.Bold, "JahresplanBack")
                        Next
                        For intColumn = intSpacerMax + 1 To 37
                            SchemaDarstellung.SetFlgrStyle(_FlexGrid, intRow, intColumn, "JahresplanBack", 13, "Arial", FontStyle.Bold, "JahresplanBack")
                        Next
                    End If
                Next
            Else
                ' Without a rebuild, only the current cell moves to datAktuellertag on the
                ' existing grid.
                For intRow = 1 To 12
                    If CDate(.GetData(intRow, 39)).Month = datAktuellertag.Month Then
                        intNowRow = intRow
                        Exit For
                    End If
                Next
                For intColumn = 1 To 38
                    If CInt(.GetData(intNowRow, intColumn)) = datAktuellertag.Day Then
                        intNowColmn = intColumn
                        Exit For
                    End If
                Next
            End If
            If intNowRow <> 0 And intNowColmn <> 0 Then
                _FlexGrid.Row = intNowRow
                _FlexGrid.Col = intNowColmn
            Else
                _FlexGrid.Row = 0
                _FlexGrid.Col = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills flgrJahresplan with twelve months starting at datScroll's month and puts the current
    ''' cell on a date. There are three paths: a full rebuild when the school year changes or
    ''' boolMonatBlaettern is passed as True; a rewrite of the day cells when only
    ''' boolLanrotoStandardChange is set; otherwise only a cursor move to datAktuellertag.
    ''' </summary>
    Public Shared Sub GridFuellen(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal datScroll As Date, Optional ByVal boolMonatBlaettern As Boolean = False)
        Dim boolNow As Boolean = True

        Dim strReihenfolge As String
        Dim intWochentagNrMax As Integer
        Dim datBuffer As Date
        Dim intRow As Integer
        Dim intColumn As Integer
        Dim intFirstWeekday As Integer
        Dim intDay As Integer
        Dim intSpacer As Integer
        Dim intSpacerMin As Integer
        Dim intSpacerMax As Integer
        Dim intMonthMaxDay As Integer
        Dim intNowColmn As Integer
        Dim intNowRow As Integer

        Dim dat As Date = Schuljahr.Begin(datScroll)
        dat = Schuljahr.Begin(CDate(flgrJahresplan.GetData(0, 39)).AddMonths(1))
        If boolMonatBlaettern = True Then
        ElseIf Schuljahr.Begin(datScroll) <> Schuljahr.Begin(CDate(flgrJahresplan.GetData(0, 39)).AddMonths(1)) Then
            boolMonatBlaettern = True
        End If
        ' When only boolLanrotoStandardChange is set, the grid is not cleared. Month names, years,
        ' headers and the padding shading stay as they are, and only the day cells and their
        ' styles are rewritten. The flag is reset at the end so the next call can take the
        ' cursor-only path.
        If boolMonatBlaettern = True Or boolLanrotoStandardChange = True Then
            If boolLanrotoStandardChange = False Or boolMonatBlaettern = True Then
                flgrJahresplan.Clear()
                ' The sizes are applied again after Clear, and the fixed column positions used
                ' below depend on them.
                Call IniC1FlexGrid(flgrJahresplan)
                ' For a datScroll on the 15th of month M, row 0's column 39 first gets the 1st of
                ' M and then the 1st of M−1. The row loop adds one month per row, so row 1 becomes
                ' month M and row 12 month M+11.
                flgrJahresplan.SetData(0, 39, datScroll.AddMonths(0).AddDays(-datScroll.Day + 1))  'Date Anfang
                flgrJahresplan.SetData(0, 39, CDate(flgrJahresplan.GetData(0, 39)).AddMonths(-1)) 'Zurück an den Beginn des Schuljahrs
            End If
            For intRow = 1 To 12
                If boolLanrotoStandardChange = False Or boolMonatBlaettern = True Then
                    flgrJahresplan.SetData(intRow, 39, CDate(flgrJahresplan.GetData(intRow - 1, 39)).AddMonths(1))
                    flgrJahresplan.SetData(intRow, 0, CDate(flgrJahresplan.GetData(intRow, 39)).ToString("MMM"))
                    ' The format "yyy" pads to at least three digits, so current years show all
                    ' four digits.
                    flgrJahresplan.SetData(intRow, 38, CDate(flgrJahresplan.GetData(intRow, 39)).ToString("yyy"))
                    SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, 38, "FixedRight", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")
                    ' Rows.Frozen counts non-fixed rows kept from scrolling, so the months before
                    ' January stay in view. Example: with row 1 as month 8, January falls in row 6
                    ' and five rows are frozen.
                    If CDate(flgrJahresplan.GetData(intRow, 39)).Month = 1 Then flgrJahresplan.Rows.Frozen = intRow - 1
                End If
                ' DayOfWeek counts Sunday as 0. intFirstWeekday is one less than row 1's first
                ' weekday, so day 1 of row 1 always lands in column 1.
                intWochentagNrMax = CInt(CDate(flgrJahresplan.GetData(intRow, 39)).DayOfWeek)       'Wochentag (Start der Zeile)
                intFirstWeekday = CInt(CDate(flgrJahresplan.GetData(1, 39)).DayOfWeek) - 1     'Der Wochentag des 1. Monatstags
                intSpacer = 0
                intSpacerMax = 0
                intMonthMaxDay = CDate(flgrJahresplan.GetData(intRow, 39)).AddMonths(1).AddDays(-1).Day
                For intDay = 1 To intMonthMaxDay
                    ' Example: row 1 starts on a Wednesday (3, so intFirstWeekday is 2). A month
                    ' starting on Monday (1) gives 1 + 1 − 1 − 2 = −1, which is below 1, so the
                    ' whole row shifts by 7 to column 6. That column is the Monday in row 1's
                    ' Wednesday-based run. A month starting on Friday gives column 3 directly.
                    If intDay = 1 And intDay + intWochentagNrMax - 1 - intFirstWeekday < 1 Then intSpacer = intSpacer + 7
                    intColumn = intDay + intWochentagNrMax - 1 - intFirstWeekday + intSpacer
                    ' The columns before day 1 are padding, and their count is shaded after the
                    ' day loop.
                    If intDay = 1 Then intSpacerMin = intColumn - 1
                    datBuffer = CDate(flgrJahresplan.GetData(intRow, 39)).AddMonths(0).AddDays(intDay - 1)  'Das Datum
                    If boolLanrotoStandardChange = False Or boolMonatBlaettern = True Then
                        ' intSpacerMax is reset per row and columns grow with each day, so every
                        ' day writes its weekday into row 0. The alignment makes all rows agree on
                        ' the name, and intSpacerMax ends as the last day's column, where the
                        ' trailing padding starts.
                        If intRow = 1 Or intSpacerMax < intColumn Then
                            flgrJahresplan.SetData(0, intColumn, datBuffer.ToString("ddd"))
                            If datBuffer.DayOfWeek = DayOfWeek.Sunday Then SchemaDarstellung.SetFlgrStyle(flgrJahresplan, 0, intColumn, "SonntagFixed", 8, "Microsoft Sans Serif", FontStyle.Regular, "none")
                        End If
                        If intRow = 1 Or intSpacerMax < intColumn Then intSpacerMax = intColumn
                    End If
                    flgrJahresplan.SetData(intRow, intColumn, intDay)
                    ' SetFlgrStyleDate returns a style name, which is used as the base when the
                    ' date has a note. In VB, comparing a String with Nothing is also true for an
                    ' empty string, so both cases fall back to JahresplanBack.
                    strReihenfolge = SchemaDarstellung.SetFlgrStyleDate(flgrJahresplan, datBuffer, intRow, intColumn)
                    If Stunden.accessNotiz(datBuffer) = True Then 'Notizen vorhanden:
                        If strReihenfolge = Nothing Then
                            SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, intColumn, "JahresplanBack", 13, "Arial", FontStyle.Bold, "Notiz")
                        Else
                            SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, intColumn, strReihenfolge, 13, "Arial", FontStyle.Bold, "Notiz")
                        End If
                    End If
                    ' Cursor priority: datAktuellertag wins whenever it lies in the twelve months,
                    ' because it overwrites earlier matches and clearing boolNow blocks later
                    ' ones. Otherwise the later of datHeute and datScroll in the grid wins. The
                    ' comparison uses the full Date value, so a time part prevents a match.
                    If datBuffer = datAktuellertag Then
                        intNowColmn = intColumn
                        intNowRow = intRow
                        boolNow = False
                    End If
                    If datBuffer = datHeute And boolNow = True Then
                        intNowColmn = intColumn
                        intNowRow = intRow
                    End If
                    If datBuffer = datScroll And boolNow = True Then
                        intNowColmn = intColumn
                        intNowRow = intRow
                    End If
                    ' Every drawn date's row and column are passed to DatumRahmen.RowColPut, on
                    ' the partial path as well.
                    Call DatumRahmen.RowColPut(flgrJahresplan, datBuffer, intRow, intColumn, 0, 0)
                Next
                ' Padding is shaded only on a full rebuild, because the partial path leaves
                ' intSpacerMax at 0.
                If boolLanrotoStandardChange = False Or boolMonatBlaettern = True Then
                    For intColumn = 1 To intSpacerMin
                        SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, intColumn, "JahresplanBack", 13, "Arial", FontStyle.Bold, "JahresplanBack")
                    Next
                    For intColumn = intSpacerMax + 1 To 37
                        SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, intColumn, "JahresplanBack", 13, "Arial", FontStyle.Bold, "JahresplanBack")
                    Next
                End If
            Next
            boolLanrotoStandardChange = False
        Else    'if Lanroto-Tagesbewegungen
            ' The row is found by month alone, which is unique because the twelve rows hold twelve
            ' consecutive months.
            For intRow = 1 To 12   'Row Markieren
                If CDate(flgrJahresplan.GetData(intRow, 39)).Month = datAktuellertag.Month Then
                    intNowRow = intRow
                    Exit For
                End If
            Next
            ' Column 38 holds the year text and empty cells convert to 0, so neither can equal a
            ' day from 1 to 31.
            For intColumn = 1 To 38    'Column Markieren
                If CType(flgrJahresplan.GetData(intNowRow, intColumn), Integer) = datAktuellertag.Day Then
                    intNowColmn = intColumn
                    Exit For
                End If
            Next
        End If
        ' If no date matched, the current cell falls back to the fixed top-left corner.
        If intNowRow <> 0 And intNowColmn <> 0 Then
            flgrJahresplan.Row = intNowRow
            flgrJahresplan.Col = intNowColmn
        Else
            flgrJahresplan.Row = 0
            flgrJahresplan.Col = 0
        End If

        ' The corner style is applied again after every path, including the cursor-only one.
        SchemaDarstellung.SetFlgrStyle(flgrJahresplan, 0, 0, "FixedRightBack", 8, "Microsoft Sans Serif", FontStyle.Regular, "FixedRightBack")

    End Sub


    ''' <summary>
    ''' Sets the flag column named by strSelectFreieTag to 1 for the date. An existing row keeps its
    ''' other flags, so one date can carry several. A new row starts with all three flags at 0
    ''' before the chosen one is set.
    ''' </summary>
    Public Shared Sub JgSelectDatumSpeichern(ByVal datSelectDatum As Date, ByVal strSelectFreieTag As String)


        Dim strWhereZeilenwahl As String     'Erforderlich: Zuweisung der select - AnweisungStringBuilder
        Dim rowAnzahlZeilen() As DataRow     'Erforderlich: Anzahl zuruckgegebener Zeilen der select - Anweisung
        Dim rowUeberschriftZeile As DataRow

        ' The date is wrapped in # because DataTable.Select expects date literals in that form.
        strWhereZeilenwahl = "Datum=" & datSelectDatum.ToString("#M/d/yy#")
        rowAnzahlZeilen = dsLehrerkalender.Tables("FreieTage").Select(strWhereZeilenwahl)
        ' When several rows match the date, only the first one is updated.
        If rowAnzahlZeilen.Length > 0 Then
            rowAnzahlZeilen(0).Item(strSelectFreieTag) = 1
        Else
            rowUeberschriftZeile = dsLehrerkalender.Tables("FreieTage").NewRow
            rowUeberschriftZeile.Item("Datum") = Date.Parse(datSelectDatum.ToString)
            rowUeberschriftZeile.Item("Krankheit") = 0
            rowUeberschriftZeile.Item("Weiterbildung") = 0
            rowUeberschriftZeile.Item("Klassenfahrt") = 0
            rowUeberschriftZeile.Item(strSelectFreieTag) = 1
            dsLehrerkalender.Tables("FreieTage").Rows.Add(rowUeberschriftZeile)
        End If

    End Sub


    ''' <summary>
    ''' Clears one flag of a recorded free day and returns True, or returns False when
    ''' FreieTage.LehrerFreieTage reports none for the date. The three checks run in order and the
    ''' last True one wins. A date with several flags therefore loses Klassenfahrt first, then
    ''' Weiterbildung, then Krankheit on later calls. The row itself stays until
    ''' FreieLehrerTageSaetzeLoeschen removes rows left all zero.
    ''' </summary>
    Public Shared Function JgSelectDatumLoeschen(ByVal datSelectDatum As Date) As Boolean
        Dim strFreierTag As String

        If FreieTage.LehrerFreieTage(datSelectDatum) Then
            If FreieTage.LehrerFreierTagAbfrage(datSelectDatum, "Krankheit") = True Then strFreierTag = "Krankheit"
            If FreieTage.LehrerFreierTagAbfrage(datSelectDatum, "Weiterbildung") = True Then strFreierTag = "Weiterbildung"
            If FreieTage.LehrerFreierTagAbfrage(datSelectDatum, "Klassenfahrt") = True Then strFreierTag = "Klassenfahrt"

            Dim strWhereZeilenwahl As String = "Datum=" & datSelectDatum.ToString("#M/d/yy#")
            Dim rowAnzahlZeilen() As DataRow = dsLehrerkalender.Tables("FreieTage").Select(strWhereZeilenwahl)
            rowAnzahlZeilen(0).Item(strFreierTag) = 0
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Flags every cell of the rectangle from (intSelectR1, intSelectC1) to (intSelectR2,
    ''' intSelectC2) and gives it the style named after the flag. The loops count upward, so the
    ''' bounds must be ascending; with reversed bounds the body runs zero times.
    ''' </summary>
    Public Shared Sub SelectAuswahlSpeichern(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, _
                                            ByVal intSelectC1 As Integer, _
                                            ByVal intSelectC2 As Integer, _
                                            ByVal intSelectR1 As Integer, _
                                            ByVal intSelectR2 As Integer, _
                                            ByVal strSelectFreierTag As String)
        Dim intColumn As Integer
        Dim intRow As Integer
        Dim strFontColor As String = strSelectFreierTag & "Farbe"
        For intColumn = intSelectC1 To intSelectC2
            For intRow = intSelectR1 To intSelectR2
                SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, intColumn, strSelectFreierTag, 13, "Arial", FontStyle.Bold, "14480885")
                JgSelectDatumSpeichern(Verwaltung.Datum(flgrJahresplan, intRow, intColumn), strSelectFreierTag)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Tries to clear the date of each selected cell. A cell that succeeds gets KalenderBlatt and
    ''' then its date style again. Any failure sets boolFehler, and a single warning appears after
    ''' the whole rectangle rather than one per cell. The bounds must be ascending, as in
    ''' SelectAuswahlSpeichern.
    ''' </summary>
    Public Shared Sub SelectAuswahlLoeschen(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, _
                                            ByVal intSelectC1 As Integer, _
                                            ByVal intSelectC2 As Integer, _
                                            ByVal intSelectR1 As Integer, _
                                            ByVal intSelectR2 As Integer)
        Dim intRow As Integer
        Dim intColumn As Integer
        Dim boolLoeschen As Boolean
        Dim boolFehler As Boolean
        For intColumn = intSelectC1 To intSelectC2
            For intRow = intSelectR1 To intSelectR2
                boolLoeschen = Jahresplan.JgSelectDatumLoeschen(Verwaltung.Datum(flgrJahresplan, intRow, intColumn))
                If boolLoeschen = False Then boolFehler = True
                If boolLoeschen = True Then
                    SchemaDarstellung.SetFlgrStyle(flgrJahresplan, intRow, intColumn, "KalenderBlatt", 8, "Microsoft Sans Serif", FontStyle.Regular, "none")
                    SchemaDarstellung.SetFlgrStyleDate(flgrJahresplan, Verwaltung.Datum(flgrJahresplan, intRow, intColumn), intRow, intColumn)
                End If
            Next
        Next
        If boolFehler = True Then MessageBox.Show("Sie können nur Krankheitstage, " & " Weiterbildungstage " & " und " & " Klassenfahrten löschen." & Environment.NewLine, "Lehrekalender XP", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Chooses the focus colour and highlight mode for the cell under the mouse, but only while
    ''' boolGrauBeforeMouseDown is True and the mouse is over a non-fixed cell. Empty cells such as
    ''' padding get light grey with no highlight. Column 38, the year, gets the control colour. Day
    ''' cells get white and are highlighted while focused.
    ''' </summary>
    Public Shared Sub flgrHighLight(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal boolGrauBeforeMouseDown As Boolean)

        If boolGrauBeforeMouseDown = True And flgrJahresplan.MouseRow > 0 And flgrJahresplan.MouseCol > 0 Then
            'Datum erfasst. Colum im Titel wählen
            If CStr(flgrJahresplan.GetData(flgrJahresplan.MouseRow, flgrJahresplan.MouseCol)) = Nothing Then
                flgrJahresplan.Styles.Focus.BackColor = Color.LightGray
                flgrJahresplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never

            ElseIf flgrJahresplan.MouseRow = 0 Or flgrJahresplan.MouseCol = 0 Then
                flgrJahresplan.Row = 0
                flgrJahresplan.Col = 0
                flgrJahresplan.Styles.Focus.BackColor = Color.White
                flgrJahresplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never

            ElseIf flgrJahresplan.MouseCol = 38 Then
                flgrJahresplan.Styles.Focus.BackColor = Color.FromKnownColor(KnownColor.Control)
                flgrJahresplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never

            Else
                flgrJahresplan.Styles.Focus.BackColor = Color.White
                flgrJahresplan.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus

            End If
        End If

    End Sub
    ''' <summary>
    ''' Attaches the context menu only while the mouse is inside the selected rectangle, whichever
    ''' corner the selection started from. The four branches order the two column bounds and the two
    ''' row bounds before the range test. Example: a selection from row 5, column 10 to row 3,
    ''' column 4 reaches the last branch and tests 4 ≤ MouseCol ≤ 10 and 3 ≤ MouseRow ≤ 5. Equal
    ''' bounds fall into the Else branches, whose ≤ tests still hold.
    ''' </summary>
    Public Shared Sub cmnuFreieTage(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal cmnuFreieTage As System.Windows.Forms.ContextMenu, _
    ByVal intSelectR1 As Integer, _
    ByVal intSelectR2 As Integer, _
    ByVal intSelectc1 As Integer, _
    ByVal intSelectc2 As Integer)

        If intSelectc1 < intSelectc2 Then
            If intSelectR1 < intSelectR2 Then
                If intSelectc1 <= flgrJahresplan.MouseCol And flgrJahresplan.MouseCol <= intSelectc2 And intSelectR1 <= flgrJahresplan.MouseRow And flgrJahresplan.MouseRow <= intSelectR2 Then
                    flgrJahresplan.ContextMenu = cmnuFreieTage
                Else
                    flgrJahresplan.ContextMenu = Nothing
                End If
            Else
                If intSelectc1 <= flgrJahresplan.MouseCol And flgrJahresplan.MouseCol <= intSelectc2 And intSelectR2 <= flgrJahresplan.MouseRow And flgrJahresplan.MouseRow <= intSelectR1 Then
                    flgrJahresplan.ContextMenu = cmnuFreieTage
                Else
                    flgrJahresplan.ContextMenu = Nothing
                End If
            End If
        Else
            If intSelectR1 < intSelectR2 Then
                If intSelectc2 <= flgrJahresplan.MouseCol And flgrJahresplan.MouseCol <= intSelectc1 And intSelectR1 <= flgrJahresplan.MouseRow And flgrJahresplan.MouseRow <= intSelectR2 Then
                    flgrJahresplan.ContextMenu = cmnuFreieTage
                Else
                    flgrJahresplan.ContextMenu = Nothing
                End If
            Else
                If intSelectc2 <= flgrJahresplan.MouseCol And flgrJahresplan.MouseCol <= intSelectc1 And intSelectR2 <= flgrJahresplan.MouseRow And flgrJahresplan.MouseRow <= intSelectR1 Then
                    flgrJahresplan.ContextMenu = cmnuFreieTage
                Else
                    flgrJahresplan.ContextMenu = Nothing
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes FreieTage rows after flags have been cleared. Select() returns an array, so the
    ''' Delete calls inside the loop do not change the elements being iterated.
    ''' </summary>
    Public Shared Sub FreieLehrerTageSaetzeLoeschen()
        Dim intRows As Integer
        Dim rowSelectRow() As DataRow = dsLehrerkalender.Tables("FreieTage").Select()

        'There was no data to be deleted.
        If rowSelectRow.Length = 0 Then
            Return
        End If

        For intRows = 0 To rowSelectRow.Length - 1
            ' A row is deleted when all three flags are 0 or when it fails RaldeRix.DataRowNotNull.
            If RaldeRix.DataRowNotNull(rowSelectRow(intRows), "Krankheit", "Weiterbildung", "Klassenfahrt") Then
                If CInt(rowSelectRow(intRows).Item("Krankheit")) = 0 And CInt(rowSelectRow(intRows).Item("Weiterbildung")) = 0 And CInt(rowSelectRow(intRows).Item("Klassenfahrt")) = 0 Then
                    rowSelectRow(intRows).Delete()
                End If
            Else
                rowSelectRow(intRows).Delete()
            End If
        Next

    End Sub

End Class
