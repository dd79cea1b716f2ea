Option Strict On
Option Explicit On

Imports System.ServiceProcess.ServiceController
Imports Microsoft.VisualBasic
Imports System.Configuration.Install.ServiceInstaller
Imports System.Management
Imports Microsoft.Win32.RegistryHive
Imports Microsoft.Win32.RegistryKey
Imports ClassLibraryLehrerNotenKalender


Public Class Schuljahr

    '**
    '** Name: Schuljahr.Begin
    '** Beschreibung: Gibt den Beginn des Schuljahres zurück, in das das Datum fällt.
    '**                Berechnung richtet sich nach den Sommerferien des Bundlandes.
    '** Parameter: datCallDate Datum
    '** Aufruf: Begin(datAktuellerTag)
    '** Rückgaben: Datum
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '** Überarbeitet: 4.7.2010
    '*
    Public Shared Function Begin(ByVal datCallDate As Date) As Date
        Dim strSelect As String
        Dim rowFerien As DataRow()
        'Sommerferien des Jahres, in dem datCallDate ist
        strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
            " Jahr=" & datCallDate.Year.ToString
        rowFerien = dsLehrerkalender.Tables("Ferien").Select(strSelect)
        If rowFerien.Length = 0 Then
            ' With no holiday row for the year, the school year is taken to begin on the last 1.8.
            ' on or before datCallDate. CDate reads the text with the current culture, so "1.8."
            ' means day.month only under a day-first setting.
            If datCallDate.Month < 8 Then Return CDate("1.8." & (datCallDate.Year - 1).ToString)
            Return CDate("1.8." & (datCallDate.AddMonths(0).Year).ToString)
        Else
            'rowFerien(0) hat Werte
            If RaldeRix.DataRowNotNull(rowFerien(0), "Sommervon") Then
                'liegt der Anfang des Sommers (Sommervon) nach dem datCallDate,
                '   also begann das Schuljahr im Vorjahr?
                If CDate(rowFerien(0).Item("Sommervon")) > datCallDate Then
                    'Sommerferien des Vorjahres
                    strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
                        " Jahr=" & datCallDate.AddMonths(-12).Year.ToString
                    ' Summer has not started yet, so datCallDate still belongs to the school year
                    ' that began after last year's summer holidays.
                    Dim rowVorjahrFerien As DataRow() = dsLehrerkalender.Tables("Ferien").Select(strSelect)
                    'kein data im Vorjahr
                    If rowVorjahrFerien.Length = 0 Then
                        ' There is no row for the previous year, so 1.8. of that year stands in as
                        ' the start.
                        Return CDate("1.8." & (datCallDate.AddMonths(-12).Year).ToString)
                    Else
                        'rowVorjahrFerien(0) hat Werte, das Vorjahr existiert
                        If RaldeRix.DataRowNotNull(rowVorjahrFerien(0), "Sommerbis") Then
                            Dim datWorkDate As Date
                            'das Ende des Sommers (Sommerbis) im Vorjahr
                            datWorkDate = CDate(rowVorjahrFerien(0).Item("Sommerbis")).AddMonths(0)
                            ' The school year starts the day after Sommerbis. A Sunday start moves
                            ' 1 day and a Saturday start moves 2 days, so the result is always a
                            ' Monday in those cases. Example: if Sommerbis is a Friday, the next
                            ' day is a Saturday and the start becomes the Monday after.
                            Begin = datWorkDate.AddDays(1)
                            If Begin.DayOfWeek = DayOfWeek.Sunday Then
                                Begin = Begin.AddDays(1)
                            ElseIf Begin.DayOfWeek = DayOfWeek.Saturday Then
                                Begin = Begin.AddDays(2)
                            End If
                            ' Exit Function returns the Begin value assigned above. If Sommerbis
                            ' is null, execution falls through, the condition below is false, and
                            ' the final fallback is returned.
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' This test is the complement of the one above, so only one of the two branches can
            ' compute a date.
            If RaldeRix.DataRowNotNull(rowFerien(0), "Sommervon") Then
                'ist der Anfang des Sommers (Sommervon) am oder vor dem datCallDate,
                '   also im laufenden Jahr?
                If CDate(rowFerien(0).Item("Sommervon")) <= datCallDate Then
                    'Sommerferien dieses Jahres
                    strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
                        " Jahr=" & datCallDate.AddMonths(0).Year.ToString
                    ' Summer has already started, so the new school year begins after this year's
                    ' Sommerbis. A datCallDate inside the summer holidays therefore gets a start
                    ' that lies after datCallDate.
                    Dim rowAktuellerJahr As DataRow() = dsLehrerkalender.Tables("Ferien").Select(strSelect)
                    'kein data in diesem Jahr
                    If rowAktuellerJahr.Length = 0 Then
                        Return CDate("1.8." & (datCallDate.AddMonths(0).Year).ToString)
                    Else
                        'das Ende des Sommers (Sommerbis) im laufenden Jahr
                        If RaldeRix.DataRowNotNull(rowAktuellerJahr(0), "Sommerbis") Then
                            Dim datWorkDate As Date
                            datWorkDate = CDate(rowAktuellerJahr(0).Item("Sommerbis"))
                            Begin = datWorkDate.AddMonths(0).AddDays(1)
                            If Begin.DayOfWeek = DayOfWeek.Sunday Then
                                Begin = Begin.AddDays(1)
                            ElseIf Begin.DayOfWeek = DayOfWeek.Saturday Then
                                Begin = Begin.AddDays(2)
                            End If
                            Exit Function
                        End If
                    End If
                End If
            End If

            'nix gibbet
            Return CDate("1.8." & (datCallDate.AddMonths(-12).Year).ToString)
        End If
    End Function

    '**
    '** Name: Schuljahr.Ende
    '** Beschreibung: Gibt das Ende des Schuljahres zurück, in das das Datum fällt.
    '**                Berechnung richtet sich nach den Sommerferien des Bundlandes.
    '** Parameter: datCallDate Datum
    '** Aufruf: Ende(datAktuellerTag)
    '** Rückgaben: Datum
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '** Überarbeitet: 4.7.2010
    '*
    Public Shared Function Ende(ByVal datCallDate As Date) As Date
        Dim strSelect As String
        Dim rowFerien As DataRow()
        'Sommerferien des Jahres, in dem datCallDate ist
        strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
            " Jahr=" & datCallDate.Year.ToString
        rowFerien = dsLehrerkalender.Tables("Ferien").Select(strSelect)
        ' With no row for this year, the end is taken from the summer start of the following year.
        If rowFerien.Length = 0 Then
            'kein Eintrag von Ferien in diesem Jahr
            strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
                    " Jahr=" & datCallDate.AddMonths(12).Year.ToString
            Dim rowNaechsteFerien As DataRow() = dsLehrerkalender.Tables("Ferien").Select(strSelect)
            'kein data im nächsten Jahr
            If rowNaechsteFerien.Length = 0 Then
                ' There is no row for next year either, so 31.7. of next year is used as the end.
                Return CDate("31.7." & (datCallDate.AddMonths(12).Year).ToString)
            Else
                'rowNaechsteFerien(0) hat Werte, das Naechstjahr existiert
                If RaldeRix.DataRowNotNull(rowNaechsteFerien(0), "Sommervon") Then
                    'DAS ENDE ist der ANFANG des nächsten SOMMERS (SommerVON) minus 1 Tag
                    '   1 Tag geht auf den letzten Tag vor dem Sommer
                    Dim datWorkDate As Date
                    datWorkDate = CDate(rowNaechsteFerien(0).Item("Sommervon")).AddMonths(0)
                    ' The school year ends the day before the next Sommervon.
                    Ende = datWorkDate.AddDays(-1)
                    If Ende.DayOfWeek = DayOfWeek.Sunday Then
                        Ende = Ende.AddDays(-2)
                    ElseIf Ende.DayOfWeek = DayOfWeek.Saturday Then
                        Ende = Ende.AddDays(-1)
                    End If
                    Exit Function
                Else
                    Return CDate("31.7." & datCallDate.AddMonths(12).Year.ToString)
                End If
            End If
        Else
            'es gibt Ferien in diesem Jahr
            If RaldeRix.DataRowNotNull(rowFerien(0), "Sommervon") Then
                'liegt der Anfang des Sommers (Sommervon) nach dem datCallDate,
                '   also in diesem Jahr?
                If CDate(rowFerien(0).Item("Sommervon")) > datCallDate Then
                    'Sommerferien dieses Jahres
                    strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
                        " Jahr=" & datCallDate.AddMonths(0).Year.ToString
                    Dim rowAktuellFerien As DataRow() = dsLehrerkalender.Tables("Ferien").Select(strSelect)
                    'kein data in diesem Jahr
                    If rowAktuellFerien.Length = 0 Then
                        Return CDate("31.7." & (datCallDate.AddMonths(0).Year).ToString)
                    Else
                        'rowAktuellFerien(0) hat Werte, das dieses Jahr existiert
                        If RaldeRix.DataRowNotNull(rowAktuellFerien(0), "Sommervon") Then
                            'DAS ENDE ist der ANFANG des nächsten SOMMERS (SommerVON) minus 1 Tag
                            '   1 Tag geht auf den letzten Tag vor dem Sommer
                            Dim datWorkDate As Date
                            datWorkDate = CDate(rowAktuellFerien(0).Item("Sommervon")).AddMonths(0)
                            Ende = datWorkDate.AddDays(-1)
                            If Ende.DayOfWeek = DayOfWeek.Sunday Then
                                Ende = Ende.AddDays(-2)
                            ElseIf Ende.DayOfWeek = DayOfWeek.Saturday Then
                                Ende = Ende.AddDays(-1)
                            End If
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' Summer has already started, so datCallDate belongs to the new school year, which
            ' ends before next year's Sommervon.
            If RaldeRix.DataRowNotNull(rowFerien(0), "Sommervon") Then
                'ist der Anfang des Sommers (Sommervon) am oder vor dem datCallDate,
                '   also im laufenden Jahr?
                If CDate(rowFerien(0).Item("Sommervon")) <= datCallDate Then
                    'Sommerferien des nächsten Jahres
                    strSelect = "Bundesland='" & Bundesland.NameAktuell & "' and" & _
                        " Jahr=" & datCallDate.AddMonths(12).Year.ToString
                    Dim rowNaechsteFerien As DataRow() = dsLehrerkalender.Tables("Ferien").Select(strSelect)
                    'data im nächsten Jahr?
                    If rowNaechsteFerien.Length = 0 Then
                        Return CDate("31.7." & (datCallDate.AddMonths(12).Year).ToString)
                    Else
                        If RaldeRix.DataRowNotNull(rowNaechsteFerien(0), "Sommervon") Then
                            'DAS ENDE ist der ANFANG des nächsten SOMMERS (SommerVON) minus 1 Tag
                            '   1 Tag geht auf den letzten Tag vor dem Sommer
                            Dim datWorkDate As Date
                            datWorkDate = CDate(rowNaechsteFerien(0).Item("Sommervon"))
                            Ende = datWorkDate.AddMonths(0).AddDays(-1)
                            If Ende.DayOfWeek = DayOfWeek.Sunday Then
                                Ende = Ende.AddDays(-2)
                            ElseIf Ende.DayOfWeek = DayOfWeek.Saturday Then
                                Ende = Ende.AddDays(-1)
                            End If
                            Exit Function
                        End If
                    End If
                End If
            End If

            'nix Sinnvolles gibbet...
            Return CDate("31.7." & datCallDate.AddMonths(0).Year.ToString)
        End If
    End Function

    '**
    '** Name: Schuljahr.Halbjahr
    '** Beschreibung: Gibt das Halbjahr zurück, in das das Datum fällt.
    '** Parameter: datCallDate Datum
    '** Aufruf: Halbjahr(datAktuellerTag)
    '** Rückgaben: Datum
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '** Überarbeitet: 5.12.2008
    '*
    Public Shared Function Halbjahr(ByVal datCallDate As Date) As Date
        ' HalbjahrDatum returns the default Date when it finds no single row or the field is null.
        ' The test below treats that value as "not found".
        Halbjahr = HalbjahrDatum(datCallDate)
        'wurde kein Halbjahr im Datum gefunden?
        If Halbjahr = CDate("#12:00:00 AM#") Then
            'der 15.2. als Standard
            Halbjahr = CDate("15.02." & Schuljahr.Ende(datCallDate).Year.ToString)
            'ist der Tag ein Sonntag, ein Feiertag oder ein Ferientag?
            'dann einen Tag zurück
            While _
                Halbjahr.DayOfWeek = DayOfWeek.Sunday OrElse _
                FreieTage.FeierTag(Halbjahr) OrElse _
                FreieTage.FerienTag(Halbjahr)
                ' The loop only steps backward, so the fallback half-year date is never later than
                ' 15.2.
                Halbjahr = Halbjahr.AddDays(-1)
            End While
        End If
    End Function

    '**
    '** Name: Schuljahr.HalbjahrAnfang
    '** Beschreibung: Gibt den Anfang des Halbjahres zurück, in das das Datum fällt.
    '** Parameter: datCallDate Datum
    '** Aufruf: HalbjahrAnfang(datAktuellerTag)
    '** Rückgaben: Datum
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '*
    Public Shared Function HalbjahrAnfang(ByVal datCallDate As Date) As Date
        HalbjahrAnfang = Schuljahr.Begin(datCallDate)
        ' The half-year date itself counts as part of the first half. Only later dates start the
        ' second half on that date.
        If datCallDate <= Schuljahr.Halbjahr(datCallDate) Then
        Else
            HalbjahrAnfang = Halbjahr(datCallDate)
        End If
    End Function

    '**
    '** Name: Schuljahr.HalbjahrEnde
    '** Beschreibung: Gibt das Ende des Halbjahres zurück, in das das Datum fällt.
    '** Parameter: datCallDate Datum
    '** Aufruf: HalbjahrEnde(datAktuellerTag)
    '** Rückgaben: Datum
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '*
    Public Shared Function HalbjahrEnde(ByVal datCallDate As Date) As Date
        ' This uses Halbjahr, which has the 15.2. fallback, as does HalbjahrAnfang.
        HalbjahrEnde = Halbjahr(datCallDate)
        If datCallDate <= HalbjahrEnde Then
        Else
            HalbjahrEnde = Ende(datCallDate)
        End If
    End Function

    '**
    '** Name: Schuljahr.Halbjahrdatum
    '** Beschreibung: Gibt das Halbjahrdatum des Halbjahres zurück, in das das Datum fällt.
    '** Parameter: datCallDate Datum
    '** Aufruf: Halbjahrdatum(datAktuellerTag)
    '** Rückgaben: Datum
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '*
    Public Shared Function HalbjahrDatum(ByVal datCallDate As Date) As Date
        'rufe EIN Halbjahr-Datum ab
        Dim strSelect As String
        ' Both tables are keyed by the year the school year ends. Example: for a school year from
        ' 2014 to 2015, the key is 2015.
        Dim rows As DataRow()

        'suche im Bundesland
        Dim strBundesland As String = Bundesland.NameAktuell
        ' Only the default setting looks in the Halbjahr table first. If no single row with a date
        ' is found there, the search continues in Ferien.
        If strBundesland = Bundesland.Grundeistellung Then
            'suche bei den Grundeinstellungen
            strSelect = "Jahr='" & Schuljahr.Ende(datCallDate).Year.ToString & "'"
            rows = dsLehrerkalender.Tables("Halbjahr").Select(strSelect)
            ' Exactly one match is required. With zero or several rows, the lookup is skipped.
            If rows.Length = 1 Then
                If RaldeRix.DataRowNotNull(rows(0), "datum") Then
                    HalbjahrDatum = CDate(rows(0).Item("datum"))
                    Exit Function
                End If
            End If
        End If

        'im Bundesland nachschauen
        strSelect = "Bundesland='" & strBundesland & _
            "' and Jahr='" & Schuljahr.Ende(datCallDate).Year.ToString & "'"
        rows = dsLehrerkalender.Tables("Ferien").Select(strSelect)
        ' If the row count is not exactly 1, nothing is assigned, and the default Date is
        ' returned.
        If rows.Length = 1 Then
            If RaldeRix.DataRowNotNull(rows(0), "Halbjahr") Then
                HalbjahrDatum = CDate(rows(0).Item("Halbjahr"))
            Else
                HalbjahrDatum = Nothing
            End If
        End If
    End Function

    '**
    '** Name: Schuljahr.HalbjahrIntrvall
    '** Beschreibung: Gibt True zurück, wenn das Datum nach dem 1.1. des Schuljahres und
    '**                vor dem Ende des Schuljahres minus drei Monate liegt.
    '** Parameter: datCallDate Datum
    '** Aufruf: HalbjahrIntrvall(datAktuellerTag)
    '** Rückgaben: True bzw False
    '** Seiteneffekte: keine
    '** Datum: 6.4.2006
    '** Überarbeitet: 11.12.2009
    '** Änderungen: Funktion vereinfacht
    '*
    Public Shared Function HalbjahrIntrvall(ByVal datCallDate As Date) As Boolean
        'AktuellerTag in Jahr
        Dim datEndeDesSchuljahres As Date = Schuljahr.Ende(datAktuellertag)
        ' The window is taken from the school year of datAktuellertag, not that of datCallDate.
        ' Both bounds are exclusive. Example: with an end of 31.7.2015, AddMonths(-3) gives
        ' 30.4.2015, so the window runs from 2.1. to 29.4.2015.
        If _
            datCallDate > CDate("1.1." & datEndeDesSchuljahres.Year.ToString) And
            datCallDate < datEndeDesSchuljahres.AddMonths(-3) Then
            HalbjahrIntrvall = True
        Else
            HalbjahrIntrvall = False
        End If
    End Function

    '**
    '** Name: Schuljahr.Loeschen
    '** Beschreibung: Löscht alle Datensätze des aktuellen Schuljahres.
    '** Aufruf: Loeschen
    '** Datum: 17.02.06
    '** Überarbeitet: 29.5.2008
    '*
    Public Shared Function Loeschen() As Boolean
        ' The range covers the school year of datAktuellertag, from its start through its end,
        ' both dates included.
        Dim datBeginn As Date = Schuljahr.Begin(datAktuellertag)
        Dim datEnde As Date = Schuljahr.Ende(datAktuellertag)

        Dim rowData As DataRow()
        Dim intCounter As Integer
        Dim intStartJahr As Integer = datBeginn.Year
        ' The dates are turned into text with the current culture inside the filter, so the
        ' filter's comparison depends on that format.
        Dim strSelect As String = "Datum >= '" & datBeginn & "' AND Datum <= '" & datEnde & "'"

        'Stunden:
        rowData = dsLehrerkalender.Tables("Stunden").Select(strSelect)
        If rowData.Length > 0 Then
            ' Select returns a separate array, so marking rows with Delete while iterating does
            ' not disturb the loop. Rows are only marked here; they leave the store when the
            ' changes are written back.
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If

        'Noten:
        rowData = dsLehrerkalender.Tables("NotenDaten").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If

        'Beurteilungen:
        rowData = dsLehrerkalender.Tables("Beurteilungen").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If

        'Anwesenheit:
        rowData = dsLehrerkalender.Tables("AnwesenheitsDaten").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If

        'Freie Tage:
        rowData = dsLehrerkalender.Tables("FreieTage").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If

        'Aufsichten:
        strSelect = "jahr = " & intStartJahr.ToString
        rowData = dsLehrerkalender.Tables("AufsichtRaum").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If
        'Fächer:
        rowData = dsLehrerkalender.Tables("Fach").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If
        'Klassen
        rowData = dsLehrerkalender.Tables("Klasse").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If
        'Räume
        rowData = dsLehrerkalender.Tables("Raum").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If
        'Halbjahre
        strSelect = "jahr = " & (intStartJahr + 1).ToString
        rowData = dsLehrerkalender.Tables("Halbjahr").Select(strSelect)
        If rowData.Length > 0 Then
            For intCounter = 0 To rowData.Length - 1
                rowData(intCounter).Delete()
            Next intCounter
        End If
    End Function

    '**
    '** Name: Schuljahr.WeekCount
    '** Beschreibung: Gibt die Wochennummer des übergebenen Datums des Schuljahres zurück.
    '**                Der Unterschied zu Function.WeekCount ist, dass die Wochennummer für das
    '**                Halbjahr in diesem Fall stets größer als Null ist.
    '** Parameter: Date
    '** Aufruf: WeekCount(Datum)
    '** Rückgaben: 0 bei Datum vor Schulbeginn, sonst die Anzahl Wochen seit Schulbeginn, wobei die
    '**            erste Woche eins ist
    '**            (Feiertage werden noch nicht berücksichtigt)
    '** Seiteneffekte: keine
    '** Datum: 17.02.06
    '*
    Public Shared Function WeekCount(ByVal datCallDate As Date) As Integer
        Dim datBeginn As Date

        'Nummer der Woche festsetzen
        WeekCount = 0
        ' A date before the school year start gives 0.
        datBeginn = Schuljahr.Begin(datCallDate)
        'Ist das datCallDate kleiner als der Schulbeginn?
        If datCallDate < datBeginn Then
            'ja, return 0
            Exit Function
        End If
        WeekCount = 1
        ' This moves datBeginn to the Saturday of its week, Monday-based, so week 1 ends on that
        ' Saturday. Example: a Wednesday start (DayOfWeek 3) shifts by -3+1+5 = +3 days. A Sunday
        ' (0) shifts +6 to the following Saturday.
        datBeginn = datBeginn.AddDays(-CInt(datBeginn.DayOfWeek) + 1 + 5)
        ' Each Saturday that lies before datCallDate adds a week, so a new week begins on Sunday.
        ' Example: with week 1 ending Saturday, the next Monday gives 2.
        While datBeginn < datCallDate
            WeekCount = WeekCount + 1
            datBeginn = datBeginn.AddDays(7)
        End While
    End Function


End Class
