''' <summary>
''' Answers whether a date is a free day and lists the school holidays and public holidays of the
''' current school year. It uses three sources: teacher absences from the "FreieTage" table, school
''' holiday ranges loaded from the "Ferien" table, and public holidays computed from Easter and
''' fixed dates for Germany, Austria or Switzerland. lesen fills three shared collections that
''' JahrNr, NameNr, Ferien, FerienTag and NotizFerien read, so it must run first and again whenever
''' Bundesland.NameAktuell changes. FerienTag keeps its last answer in shared fields. NotizFerien
''' writes holiday ranges and public holidays into a grid, sorts it by date and hides rows with
''' empty dates.
''' </summary>
Public Class FreieTage
    ''' <summary>
    ''' Lower-cased column names of the "Ferien" table in column order. A name's index is also its
    ''' column in arrayFerienTageDatum, so NameNr("Sommervon") gives the column that holds that
    ''' date.
    ''' </summary>
    Private Shared arlstFerienTageName As New ArrayList
    ''' <summary>
    ''' Year of each loaded row, in the order Select returned them (slots 0 to 80). JahrNr finds a
    ''' row's slot by year, and slots without a row stay 0.
    ''' </summary>
    Private Shared arrayFerienTageJahr(80) As Integer
    ''' <summary>
    ''' Date cells by row slot and column position, so the table must have at most 18 columns and
    ''' the state at most 81 rows. Non-date columns and empty cells hold Nothing, the earliest Date.
    ''' </summary>
    Private Shared arrayFerienTageDatum(80, 17) As Date

    ''' <summary>
    ''' Reloads the arrays with the "Ferien" rows of the current state. The first row also rebuilds
    ''' the column-name list that every other method indexes by.
    ''' </summary>
    Public Shared Sub lesen()

        Dim strFerienNameAlleVon As String
        Dim intKriterium As Integer
        Dim lngFerienTag As Integer
        Dim strFerienWhere As String

        ' Every slot is reset so no year or date from an earlier load or another state remains
        ' when fewer rows match now.
        For lngFerienTag = 0 To arrayFerienTageJahr.Length - 1
            arrayFerienTageJahr(lngFerienTag) = 0
            For intKriterium = 0 To 17
                arrayFerienTageDatum(lngFerienTag, intKriterium) = Nothing
            Next
        Next

        ' Cleared because names are added again, only while reading the first row.
        arlstFerienTageName.Clear()
        strFerienNameAlleVon = "Ferien"
        ' Filter expression for DataTable.Select, with the state name quoted as a string literal.
        strFerienWhere = "Bundesland='" & Bundesland.NameAktuell & "'"
        ' When no row matches, the arrays stay reset and every later lookup by year returns -1.
        Dim dr() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables(strFerienNameAlleVon).Select(strFerienWhere)
        If dr.Length <> 0 Then
            For lngFerienTag = 0 To dr.Length - 1
                For intKriterium = 0 To modLehrerkalenderIni.dsLehrerkalender.Tables(strFerienNameAlleVon).Columns.Count - 1

                    '33****01** hier wird die "FerienNamen-Liste" geführt (nur beim ersten Vorgang notwendig)
                    If lngFerienTag = 0 Then
                        ' Adding names only on the first row keeps one entry per column, so the
                        ' list index equals the column index for every later row.
                        arlstFerienTageName.Add(modLehrerkalenderIni.dsLehrerkalender.Tables(strFerienNameAlleVon).Columns(intKriterium).ColumnName.ToLower)
                    End If

                    ' The "jahr" column sets the row's year. The "land" and "bundesland" columns
                    ' are skipped and their date slots stay Nothing. Every other column is read as
                    ' a date.
                    If CStr(arlstFerienTageName(intKriterium)) = "jahr" Then
                        ' A row with a null year keeps 0 and so never matches JahrNr, because a
                        ' Date's year is at least 1.
                        If RaldeRix.DataRowNotNull(dr(lngFerienTag), CStr(arlstFerienTageName(intKriterium)), Nothing, Nothing, Nothing, Nothing) Then arrayFerienTageJahr(lngFerienTag) = CInt(dr(lngFerienTag)(intKriterium))
                    ElseIf CStr(arlstFerienTageName(intKriterium)) = "land" Then

                    ElseIf CStr(arlstFerienTageName(intKriterium)) = "bundesland" Then

                    Else
                        If RaldeRix.DataRowNotNull(dr(lngFerienTag), CStr(arlstFerienTageName(intKriterium)), Nothing, Nothing, Nothing, Nothing) Then
                            arrayFerienTageDatum(lngFerienTag, intKriterium) = CDate(dr(lngFerienTag)(intKriterium))
                        Else
                            ' Empty cells are stored as Nothing, which Ferien checks before using
                            ' December-January ranges.
                            arrayFerienTageDatum(lngFerienTag, intKriterium) = Nothing
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Lower-cases the argument to match the lower-cased list, so the lookup ignores case. It
    ''' returns -1 when no column has that name.
    ''' </summary>
    Public Shared Function NameNr(ByVal strFreieTageName As String) As Integer
        Return arlstFerienTageName.IndexOf(strFreieTageName.ToLower)
    End Function
    ''' <summary>
    ''' Returns the first slot loaded for the date's year, or -1. If two rows share a year, the
    ''' first one wins.
    ''' </summary>
    Public Shared Function JahrNr(ByVal datCallDate As Date) As Integer
        Return Array.IndexOf(arrayFerienTageJahr, datCallDate.Year)
    End Function
    ''' <summary>
    ''' Works in two modes. With strOutputCollection at its default "none", it returns True at the
    ''' first reason found. With any other value, it collects every reason in the order absences,
    ''' public holiday, school holiday and joins them into strOutputCollection.
    ''' </summary>
    Public Shared Function Vorhanden(ByVal datCallDate As Date, Optional ByRef strOutputCollection As String = "none") As Boolean
        Dim alstOutput As New ArrayList

        ' In collecting mode, the caller's text is replaced, so the result holds only this call's
        ' reasons.
        If strOutputCollection <> "none" Then strOutputCollection = Nothing
        Dim bolAbfr As Boolean = True
        If bolAbfr Then
            If LehrerFreierTagAbfrage(datCallDate, "Krankheit") Then
                If strOutputCollection = "none" Then Return True
                alstOutput.Add("Krankheit")
            End If
            If LehrerFreierTagAbfrage(datCallDate, "Weiterbildung") Then
                If strOutputCollection = "none" Then Return True
                alstOutput.Add("Weiterbildung")
            End If
            If LehrerFreierTagAbfrage(datCallDate, "Klassenfahrt") Then
                If strOutputCollection = "none" Then Return True
                alstOutput.Add("Klassenfahrt")
            End If
        End If

        Dim strCollect As String
        ' A match adds an entry such as "Feiertag:Neujahr".
        If FeierTag(datCallDate, strCollect) Then
            If strOutputCollection = "none" Then Return True
            alstOutput.Add("Feiertag:" & strCollect)
        End If
        ' FerienTag may answer from its cache of the last date asked.
        If FerienTag(datCallDate, strCollect) Then
            If strOutputCollection = "none" Then Return True
            alstOutput.Add("Ferien:" & strCollect)
        End If

        If alstOutput.Count = 0 Then
            Return False
        Else
            ' Entries are joined with a newline after each entry that differs from the last entry.
            ' For example, "Krankheit" and "Ferien:Sommerferien" give "Krankheit", a newline, and
            ' "Ferien:Sommerferien".
            For Each strObject As String In alstOutput
                strOutputCollection = strOutputCollection & strObject
                If strObject <> CStr(alstOutput(alstOutput.Count - 1)) Then strOutputCollection = strOutputCollection & System.Environment.NewLine
            Next
            Return True
        End If
    End Function
    ''' <summary>
    ''' Checks whether the date lies in the inclusive range given by the columns name&amp;"von"
    ''' (start) and name&amp;"bis" (end) of the row loaded for the date's year. It returns False
    ''' when that year or either column is not loaded.
    ''' </summary>
    Public Shared Function Ferien(ByVal datCallDate As Date, ByVal strFreieTageName As String) As Boolean
        Dim strFerienNameAlleVon As String = strFreieTageName & "von"
        Dim strFerienNameAlleBis As String = strFreieTageName & "bis"

        If JahrNr(datCallDate) < 0 Then Return False
        If NameNr(strFerienNameAlleVon) < 0 Then Return False
        If NameNr(strFerienNameAlleBis) < 0 Then Return False

        ' Christmas holidays are checked as two parts of the same year's row: 1 January up to the
        ' "bis" date, and the "von" date up to 31 December. For a 2005 row with bis 5.1.2005 and
        ' von 22.12.2005, both 3 January and 27 December 2005 return True.
        If strFreieTageName.ToLower = "Weihnachten".ToLower Then
            ' An empty end date returns False before the December part is checked.
            If arrayFerienTageDatum(JahrNr(datCallDate), NameNr(strFerienNameAlleBis)) = Nothing Then Return False
            ' The "1.1." and "31.12." strings are parsed by CDate in the current culture, which
            ' must read them as day.month.
            If CDate("1.1." & datCallDate.Year) <= datCallDate And datCallDate <= arrayFerienTageDatum(JahrNr(datCallDate), NameNr(strFerienNameAlleBis)) Then Return True
            If arrayFerienTageDatum(JahrNr(datCallDate), NameNr(strFerienNameAlleVon)) = Nothing Then Return False
            If arrayFerienTageDatum(JahrNr(datCallDate), NameNr(strFerienNameAlleVon)) <= datCallDate And datCallDate <= CDate("31.12." & datCallDate.Year) Then Return True
        Else
            ' Other holidays must start and end in the same year's row. An empty end date is the
            ' earliest Date, so no later date falls in the range.
            If arrayFerienTageDatum(JahrNr(datCallDate), NameNr(strFerienNameAlleVon)) <= datCallDate And datCallDate <= arrayFerienTageDatum(JahrNr(datCallDate), NameNr(strFerienNameAlleBis)) Then Return True
        End If
        Return False
    End Function
    'azLehrerFreiTage()*********************************************************************************
    Public Shared Function LehrerFreieTage(ByVal datCallDate As Date) As Boolean
        ' Same three checks and order as the first part of Vorhanden, and the first hit returns
        ' True.
        If LehrerFreierTagAbfrage(datCallDate, "Krankheit") Then Return True
        If LehrerFreierTagAbfrage(datCallDate, "Weiterbildung") Then Return True
        If LehrerFreierTagAbfrage(datCallDate, "Klassenfahrt") Then Return True
        Return False
    End Function
    Public Shared Function LehrerFreierTagAbfrage(ByVal datCallDate As Date, ByVal strFreieTage As String) As Boolean
        ' Matches the row for this date whose column named strFreieTage equals 1. The date is
        ' turned into text in the current culture, so it must match how the "Datum" column is
        ' compared.
        Dim strWhere As String = "Datum='" & datCallDate & "' and " & strFreieTage & "=1"
        Dim dr() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("FreieTage").Select(strWhere)

        ' Exactly one matching row counts. Zero or several matching rows return False.
        If dr.Length = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    'azFerienTag()*******************************************************************************************
    'in Abhängigkeit vom Bundesland wird festgestellt, ob das übergebene Datum ein Ferientag ist
    Private Shared datLastDay As DateTime
    ''' <summary>
    ''' Result of the last FerienTag call, valid for the date in datLastDay.
    ''' </summary>
    Private Shared bolLastDayFerientag As Boolean
    Private Shared bolLastDayFerienname As Boolean
    ''' <summary>
    ''' Holiday name found for datLastDay, or Nothing when it was not a holiday day.
    ''' </summary>
    Private Shared strLastDayFerienname As String
    ''' <summary>
    ''' Checks the holiday kinds in a fixed order and returns the first match, with its name as
    ''' "Winterferien", "Osternferien" and so on. FeiertageNamen later corrects the spelling for
    ''' display. The cache is keyed only by date, so asking for the same date twice returns the
    ''' stored answer even if lesen reloaded the arrays in between.
    ''' </summary>
    Public Shared Function FerienTag(ByVal datCallDate As Date, Optional ByRef strFerienName As String = Nothing) As Boolean
        '29****01** die einzelnen Ferien müssen einzeln und korrekt gesetzt sein

        If datCallDate = datLastDay Then
            strFerienName = strLastDayFerienname
            Return bolLastDayFerientag
        End If
        If datCallDate.Year = datLastDay.Year Then
            strFerienName = Nothing
            bolLastDayFerienname = False
        Else
            strFerienName = strLastDayFerienname
            bolLastDayFerienname = True
        End If

        ' The date is stored before the checks, so every path below leaves the cache describing
        ' this date.
        strFerienName = Nothing
        datLastDay = datCallDate
        bolLastDayFerientag = False

        ' Set to True up front because every early Return below is a match. Only the no-match path
        ' resets it.
        bolLastDayFerientag = True
        If Ferien(datCallDate, "Winter") Then
            strFerienName = "Winterferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        If Ferien(datCallDate, "Ostern") Then
            strFerienName = "Osternferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        If Ferien(datCallDate, "Himmelfahrt") Then
            strFerienName = "Himmelfahrtferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        If Ferien(datCallDate, "Pfingsten") Then
            strFerienName = "Pfingstenferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        If Ferien(datCallDate, "Sommer") Then
            strFerienName = "Sommerferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        If Ferien(datCallDate, "Herbst") Then
            strFerienName = "Herbstferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        If Ferien(datCallDate, "Weihnachten") Then
            strFerienName = "Weihnachtenferien"
            strLastDayFerienname = strFerienName
            Return True
        End If
        ' No holiday matched, so the cached name and result are cleared for this date.
        strLastDayFerienname = Nothing
        bolLastDayFerientag = False
        Return False
    End Function

    ''' <summary>
    ''' Dispatches on the current country name, compared without case. Any other country has no
    ''' public holidays.
    ''' </summary>
    Public Shared Function FeierTag(ByVal datCallDate As Date, Optional ByRef strFeiertag As String = Nothing) As Boolean
        Select Case Bundesland.LandNameAktuell.ToLower

            Case "Deutschland".ToLower
                Return FeierTagDeutschland(datCallDate, strFeiertag)

            Case "Österreich".ToLower
                Return FeierTagAustria(datCallDate, strFeiertag)

            Case "Schweiz".ToLower
                Return FeierTagSchweiz(datCallDate, strFeiertag)

            Case Else
                strFeiertag = Nothing
                Return False

        End Select
    End Function
    ''' <summary>
    ''' Holidays shared by all three countries, checked in order, where the first match wins. Years
    ''' before 1900 always return False.
    ''' </summary>
    Private Shared Function FeierTagEinheitlich(ByVal datCallDate As Date, Optional ByRef strFeiertag As String = Nothing) As Boolean
        If datCallDate.Year < 1900 Then strFeiertag = Nothing : Return False

        ' Strings such as "01.Januar2004" are parsed by CDate, so the current culture must
        ' understand German month names.
        If CDate("01.Januar" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Neujahr"
            Return True
        ElseIf Ostern(datCallDate.Year) = datCallDate Then
            strFeiertag = "Ostersonntag"
            Return True
        ElseIf Ostern(datCallDate.Year) = datCallDate.AddDays(-1) Then
            strFeiertag = "Ostermontag"
            Return True
        ElseIf CDate("01.Mai" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Maifeiertag"
            Return True
        ElseIf Himmelfahrt(datCallDate.Year) = datCallDate Then
            strFeiertag = "Christi Himmelfahrt"
            Return True
        ElseIf Pfingsten(datCallDate.Year) = datCallDate Then
            strFeiertag = "Pfingstsonntag"
            Return True
        ElseIf Pfingsten(datCallDate.Year) = datCallDate.AddDays(-1) Then
            strFeiertag = "Pfingstmontag"
            Return True
        ElseIf CDate("25.Dezember" & datCallDate.Year) = datCallDate Then
            strFeiertag = "1.Weihnachtstag"
            Return True
        ElseIf CDate("26.Dezember" & datCallDate.Year) = datCallDate Then
            strFeiertag = "2.Weihnachtstag"
            Return True
        Else
            strFeiertag = Nothing
            Return False
        End If
    End Function
    ''' <summary>
    ''' Checks the shared holidays first, then German nationwide days whose validity depends on the
    ''' year, then days that count only in some states.
    ''' </summary>
    Private Shared Function FeierTagDeutschland(ByVal datCallDate As Date, Optional ByRef strFeiertag As String = Nothing) As Boolean
        If FeierTagEinheitlich(datCallDate, strFeiertag) Then Return True

        ' Good Friday is Easter minus 2 days, 9 April in 2004.
        If Karfreitag(datCallDate.Year) = datCallDate Then
            strFeiertag = "Karfreitag"
            Return True
        ElseIf CDate("17.Juni" & datCallDate.Year) = datCallDate And datCallDate.Year > 1953 And datCallDate.Year <= 1990 Then
            strFeiertag = "17.Juni"
            Return True
        ElseIf CDate("03.Oktober" & datCallDate.Year) = datCallDate And datCallDate.Year >= 1991 Then
            strFeiertag = "Tag der Deutschen Einheit"
            Return True
        ElseIf Busstag(datCallDate.Year) = datCallDate And datCallDate.Year <= 1994 Then
            strFeiertag = "Buß- und Bettag"
            Return True
        Else
            If CDate("6.Januar" & datCallDate.Year) = datCallDate Then
                strFeiertag = "Heilige 3 Könige"
                ' This list is compared entry by entry, the ones below are plain substring searches.
                ' The state name must be spelled exactly as in the list, with the same case, and in
                ' a substring search a name found inside a longer entry also matches.
                If Array.IndexOf("Baden-Württenberg, Bayern, Sachsen-Anhalt".Split(New String() {", "}, StringSplitOptions.None), Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
            ' Corpus Christi is Easter plus 60 days, 10 June in 2004.
            If Fronleichnam(datCallDate.Year) = datCallDate Then
                strFeiertag = "Fronleichnam"
                ' strFeiertag is already set here. When the state is not in the list, the name
                ' stays until the final lines clear it.
                If "Baden-Württenberg, Bayern, Hessen, Nordrhein-Westfalen, Reinland-Pfalz, Saarland, Thüringen".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
            If CDate("15.August" & datCallDate.Year) = datCallDate Then
                strFeiertag = "Mariä Himmmelfahrt"
                If "Bayern, Saarland".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
            If CDate("31.Oktober" & datCallDate.Year) = datCallDate Then
                strFeiertag = "Reformationstag"
                If "Brandenburg, Mecklemburg-Vorpommern, Sachsen, Sachsen-Anhalt, Thüringen".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
            If CDate("1.November" & datCallDate.Year) = datCallDate Then
                strFeiertag = "Allerheiligen"
                If "Baden-Württenberg, Bayern, Nordrhein-Westfalen, Reinland-Pfalz, Saarland, Thüringen".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
            If Busstag(datCallDate.Year) = datCallDate And datCallDate.Year >= 1995 Then
                strFeiertag = "Buß- und Bettag"
                If "Sachsen".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
        End If
        ' Reached when no branch returned. This clears a name set by a state-specific check whose
        ' state did not match.
        strFeiertag = Nothing
        Return False
    End Function
    ''' <summary>
    ''' Nationwide Austrian days return at once. Nationalfeiertag on 26 October counts every
    ''' year.
    ''' </summary>
    Private Shared Function FeierTagAustria(ByVal datCallDate As Date, Optional ByRef strFeiertag As String = Nothing) As Boolean
        If FeierTagEinheitlich(datCallDate, strFeiertag) Then Return True

        ' Days in this ElseIf chain return True without any state check.
        If CDate("6.Januar" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Heilige 3 Könige"
            Return True
        ElseIf Fronleichnam(datCallDate.Year) = datCallDate Then
            strFeiertag = "Fronleichnam"
            Return True
        ElseIf CDate("15.August" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Mariä Himmmelfahrt"
            Return True
        ElseIf CDate("26.Oktober" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Nationalfeiertag"
            Return True
        ElseIf CDate("1.November" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Allerheiligen"
            Return True
        ElseIf CDate("2.November" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Allerseelentag"
            Return True
        ElseIf CDate("8.Dezember" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Mariä Emppfängnis"
            Return True
        Else
            ' Only dates outside the chain above reach these state-specific checks, which use the
            ' same state names and substring search as the German ones.
            If CDate("31.Oktober" & datCallDate.Year) = datCallDate Then
                strFeiertag = "Reformationstag"
                If "Brandenburg, Mecklemburg-Vorpommern, Sachsen, Sachsen-Anhalt, Thüringen".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
            ' Busstag returns the Wednesday eleven days before the first Sunday of Advent, and
            ' here it counts only from 1995.
            If Busstag(datCallDate.Year) = datCallDate And datCallDate.Year >= 1995 Then
                strFeiertag = "Buß- und Bettag"
                If "Sachsen".IndexOf(Bundesland.NameAktuell) >= 0 Then
                    Return True
                End If
            End If
        End If
        ' Clears a name left by a state-specific check whose state did not match.
        strFeiertag = Nothing
        Return False
    End Function
    ''' <summary>
    ''' The shared holidays plus Good Friday and 1 August, checked in order with the first match
    ''' winning.
    ''' </summary>
    Private Shared Function FeierTagSchweiz(ByVal datCallDate As Date, Optional ByRef strFeiertag As String = Nothing) As Boolean
        If FeierTagEinheitlich(datCallDate, strFeiertag) Then Return True

        If Karfreitag(datCallDate.Year) = datCallDate Then
            strFeiertag = "Karfreitag"
            Return True
        ElseIf CDate("01.August" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Nationalfeiertag"
            Return True
        ElseIf CDate("26.Dezember" & datCallDate.Year) = datCallDate Then
            strFeiertag = "Stephanstag"
            Return True
        Else
            strFeiertag = Nothing
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deletes any earlier test file in the executable folder, then passes LanrotoOpen one line per
    ''' year from 1955 to 2020. Each line has the year, the last day of February (28th or 29th, one
    ''' day before 1 March) and the three Easter results side by side.
    ''' </summary>
    Public Shared Sub OsternTest()
        Dim strFileName As String = Verwaltung.ExecutableVerzeichnisname & "OsternTestFile.txt"
        IO.File.Delete(strFileName)
        Dim intJahresZahl As Integer
        For intJahresZahl = 1955 To 2020
            RaldeRix.LanrotoOpen(CStr(intJahresZahl) & "   " & CDate("1.März" & intJahresZahl).AddDays(-1) & "   " & Ostern(intJahresZahl) & "   " & Ostern2(intJahresZahl) & "   " & Ostern3(intJahresZahl), strFileName)
        Next
    End Sub
    ''' <summary>
    ''' Easter Sunday from remainders of the year, kept for comparison with Ostern in OsternTest.
    ''' </summary>
    Public Shared Function Ostern2(ByVal Jahr As Integer) As Date
        Dim a As Integer = Jahr Mod 19  'can also be done with Jahr - 19 * [Jahr/19]
        Dim b As Integer = Jahr Mod 4
        Dim c As Integer = Jahr Mod 7
        Dim d As Integer
        Dim e As Integer
        Dim h As Integer
        Dim k As Integer
        Dim m As Integer
        ' CInt rounds the quotient to the nearest integer, with halves going to the even number,
        ' instead of truncating. So k can differ from Ostern's k: 2060 / 100 = 20.6 gives 21 here
        ' but 20 with "\".
        k = CInt(Jahr / 100)
        h = 15 + k - CInt(k / 4) - CInt((8 * k + 13) / 25)
        d = (h + 19 * a) Mod 30
        m = (4 + k - CInt(k / 4)) Mod 7
        e = (m + 2 * b + 4 * c + 6 * d) Mod 7

        ' Two exceptions move the date back by a week. Otherwise the result is day 22+d+e of
        ' March, or day d+e-9 of April when that passes 31. For 2004: k = 20, h = 23, d = 14, m =
        ' 5, e = 6, and 22 + 20 = 42 > 31, so 11 April.
        If d = 29 And e = 6 Then
            Return CDate("19.4." & Jahr)
        ElseIf d = 28 And e = 6 And a >= 11 Then
            Return CDate("18.4." & Jahr)
        ElseIf 22 + d + e <= 31 Then
            Return CDate((22 + d + e) & ".3." & Jahr)
        Else
            Return CDate((d + e - 9) & ".4." & Jahr)
        End If
    End Function
    ''' <summary>
    ''' A third Easter Sunday variant for OsternTest, using a numbered from 1 to 19 and k one higher
    ''' than the rounded century.
    ''' </summary>
    Public Shared Function Ostern3(ByVal Jahr As Integer) As Date
        Dim a As Integer = Jahr Mod 19 + 1
        Dim b As Integer = Jahr Mod 4
        Dim c As Integer = Jahr Mod 7
        Dim d As Integer
        Dim e As Integer
        Dim i As Integer
        Dim k As Integer
        Dim m As Integer
        Dim n As Integer
        Dim s As Integer
        k = CInt(Jahr / 100) + 1
        ' Each CInt here rounds to the nearest integer. For 2004: a = 10, k = 21, s = 3, i = 2, e
        ' = 2492.
        s = 3 * CInt(k / 4) - 12
        i = CInt((8 * k + 5) / 25) - 5
        e = CInt((5 * Jahr) / 4) - s - 10
        m = (20 + 11 * a + i - s) Mod 30
        ' And binds tighter than Or, so this reads as (m = 25 And a >= 11) Or m = 24.
        If m = 25 And a >= 11 Or m = 24 Then m = m + 1
        n = 44 - m
        ' n becomes a day number counted from 1 March, from 21 up to 50. For 2004, m = 9 gives n =
        ' 35.
        If n < 21 Then n = n + 30
        n = n + 7
        d = (e + n) Mod 7
        ' Adding 7 and then subtracting the weekday remainder gives the Sunday after day n. For
        ' 2004, n = 42 and d = 0, so the result is day 42, that is 11 April.
        n = n - d
        If n <= 31 Then
            Return CDate(n & ".3." & Jahr)
        Else
            Return CDate(n - 31 & ".4." & Jahr)
        End If
    End Function

    Public Shared Function Ostern(ByVal Jahr As Integer) As Date
        Dim a As Integer = Jahr Mod 19  'can also be done with Jahr - 19 * [Jahr/19]
        Dim b As Integer = Jahr Mod 4
        Dim c As Integer = Jahr Mod 7
        Dim d As Integer
        Dim e As Integer
        Dim h As Integer
        Dim k As Integer
        Dim m As Integer
        ' Integer division "\" truncates, so every century value here is a whole quotient.
        k = Jahr \ 100

        ' For 2004, k = 20 gives h = 10 + 20 - 5 - (6 - 1) \ 3 = 24.
        h = 10 + k - k \ 4 _
              - (k - 14 - (k + 8) \ 25) \ 3

        m = (4 + k - k \ 4) Mod 7

        d = (h + 19 * a) Mod 30
        ' Capping d at 28, together with e at most 6, keeps the result between 22 March and 25
        ' April.
        If d = 28 And a >= 11 Then d = 27
        If d = 29 Then d = 28

        ' e is the number of days from 22 March + d up to the following Sunday.
        e = (m + 2 * b + 4 * c + 6 * d) Mod 7

        ' The result is 22 March plus d + e days. Example for 2004: a = 9, k = 20, h = 24, d = 15,
        ' m = 5, e = 5, so 21 March + 21 days = 11 April.
        Return CDate("21.März" & Jahr).AddDays(d + e + 1)
    End Function

    ''' <summary>
    ''' Good Friday is two days before Easter Sunday.
    ''' </summary>
    Public Shared Function Karfreitag(ByVal Jahr As Integer) As Date
        Return Ostern(Jahr).AddDays(-2)
    End Function
    Public Shared Function Himmelfahrt(ByVal Jahr As Integer) As Date
        Return Ostern(Jahr).AddDays(39)
    End Function
    Public Shared Function Pfingsten(ByVal Jahr As Integer) As Date
        Return Ostern(Jahr).AddDays(49)
    End Function
    Public Shared Function Fronleichnam(ByVal Jahr As Integer) As Date
        Return Ostern(Jahr).AddDays(60)
    End Function
    ''' <summary>
    ''' Ash Wednesday is Easter minus 46 days, 25 February in the leap year 2004.
    ''' </summary>
    Public Shared Function Aschermittwoch(ByVal Jahr As Integer) As Date
        Return Ostern(Jahr).AddDays(-46)
    End Function
    ''' <summary>
    ''' Rosenmontag is Easter minus 48 days, 23 February in 2004.
    ''' </summary>
    Public Shared Function Rosenmontag(ByVal Jahr As Integer) As Date
        Return Ostern(Jahr).AddDays(-48)
    End Function
    Private Shared Function Busstag(ByVal Jahr As Integer) As Date
        'Die Funktion busstag(Jahr) berechnet den Buß- und Bettag für das gewünschte Jahr. 
        'Der Buß- und Bettag ist ein gesetzlicher Feiertag in Deutschland.

        If CDate("25.Dezember" & Jahr).DayOfWeek = DayOfWeek.Sunday Then
            ' 25 December minus its weekday number is the Sunday on or before it. Going back 32
            ' more days lands on a Wednesday, and when 25 December is itself a Sunday, 39 days are
            ' used instead. For 2004, 25 December is a Saturday (6), so 25 Dec - 38 = 17 November.
            Return CDate("25.Dezember" & Jahr).AddDays(0 - CDate("25.Dezember" & Jahr).DayOfWeek - 35 - 4)
        Else
            Return CDate("25.Dezember" & Jahr).AddDays(0 - CDate("25.Dezember" & Jahr).DayOfWeek - 28 - 4)
        End If
    End Function

    ''' <summary>
    ''' Fills the grid from row 1: column 0 holds the name, column 1 the start or holiday date,
    ''' column 2 the end date. It walks the "...von" column names, so the holiday kinds appear in
    ''' table column order. Then it adds every public holiday of the current school year, sorts by
    ''' column 1 and hides rows with empty dates.
    ''' </summary>
    Public Shared Sub NotizFerien(ByVal flgrNotiz As C1.Win.C1FlexGrid.C1FlexGrid)

        'Osterferien   21.03.2004    03.04.2004    14 Tage
        'Sommerferien  30.06.2004    10.08.2004    42 Tage
        'Herbstferien  04.10.2004    16.10.2004    13 Tage
        'Weihnachtenferien 21.12.2004    02.01.2005    13 Tage

        Dim datDatum As Date
        Dim datEnd As Date

        Dim intFerienNor As Integer
        Dim strFerienAlleVon As String
        Dim intFerienV As Integer
        Dim strFerienName As String
        Dim datFerienBegin As Date

        intFerienNor = 0
        '13Ferien Starttag eintragen
        For Each strFerienAlleVon In arlstFerienTageName
            ' Removing "von" from a name such as "sommervon" leaves "sommer", which is then used
            ' to look up both "sommervon" and "sommerbis".
            intFerienV = strFerienAlleVon.IndexOf("von")
            If intFerienV >= 0 Then
                strFerienName = strFerienAlleVon.Remove(intFerienV, 3)

                If strFerienName = "sommer" Then
                    ' Summer holidays get up to two rows: one from the row loaded for the school
                    ' year's start year, one from the row loaded for its end year.
                    If JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)) >= 0 Then
                        intFerienNor = intFerienNor + 1
                        ' The grid grows by one row whenever the next row index passes its current
                        ' count.
                        If intFerienNor > flgrNotiz.Rows.Count - 1 Then flgrNotiz.Rows.Count += 1
                        flgrNotiz(intFerienNor, 0) = RaldeRix.ToBeginUpper(strFerienName) & "ferien"
                        flgrNotiz(intFerienNor, 1) = arrayFerienTageDatum(JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "von"))
                        flgrNotiz(intFerienNor, 2) = arrayFerienTageDatum(JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "bis"))
                        SchemaDarstellung.SetFlgrStyle(flgrNotiz, intFerienNor, 0, "ferien", 8, "Arial", Nothing, "16777215")
                    End If
                    If JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)) >= 0 Then
                        intFerienNor = intFerienNor + 1
                        If intFerienNor > flgrNotiz.Rows.Count - 1 Then flgrNotiz.Rows.Count += 1
                        flgrNotiz(intFerienNor, 0) = RaldeRix.ToBeginUpper(strFerienName) & "ferien"
                        flgrNotiz(intFerienNor, 1) = arrayFerienTageDatum(JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "von"))
                        flgrNotiz(intFerienNor, 2) = arrayFerienTageDatum(JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "bis"))
                    End If
                ElseIf strFerienName = "herbst" Then
                    ' Autumn holidays are read from the row loaded for the school year's start
                    ' year.
                    If JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)) >= 0 Then
                        intFerienNor = intFerienNor + 1
                        If intFerienNor > flgrNotiz.Rows.Count - 1 Then flgrNotiz.Rows.Count += 1
                        flgrNotiz(intFerienNor, 0) = RaldeRix.ToBeginUpper(strFerienName) & "ferien"
                        flgrNotiz(intFerienNor, 1) = arrayFerienTageDatum(JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "von"))
                        flgrNotiz(intFerienNor, 2) = arrayFerienTageDatum(JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "bis"))
                    End If
                ElseIf strFerienName = "weihnachten" Then
                    ' Christmas holidays span both years: the start comes from the start-year row
                    ' and the end from the end-year row. Both years must be loaded.
                    If JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)) >= 0 And JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)) >= 0 Then
                        intFerienNor = intFerienNor + 1
                        If intFerienNor > flgrNotiz.Rows.Count - 1 Then flgrNotiz.Rows.Count += 1
                        flgrNotiz(intFerienNor, 0) = RaldeRix.ToBeginUpper(strFerienName) & "ferien"
                        ' Replaces the generated "Weihnachtenferien" with the displayed spelling.
                        flgrNotiz(intFerienNor, 0) = "Weihnachtsferien"
                        flgrNotiz(intFerienNor, 1) = arrayFerienTageDatum(JahrNr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "von"))
                        flgrNotiz(intFerienNor, 2) = arrayFerienTageDatum(JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "bis"))
                    End If
                Else
                    ' All other kinds, such as winter and Easter, are read from the row loaded for
                    ' the school year's end year.
                    If JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)) >= 0 Then
                        intFerienNor = intFerienNor + 1
                        If intFerienNor > flgrNotiz.Rows.Count - 1 Then flgrNotiz.Rows.Count += 1
                        ' FeiertageNamen fixes the spelling, for example "Osternferien" becomes
                        ' "Osterferien".
                        flgrNotiz(intFerienNor, 0) = FeiertageNamen(RaldeRix.ToBeginUpper(strFerienName) & "ferien")
                        flgrNotiz(intFerienNor, 1) = arrayFerienTageDatum(JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "von"))
                        flgrNotiz(intFerienNor, 2) = arrayFerienTageDatum(JahrNr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)), arlstFerienTageName.IndexOf(strFerienName & "bis"))
                    End If
                End If
                If flgrNotiz.Rows.Count > 1 Then SchemaDarstellung.SetFlgrStyle(flgrNotiz, intFerienNor, 0, "ferien", 8, "Arial", Nothing, "16777215")
            End If
        Next

        'Feiertage eintragen
        datDatum = Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag)
        datEnd = Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag)
        While datDatum <= datEnd
            If FeierTag(datDatum, strFerienName) Then
                intFerienNor = intFerienNor + 1
                If intFerienNor > flgrNotiz.Rows.Count - 1 Then flgrNotiz.Rows.Count += 1
                flgrNotiz(intFerienNor, 0) = strFerienName
                flgrNotiz(intFerienNor, 1) = datDatum
                SchemaDarstellung.SetFlgrStyle(flgrNotiz, intFerienNor, 0, "feiertag", 8, "Arial", Nothing, "16777215")
            End If
            datDatum = datDatum.AddDays(1)
        End While

        ' Sorting on column 1 puts holiday ranges and public holidays in date order.
        flgrNotiz.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 1)

        flgrNotiz.Sort(C1.Win.C1FlexGrid.SortFlags.None, 1)
        For intFerienNor = 1 To flgrNotiz.Rows.Count - 1
            datFerienBegin = CDate(flgrNotiz(intFerienNor, 1))
            ' Empty date cells hold Nothing, whose year is 1, so this hides rows of holidays with
            ' no date loaded.
            If datFerienBegin.Year < 10 Then
                flgrNotiz.Rows(intFerienNor).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces only the first of the four generated names found in the text. Any other text, such
    ''' as "Sommerferien", is returned unchanged.
    ''' </summary>
    Public Shared Function FeiertageNamen(ByVal strToolTipFlgr As String) As String
        If strToolTipFlgr.IndexOf("Weihnachtenferien") >= 0 Then
            strToolTipFlgr = strToolTipFlgr.Replace("Weihnachtenferien", "Weihnachtsferien")
        ElseIf strToolTipFlgr.IndexOf("Osternferien") >= 0 Then
            strToolTipFlgr = strToolTipFlgr.Replace("Osternferien", "Osterferien")
        ElseIf strToolTipFlgr.IndexOf("Himmelfahrtferien") >= 0 Then
            strToolTipFlgr = strToolTipFlgr.Replace("Himmelfahrtferien", "Himmelfahrtsferien")
        ElseIf strToolTipFlgr.IndexOf("Pfingstenferien") >= 0 Then
            strToolTipFlgr = strToolTipFlgr.Replace("Pfingstenferien", "Pfingstferien")
        End If
        Return strToolTipFlgr

    End Function

End Class
