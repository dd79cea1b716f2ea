''' <summary>
''' Runs the program's save and shutdown steps, reads dates out of the planning grids, and keeps the
''' trial and activation state together with backups of the database files. Edits are made to rows
''' of the shared dataset dsLehrerkalender and only reach the database when Speichern or
''' GrundEinstellungenSpeichern pass the tables to AdoAdapterUpdate. The shared flag
''' boolTrzydziesciDni is set by Test30TageDatei and ProgRegPor, and it decides whether those two
''' save routines write anything. PathExecutableVerzeichnisname must run before Hardware, and
''' Hardware must run before SysDat, Test30TageDatei or PHNPor, because they read
''' ExecutableVerzeichnisname, SystemRoot and the machine values that Hardware fills. Backups use
''' three suffixes: .tlnk from BackupSafe, .wlnk from BenutzerArchivieren, and .llnk, which
''' AllDatenRestore reads from the shared Daten folder.
''' </summary>
Public Class Verwaltung
    Public Shared Function BetaTest() As Boolean
        'Beta Programm version

        Dim Datum As Date = CDate("1 / 6 / 2005")
        Dim Meldung As String
        ' The deadline is one month after the fixed start date, minus one day. If the start date
        ' is the first of a month, the deadline is the last day of that month. The comparison uses
        ' >, so the deadline day itself still passes. A True result means the period is over and
        ' the message has been shown.
        If datHeute > Datum.AddMonths(1).AddDays(-1) Then
            Meldung = strProgrammName & " ß-Version." & System.Environment.NewLine & System.Environment.NewLine
            Meldung = Meldung + "Die Testzeit dieser Version  ist am   " + (Datum.AddMonths(1).AddDays(-1)).ToString("d. MMMM yyy") + "   abgelaufen." & System.Environment.NewLine & System.Environment.NewLine
            Meldung = Meldung + "Besorgen Sie sich bitte ein Update. Ihre Daten werden somit erhalten." & System.Environment.NewLine & System.Environment.NewLine

            MessageBox.Show(Meldung, "LehrerNotenKalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If

        ' False means the test period is still running.
        Return False
    End Function


    Public Shared Sub Speichern()
        ' With the flag set, only the Rozpoznawcza table is written, and then activation is
        ' offered. ProgRegPor clears the flag only for a full activation, so only that outcome
        ' goes on to the complete save below. A declined prompt or a light activation returns
        ' here.
        If boolTrzydziesciDni Then
            AdoAdapterUpdate("Rozpoznawcza")
            Vollversion()
            If boolTrzydziesciDni Then
                Return
            End If
        End If

        'freie Lehrertage leer Sätze löschen
        Jahresplan.FreieLehrerTageSaetzeLoeschen()

        'Schüler leer Sätze löschen
        Schueler.SchuelerZeroLoeschen()

        'Stunden1 leer Sätze löschen
        Stunden.TabelleLeereOderBlankSaetzeLoeschen("Stunden1")

        'Stunden7 leer Sätze löschen
        Stunden.TabelleLeereOderBlankSaetzeLoeschen("Stunden7")


        ' Empty rows were removed above, before this point, so they are not written back. Each
        ' call writes the in-memory changes of one table. Rozpoznawcza is written here too, so the
        ' customer, PHN and registration values set by the methods below are stored.
        AdoAdapterUpdate("Stunden")
        AdoAdapterUpdate("FreieTage")
        AdoAdapterUpdate("Fach")
        AdoAdapterUpdate("Klasse")
        AdoAdapterUpdate("Raum")
        AdoAdapterUpdate("AufsichtRaum")
        AdoAdapterUpdate("Schueler")
        AdoAdapterUpdate("NotenDaten")
        AdoAdapterUpdate("SchuelerDaten")
        AdoAdapterUpdate("Beurteilungen")
        AdoAdapterUpdate("Grundeinstellungen")
        AdoAdapterUpdate("AnwesenheitsDaten")
        AdoAdapterUpdate("Halbjahr")
        AdoAdapterUpdate("Rozpoznawcza")
        AdoAdapterUpdate("Stunden1")
        AdoAdapterUpdate("Stunden7")

    End Sub

    Public Shared Sub GrundEinstellungenSpeichern()
        ' Nothing is written while the flag is set, not even the settings tables.
        If boolTrzydziesciDni Then
            Return
        End If
        AdoAdapterUpdate("Fach")
        AdoAdapterUpdate("Klasse")
        AdoAdapterUpdate("Raum")
        AdoAdapterUpdate("AufsichtRaum")
        AdoAdapterUpdate("Grundeinstellungen")
        AdoAdapterUpdate("Halbjahr")
        AdoAdapterUpdate("Rozpoznawcza")

        ' Each table written above is filled again, so the in-memory rows match what the database
        ' now holds.
        AdoAdapterFill("Fach")
        AdoAdapterFill("Klasse")
        AdoAdapterFill("Raum")
        AdoAdapterFill("AufsichtRaum")
        AdoAdapterFill("Grundeinstellungen")
        AdoAdapterFill("Halbjahr")
        AdoAdapterFill("Rozpoznawcza")
    End Sub

    Public Shared Sub Ende()
        ' End stops the process at once, so any work after a call to Ende never runs.
        Speichern()
        End
    End Sub

    Public Shared Sub Ende(ByVal NoUpdate As Boolean)
        ' This saves only when the argument is True. False ends the program without writing
        ' anything.
        If NoUpdate Then
            Speichern()
        End If
        End
    End Sub


    Public Shared Function Datum(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, Optional ByVal FlexGridRow As Integer = 0, Optional ByVal FlexGridCol As Integer = 0) As Date

        ' Grid names are compared case-insensitively. Each grid keeps its date in a different
        ' place, so the branch decides which cell is read.
        If FlexGrid.Name.ToLower = "flgrStundenplan".ToLower Then
            ' In the timetable grid, row 1 of the current column holds the date. Years before 1900
            ' return Nothing, which for a Date is DateTime.MinValue.
            If CDate(FlexGrid.Item(1, FlexGrid.Col)).Year < 1900 Then
                Return Nothing
            End If
            Return CDate(FlexGrid.Item(1, FlexGrid.Col))
        ElseIf FlexGrid.Name.ToLower = "flgrJahresplan".ToLower And (FlexGridRow > 0 And FlexGridCol > 0) Then
            ' Column 39 holds a base date and the cell holds a day number counted from 1. With a
            ' base date on the first of a month and a cell value of 15, the result is base plus 14
            ' days, which is the 15th.
            Return CDate(FlexGrid.Item(FlexGridRow, 39)).AddDays((CInt(FlexGrid.Item(FlexGridRow, FlexGridCol)) - 1))
        ElseIf FlexGrid.Name.ToLower = "flgrJahresplan".ToLower Then
            ' Without explicit coordinates, the current row and column are used. An empty base
            ' date gives the same 1900 placeholder that the error branch returns.
            If CStr(FlexGrid.Item(FlexGrid.Row, 39)) = Nothing Then
                Return CDate("1.1.1900")
            Else
                Return CDate(FlexGrid.Item(FlexGrid.Row, 39)).AddDays((CInt(FlexGrid.Item(FlexGrid.Row, FlexGrid.Col)) - 1))
            End If
        ElseIf FlexGrid.Name.ToLower = "flgrSchultag".ToLower Then
            Return CDate(FlexGrid.Item(3, 26))
        Else
            ' Unknown grids show an error number and get the 1900 placeholder instead of throwing.
            MessageBox.Show("Lanroto.Verwaltung.Datum, Fehler #0006# " & System.Environment.NewLine & System.Environment.NewLine & " ", "LehrerNotenkalender", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return CDate("1.1.1900")
        End If
    End Function

    Public Shared Function Schreibschutz(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean
        ' Write protection only applies when boolTest is True. Otherwise every grid stays
        ' editable.
        If boolTest = False Then
            Return False
        End If
        ' A cell dated before the start of the school year that contains today is read-only. Datum
        ' returns the 1900 placeholder or MinValue for empty or unknown cells, so those cells also
        ' count as read-only whenever Schuljahr.Begin gives a later date.
        If Verwaltung.Datum(FlexGrid) < Schuljahr.Begin(datHeute) Then
            Message.Schulwoche.Schreibschutz()
            Return True
        End If
        Return False
    End Function


    Public Shared Function Hardware() As Boolean
        OSRegisteredUser = HardwareAndSystemWin32(Verwaltung.ExecutableVerzeichnisname, "Win32_OperatingSystem", "RegisteredUser")
        SystemName = HardwareAndSystemWin32(Verwaltung.ExecutableVerzeichnisname, "Win32_LogicalDisk", "SystemName")
        Produktversion = Application.ProductVersion
        ' The four OS version parts are joined without separators. Major 5, minor 1, build 2600
        ' and revision 0 become "5126000".
        Version = CStr(System.Environment.OSVersion.Version.Major) & System.Environment.OSVersion.Version.Minor & System.Environment.OSVersion.Version.Build & System.Environment.OSVersion.Version.Revision

        Dim sTmp As String
        Dim sTmp1 As String
        Dim sTmp2 As String
        Dim Env As DictionaryEntry
        ' Keys are matched exactly and case-sensitively. Any processor variable that is missing
        ' leaves its part Nothing, and the & operator treats that as an empty string in Processor.
        For Each Env In System.Environment.GetEnvironmentVariables()
            If CStr(Env.Key) = "PROCESSOR_IDENTIFIER" Then
                If CStr(Env.Value).IndexOf(",") > 0 Then
                    ' This keeps the length of the text after ", ", not the text itself. "x86
                    ' Family 6 Model 15, GenuineIntel" leaves "GenuineIntel", whose length of 12
                    ' becomes "12". If no comma appears after the first character, the fixed "99"
                    ' is used.
                    sTmp = CStr((CStr(Env.Value)).Remove(0, CStr(Env.Value).IndexOf(",") + 2).Length)
                Else
                    sTmp = "99"
                End If
                sTmp = CharOutCode(sTmp)
            Else
                If CStr(Env.Key) = "PROCESSOR_LEVEL" Then
                    sTmp1 = CStr(Env.Value)
                    sTmp1 = CharOutCode(sTmp1)
                Else
                    If CStr(Env.Key) = "PROCESSOR_REVISION" Then
                        sTmp2 = CStr(Env.Value)
                        sTmp2 = CharOutCode(sTmp2)
                    Else
                        If CStr(Env.Key) = "SystemRoot" Then
                            ' SystemRoot is captured here, so SysDat and Test30TageDatei depend on
                            ' Hardware having run first.
                            SystemRoot = CStr(Env.Value)
                        End If
                    End If
                End If
            End If
        Next

        Processor = (sTmp & sTmp1 & sTmp2)
        ' The result is always True. The values are passed on only through the shared properties.
        Return True
    End Function

    Public Shared Function Test30TageDatei() As System.Windows.Forms.DialogResult

        Dim SysDatName As String
        Dim SysDatCreation As Date
        Dim SysDatWrite As Date
        Dim holdTestDni As Integer
        SysDatName = Verwaltung.SysDat

        ' The marker file's two timestamps encode when the trial started. If the marker is
        ' missing, this is treated as a first start, unless a valid registration number already
        ' exists.
        If System.IO.File.Exists(Verwaltung.SystemRoot & "\" & SysDatName) Then
            SysDatWrite = System.IO.File.GetLastWriteTime(Verwaltung.SystemRoot & "\" & SysDatName)
            SysDatCreation = System.IO.File.GetCreationTime(SystemRoot & "\" & SysDatName)
            ' Suppose the first start happened in year T and the marker's write time was set to
            ' year C. Then the creation year was stored as 2C−T. The gap here, write year minus
            ' creation year, is T−C, and adding it to the write year gives back T. So Test30Dni is
            ' the day, month and year of the first start.
            holdTestDni = SysDatWrite.Year - SysDatCreation.Year
            Test30Dni = CDate(SysDatCreation.Day.ToString & "." & SysDatCreation.Month.ToString & "." & (SysDatWrite.Year + holdTestDni).ToString & " " & SysDatCreation.ToString("h:m:s"))
            ' Paths that only set the flag reach End Function without a Return, so in those cases
            ' the caller receives DialogResult.None.
            Select Case LanrotoVersionPor(LanrotoVersionLesen())
                Case 2
                    modLehrerkalenderIni.boolTrzydziesciDni = False
                Case 4
                    ' A registered light version keeps running, but once TestDni days have passed
                    ' since the first start the flag is set, and the save routines then stop
                    ' writing.
                    If System.DateTime.Now >= Test30Dni.AddDays(TestDni) Then
                        modLehrerkalenderIni.boolTrzydziesciDni = True
                        If System.DateTime.Now >= Schuljahr.Ende(Test30Dni) Then
                        End If
                    Else
                        modLehrerkalenderIni.boolTrzydziesciDni = False
                    End If
                Case Else
                    ' An unregistered copy past the trial period must either answer the prompt or
                    ' go through frmProgLight. A No answer returns Abort. The dialog's Cancel or
                    ' OK is passed on as it is, and any other dialog result falls through to None.
                    If System.DateTime.Now >= Test30Dni.AddDays(TestDni) Then
                        If Message.Verwaltung.Test30Dni = System.Windows.Forms.DialogResult.No Then
                            Return System.Windows.Forms.DialogResult.Abort
                        Else
                            Dim frmProgList As New frmProgLight
                            Select Case frmProgList.ShowDialog
                                Case System.Windows.Forms.DialogResult.Cancel
                                    Return System.Windows.Forms.DialogResult.Cancel
                                Case System.Windows.Forms.DialogResult.OK
                                    Return System.Windows.Forms.DialogResult.OK
                            End Select


                        End If
                    Else
                        If System.DateTime.Now < Test30Dni.AddDays(TestDni) Then
                            modLehrerkalenderIni.boolTrzydziesciDni = False
                        ElseIf LanrotoVersionPor(LanrotoVersionLesen) = 4 Then
                            modLehrerkalenderIni.boolTrzydziesciDni = True
                        Else
                            modLehrerkalenderIni.boolTrzydziesciDni = False
                        End If
                    End If

            End Select
        Else
            ' A missing marker on an installation that already has a registration number is
            ' reported as damaged, instead of starting a new trial period.
            If LanrotoVersionPor(LanrotoVersionLesen()) > 0 Then
                Message.Verwaltung.SysDatBeschaedigt()
                Return System.Windows.Forms.DialogResult.Abort
            End If
            'it is the first time and xxx.SYS no exists, so copy it
            System.IO.File.Copy(System.Environment.SystemDirectory & "\" & SysDatName, Verwaltung.SystemRoot & "\" & SysDatName, True)

            SysDatWrite = System.IO.File.GetLastWriteTime(System.Environment.SystemDirectory & "\" & SysDatName)

            'save sysdatename with creationtime one day off
            SysDatCreation = SysDatWrite.AddDays(-1)
            System.IO.File.SetLastWriteTime(Verwaltung.SystemRoot & "\" & SysDatName, SysDatCreation)

            holdTestDni = Today.Year - SysDatCreation.Year
            ' The creation year is pushed back by the gap between the current year and the write
            ' year. This is the value the trace above decodes again.
            SysDatCreation = CDate(Today.Day.ToString & "." & Today.Month.ToString & "." & (SysDatCreation.Year - holdTestDni).ToString & " " & Now.ToString("h:m:s"))

            System.IO.File.SetCreationTime(Verwaltung.SystemRoot & "\" & SysDatName, SysDatCreation)

            Return System.Windows.Forms.DialogResult.OK
        End If
    End Function

    Public Shared Function Vollversion() As Boolean
        ' Declining the prompt returns False without asking for a key. Otherwise the result of the
        ' key entry in ProgrammAktivierung is returned.
        If Message.Verwaltung.VollVersion = System.Windows.Forms.DialogResult.No Then
            Return False
        End If
        If ProgrammAktivierung() Then
            Return True
        End If
        Return False

    End Function


    Public Shared Function SysDat() As String

        ' The order of the names decides which marker is chosen when more than one of them
        ' qualifies.
        Dim arSysDat As New ArrayList
        arSysDat.Add("mouse.drv")
        arSysDat.Add("keyboard.drv")
        arSysDat.Add("sound.drv")
        arSysDat.Add("vga.drv")
        arSysDat.Add("system.drv")
        arSysDat.Add("timer.drv")
        arSysDat.Add("netware.drv")
        arSysDat.Add("comm.drv")
        arSysDat.Add("wfwnet.drv")
        Dim arSys As String

        'Suche SysDatName 
        For Each arSys In arSysDat
            If System.IO.File.Exists(System.Environment.SystemDirectory & "\" & arSys) Then
                If System.IO.File.Exists(Verwaltung.SystemRoot & "\" & arSys) Then
                    ' A name that exists in both places is only taken when the system-directory
                    ' copy is exactly one day newer than the one in SystemRoot, the offset
                    ' Test30TageDatei creates. Pairs without that offset are skipped.
                    If System.IO.File.GetLastWriteTime(System.Environment.SystemDirectory & "\" & arSys) = (System.IO.File.GetLastWriteTime(Verwaltung.SystemRoot & "\" & arSys)).AddDays(1) Then
                        Return arSys
                        'eine Datei, die nicht gesucht, aber angelengt war. Diese Datei gibt es wahrscheinlicher 
                        'an beiden Stellen.   System macht diese Datei automatich beim Windowsstart 
                    End If
                Else
                    ' A name present in the system directory but not yet in SystemRoot is returned
                    ' at once, and Test30TageDatei then creates the SystemRoot copy.
                    Return arSys
                    'die Datei gibt es nur in Windows und 
                    'ist de facto unter normalen Umständen nicht von der Platte löscharbar
                End If
            End If
        Next arSys

        ' es ist die 1. Programmstart
        Dim SysDate As Date
        Dim SysDatName As String
        SysDatName = "mouse.drv"
        SysDate = CDate("10.12.1999 13:00")

        ' When no candidate qualifies, a file with the first candidate's name is created in the
        ' system directory with fixed timestamps. If writing there fails, the exception reaches
        ' the caller, because nothing here catches it.
        Dim sw As IO.StreamWriter = New IO.StreamWriter(System.Environment.SystemDirectory & "\" & SysDatName, True, System.Text.Encoding.UTF8)
        sw.WriteLine(SysDatName)
        sw.Close()
        System.IO.File.SetLastWriteTime(System.Environment.SystemDirectory & "\" & SysDatName, SysDate)
        System.IO.File.SetCreationTime(System.Environment.SystemDirectory & "\" & SysDatName, SysDate)
        Return SysDatName

    End Function


    Public Shared Function PHNPor(ByVal PHNWert As String) As Boolean
        ' Only a 34-character value is accepted. Just the first 28 characters are compared with
        ' the ID built for this machine, so the last six are ignored.
        If PHNWert.Length <> 34 Then
            Return False
        End If

        ' This uses the machine values filled by Hardware. If those values change, an existing PHN
        ' no longer matches.
        Dim holdPHN As String = SystemID(SystemName, Produktversion, Version, Processor, 3)
        holdPHN = holdPHN.Substring(0, 28)
        PHNWert = PHNWert.Substring(0, 28)
        If holdPHN = PHNWert Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function KundenNummerSpeichern(ByVal Eingabe As String) As Boolean
        ' In VB, comparing a string with Nothing is also true for "", so empty input is rejected
        ' in the same way as null.
        If Eingabe = Nothing Or RaldeRix.IsBlank(Eingabe) Then
            Return False
        End If
        Dim strFilter As String
        Dim arRow() As DataRow
        'Testen Name und Password mit Datei
        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        ' The value is written only when exactly one row belongs to the user. The change stays in
        ' memory until Rozpoznawcza is saved.
        If arRow.Length = 1 Then
            arRow(0).Item("KundenNummer") = Eingabe
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function KundenNummerLesen() As String
        Dim strFilter As String
        Dim arRow() As DataRow

        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        ' When no row exists for the user, Nothing is returned. When several rows exist, the first
        ' one is read.
        If arRow.Length = 0 Then
            Return Nothing
        End If
        If DataRowNotNull(arRow(0), "KundenNummer", Nothing, Nothing, Nothing, Nothing) Then
            Return CStr(arRow(0).Item("KundenNummer"))
        Else
            Return Nothing
        End If

    End Function

    Public Shared Function PHNSpeichern(ByVal Eingabe As String) As Boolean
        If Eingabe = Nothing Or RaldeRix.IsBlank(Eingabe) Then
            Return False
        End If
        Dim strFilter As String
        Dim arRow() As DataRow
        'Testen Name und Password mit Datei
        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If arRow.Length = 1 Then
            ' An existing value is not overwritten, depending on what DataRowNotNull reports for
            ' PHN and RegistrierNummer. True is still returned when a matching row exists, even if
            ' nothing was written.
            If DataRowNotNull(arRow(0), "PHN", "RegistrierNummer", Nothing, Nothing, Nothing) = False Then
                arRow(0).Item("PHN") = Eingabe
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function PHNLesen() As String
        Dim strFilter As String
        Dim arRow() As DataRow

        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If arRow.Length = 0 Then
            Return Nothing
        End If
        If DataRowNotNull(arRow(0), "PHN", Nothing, Nothing, Nothing, Nothing) Then
            Return CStr(arRow(0).Item("PHN"))
        Else
            Return Nothing
        End If

    End Function

    Public Shared Function LanrotoVersionSpeichern(ByVal Eingabe As String) As Boolean
        If Eingabe = Nothing Or RaldeRix.IsBlank(Eingabe) Then
            Return False
        End If
        Dim strFilter As String
        Dim arRow() As DataRow
        'Testen Name und Password mit Datei
        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If arRow.Length = 1 Then
            ' The full key is stored, including its last six characters, and LanrotoVersionPor
            ' later reads only the first 28 of them.
            arRow(0).Item("RegistrierNummer") = Eingabe
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function LanrotoVersionLesen() As String
        Dim strFilter As String
        Dim arRow() As DataRow

        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If arRow.Length = 0 Then
            Return Nothing
        End If
        If DataRowNotNull(arRow(0), "RegistrierNummer", Nothing, Nothing, Nothing, Nothing) Then
            Return CStr(arRow(0).Item("RegistrierNummer"))
        Else
            Return Nothing
        End If

    End Function
    Public Shared Function LanrotoVersionPor(ByVal ProgRegNummer2 As String) As Integer
        'Return 4 - 30 Tage
        'Return 2 - Vollversion

        Dim holdProgRegNummer1 As String
        Dim holdProgRegNummer2 As String
        Dim holdPHN1 As String

        holdPHN1 = PHNLesen()

        ' A missing number counts as unregistered. Numbers shorter than 28 characters would make
        ' Substring throw.
        If ProgRegNummer2 = Nothing Then
            Return 0
        End If

        holdProgRegNummer2 = ProgRegNummer2

        holdProgRegNummer2 = holdProgRegNummer2.Substring(0, 28)
        ' Two comparison values are built from the stored PHN with Haslo, using modes 2 and 4. The
        ' first 28 characters of each are compared. A match with mode 2 wins over a match with
        ' mode 4.
        holdProgRegNummer1 = Haslo(holdPHN1, 2)
        holdPHN1 = Haslo(holdPHN1, 4)

        holdProgRegNummer1 = holdProgRegNummer1.Substring(0, 28)
        holdPHN1 = holdPHN1.Substring(0, 28)

        If holdProgRegNummer1 = holdProgRegNummer2 Then
            Return 2
        End If
        If holdPHN1 = holdProgRegNummer2 Then
            Return 4
        End If
        Return 0
    End Function

    Public Shared Function ProgRegPor(ByVal ProgRegNummer1 As String) As Boolean
        Dim holdProgRegNummer1 As String
        Dim holdPHN1 As String
        Dim holdProgRegNummer2 As String
        Dim holdKontroll1 As String
        Dim holdTstDatum As Date
        Dim holdstrDatumsString As String


        holdKontroll1 = ProgRegNummer1

        ' Keys must be exactly 34 characters. The first 28 are the check value and the last 6 are
        ' passed to PunktDatumIn.
        If Not holdKontroll1.Length = 34 Then
            Message.Verwaltung.ProgRegNummer()
            Return False
        End If

        holdstrDatumsString = holdKontroll1.Substring(28, 6)
        holdKontroll1 = holdKontroll1.Substring(0, 28)

        holdPHN1 = PHNLesen()
        holdProgRegNummer2 = holdPHN1

        holdProgRegNummer1 = Haslo(holdPHN1, 2)
        holdPHN1 = Haslo(holdPHN1, 4)

        holdProgRegNummer1 = holdProgRegNummer1.Substring(0, 28)
        holdPHN1 = holdPHN1.Substring(0, 28)

        ' The two branches mirror the results of LanrotoVersionPor. The key is stored only after a
        ' match, so a wrong key leaves the stored registration unchanged.
        If holdProgRegNummer1 = holdKontroll1 Then
            'Programm ist jetzt in Vollversion
            holdTstDatum = CDate(PunktDatumIn(holdstrDatumsString, 2)).AddDays(1)
            If IsDate(holdTstDatum) Then
            Else
                Message.Verwaltung.ProgRegNummer()
                Return False
            End If

            LanrotoVersionSpeichern(ProgRegNummer1)
            Message.Verwaltung.ProgRegVollversion()
            ' Clearing the flag lets the pending Speichern call go on to a full save.
            boolTrzydziesciDni = False
            Return True
        ElseIf holdPHN1 = holdKontroll1 Then
            'Programm ist jetzt light Version
            holdTstDatum = CDate(PunktDatumIn(holdstrDatumsString, 4)).AddDays(1)
            If IsDate(holdTstDatum) Then
            Else
                Message.Verwaltung.ProgRegNummer()
                Return False
            End If

            LanrotoVersionSpeichern(ProgRegNummer1)
            Message.Verwaltung.ProgRegLightVersion()
            ' The light version keeps the flag set, so Speichern still returns after writing
            ' Rozpoznawcza.
            boolTrzydziesciDni = True
            Return True

        Else
            Message.Verwaltung.ProgRegNummer()
            Return False
        End If

    End Function

    Public Shared Function PHNErstrellen(ByVal lblKundenNrErstellt As System.Windows.Forms.Label, ByVal txtPHN As System.Windows.Forms.TextBox) As Boolean

        'Zubereite Eingabeaufforderung damit
        '   Kundennummer, PHN eigegeben werden bzw. geändert, wenn gebracht

        Dim KundenNummer As String
        Dim AufforderungsText As String
        Dim AufforderungsTextTitel As String
        Dim AufforderungsTextCaption As String
        ' The customer number is only asked for when the label still shows the trial text or no
        ' PHN has been entered. Otherwise only the PHN check below runs.
        If lblKundenNrErstellt.Text = strTest30Dni Or txtPHN.Text = Nothing Then
            AufforderungsTextTitel = "Bitte geben Sie Ihre Kundennummer ein." & Environment.NewLine & " "
            AufforderungsTextCaption = strProgrammName & " - Kundennummer"
            AufforderungsText = "Kundennummer"

            KundenNummer = InputBox(AufforderungsTextTitel, AufforderungsTextCaption, AufforderungsText, _
            CInt((Screen.PrimaryScreen.Bounds.Width / 2) - 50), CInt((Screen.PrimaryScreen.Bounds.Height / 2) - 155))
            ' A rejected number ends the method before the PHN is touched. If storing the number
            ' finds no unique user row, the label keeps its old text.
            If KundenNrPor(KundenNummer) Then
                If KundenNummerSpeichern(KundenNummer) Then
                    lblKundenNrErstellt.Text = KundenNummer
                End If
            Else
                Message.Verwaltung.KundenNr()
                Return False
            End If
        End If

        ' The PHN is rebuilt only when the field no longer matches this machine. Its new value is
        ' also stored in Rozpoznawcza.
        If PHNPor(txtPHN.Text) = False Then
            txtPHN.Text = SystemID(SystemName, Produktversion, Version, Processor, 3)
            PHNSpeichern(txtPHN.Text)
        Else
            MessageBox.Show("PHN hat sich nicht geändert.", Lanroto.strProgrammName & " - Schultag", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        Return True

    End Function

    Public Shared Function LanrotoDatum() As Boolean
        'Bei fehlerhafter Datei False
        'Bei gültiger Datei True

        Dim strFilter As String
        Dim arRow() As DataRow

        'Testen Name und Password mit Datei
        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If arRow.Length = 0 Then
            Return False
        End If
        ' The stored date is moved forward to today on every normal run. A stored date later than
        ' today means the system clock now shows an earlier date than on a previous run.
        If DataRowNotNull(arRow(0), "letztesreorg", Nothing, Nothing, Nothing, Nothing) Then
            If CDate(arRow(0).Item("letztesreorg")) > datHeute Then
                ' With boolTest set, a later stored date is neither reported nor replaced.
                If boolTest = False Then
                    'Datum ist später als heute
                    Message.Verwaltung.LanrotoDatum()
                    End
                End If
            Else
                arRow(0).Item("letztesreorg") = CStr(datHeute)
            End If
        Else
            arRow(0).Item("letztesreorg") = CStr(datHeute)
        End If
        ' True is returned whenever a user row exists, including the case where the check above
        ' was skipped.
        Return True

    End Function

    Public Shared Function BackupSafe() As Boolean
        Dim strBenutzerPfad As String
        Dim strAlle As String

        strAlle = ExecutableVerzeichnisname & "Daten"
        strBenutzerPfad = strAlle & "\" & Passwort.BenutzerPfad

        ' The four per-user databases and the shared Lanroto06 database are copied into the user
        ' folder with the .tlnk suffix. BackupRestore and BenutzerRegUebernehmen roll back to
        ' these copies.
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto01.mdb", strBenutzerPfad & "\Lanroto01.tlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto02.mdb", strBenutzerPfad & "\Lanroto02.tlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto04.mdb", strBenutzerPfad & "\Lanroto04.tlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto07.mdb", strBenutzerPfad & "\Lanroto07.tlnk", True)
        System.IO.File.Copy(strAlle & "\Lanroto06.mdb", strBenutzerPfad & "\Lanroto06.tlnk", True)
    End Function

    Public Shared Function BackupRestore() As Boolean
        Dim strBenutzerPfad As String
        Dim strAlle As String

        strAlle = ExecutableVerzeichnisname & "Daten"
        strBenutzerPfad = strAlle & "\" & Passwort.BenutzerPfad

        ' Only the .tlnk copies of 02, 04 and 06 are checked before copying.
        If Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto02.tlnk") Or _
        Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto04.tlnk") Or _
        Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto06.tlnk") Then
            Message.Verwaltung.Restore()
            Return False
        End If

        System.IO.File.Copy(strBenutzerPfad & "\Lanroto01.tlnk", strBenutzerPfad & "\Lanroto01.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto02.tlnk", strBenutzerPfad & "\Lanroto02.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto04.tlnk", strBenutzerPfad & "\Lanroto04.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto07.tlnk", strBenutzerPfad & "\Lanroto07.mdb", True)
        ' Lanroto06 goes back to the shared Daten folder, not the user folder, mirroring where
        ' BackupSafe took it from.
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto06.tlnk", strAlle & "\Lanroto06.mdb", True)

    End Function

    Public Shared Function AllDatenRestore() As Boolean
        Dim strBenutzerPfad As String
        Dim strBenutzerName As String
        Dim strAlle As String

        strBenutzerName = ExecutableVerzeichnisname
        strBenutzerPfad = Passwort.BenutzerPfad

        'old data do not damage original
        Verwaltung.Speichern()

        strAlle = ExecutableVerzeichnisname & "Daten"
        strBenutzerPfad = strAlle & "\" & Passwort.BenutzerPfad

        ' The .llnk set is read from the shared Daten folder, not from the user folder.
        If Not System.IO.File.Exists(strAlle & "\Lanroto02.llnk") Or _
        Not System.IO.File.Exists(strAlle & "\Lanroto04.llnk") Then
            Message.Verwaltung.RestoreLoeschen()
            Return False
        End If

        System.IO.File.Copy(strAlle & "\Lanroto01.llnk", strBenutzerPfad & "\Lanroto01.mdb", True)
        System.IO.File.Copy(strAlle & "\Lanroto02.llnk", strBenutzerPfad & "\Lanroto02.mdb", True)
        System.IO.File.Copy(strAlle & "\Lanroto04.llnk", strBenutzerPfad & "\Lanroto04.mdb", True)
        System.IO.File.Copy(strAlle & "\Lanroto07.llnk", strBenutzerPfad & "\Lanroto07.mdb", True)
        ' The dataset is emptied and refilled, so no rows from before the restore remain in
        ' memory. FreieTage then reloads its own state from the new data.
        dsLehrerkalender.Clear()
        AdoAdapterFill()

        FreieTage.lesen()
        Return True
    End Function

    Public Shared Function BenutzerDatenRestore() As Boolean
        Dim strBenutzerPfad As String
        Dim strBenutzerName As String
        Dim strAlle As String

        strBenutzerName = ExecutableVerzeichnisname
        strBenutzerPfad = Passwort.BenutzerPfad

        'old data do not damage original
        Verwaltung.Speichern()

        strAlle = ExecutableVerzeichnisname & "Daten"
        strBenutzerPfad = strAlle & "\" & Passwort.BenutzerPfad

        ' The .wlnk set comes from BenutzerArchivieren.
        If Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto02.wlnk") Or _
        Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto04.wlnk") Then
            Message.Verwaltung.Restore()
            Return False
        End If

        System.IO.File.Copy(strBenutzerPfad & "\Lanroto01.wlnk", strBenutzerPfad & "\Lanroto01.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto02.wlnk", strBenutzerPfad & "\Lanroto02.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto04.wlnk", strBenutzerPfad & "\Lanroto04.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto07.wlnk", strBenutzerPfad & "\Lanroto07.mdb", True)

        dsLehrerkalender.Clear()
        AdoAdapterFill()

        FreieTage.lesen()
        Return True

    End Function

    Public Shared Function BeispielDatenRestore() As Boolean
        Dim strBenutzerPfad As String
        Dim strBenutzerName As String
        Dim strAlle As String

        strBenutzerName = ExecutableVerzeichnisname
        strBenutzerPfad = Passwort.BenutzerPfad

        'old data do not damage original
        Verwaltung.Speichern()

        strAlle = ExecutableVerzeichnisname & "Daten"
        strBenutzerPfad = strAlle & "\" & Passwort.BenutzerPfad

        If Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto02.wlnk") Or _
        Not System.IO.File.Exists(strBenutzerPfad & "\Lanroto04.wlnk") Then
            Message.Verwaltung.Restore()
            Return False
        End If

        System.IO.File.Copy(strBenutzerPfad & "\Lanroto01.wlnk", strBenutzerPfad & "\Lanroto01.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto02.wlnk", strBenutzerPfad & "\Lanroto02.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto04.wlnk", strBenutzerPfad & "\Lanroto04.mdb", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto07.wlnk", strBenutzerPfad & "\Lanroto07.mdb", True)

        ' The .tlnk rollback copies are also replaced with the archived set, so a later
        ' BackupRestore returns to this restored state rather than to the earlier data.
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto01.wlnk", strBenutzerPfad & "\Lanroto01.tlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto02.wlnk", strBenutzerPfad & "\Lanroto02.tlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto04.wlnk", strBenutzerPfad & "\Lanroto04.tlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto07.wlnk", strBenutzerPfad & "\Lanroto07.tlnk", True)

        dsLehrerkalender.Clear()
        AdoAdapterFill()

        FreieTage.lesen()
        Return True

    End Function
    Public Shared Function BeispielBenutzerRestore() As Boolean
        'Beispiel Benutzer Name und Passwort verändert

        Dim strFilter As String
        Dim arRow() As DataRow


        strFilter = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        arRow = dsLehrerkalender.Tables("Grundeinstellungen").Select(strFilter)
        ' Only the in-memory settings row for the current user is renamed, and nothing is saved
        ' here. The result is always False.
        If arRow.Length = 1 Then
            arRow(0).Item("Benutzer") = "Beispiel"
            arRow(0).Item("Passwort") = "beispiel"
        End If

        Return False
    End Function

    Public Shared Function AllRestore() As Boolean
        ' The registration values are read before the restore replaces the database files.
        ' BenutzerRegUebernehmen then writes them back into the restored data. The customer number
        ' goes through the shared property because that is where BenutzerRegUebernehmen reads it.
        KundenNummer = KundenNummerLesen()
        Dim holdPHN As String = PHNLesen()
        Dim holdLanrotoRegNummer As String = LanrotoVersionLesen()
        If Not AllDatenRestore() Then
            Return False
        End If
        Return BenutzerRegUebernehmen(holdPHN, holdLanrotoRegNummer)

    End Function
    Public Shared Function BenutzerRestore() As Boolean
        KundenNummer = KundenNummerLesen()
        Dim holdPHN As String = PHNLesen()
        Dim holdLanrotoRegNummer As String = LanrotoVersionLesen()
        If Not BenutzerDatenRestore() Then
            Return False
        End If
        Return BenutzerRegUebernehmen(holdPHN, holdLanrotoRegNummer)

    End Function

    Public Shared Function BenutzerRegUebernehmen(ByVal txtPHN As String, ByVal LanrotoRegNr As String) As Boolean
        'holt Name und Password vom Rozpoznawcza
        Dim arRow() As DataRow
        Dim strFilterName As String
        Dim holdNeuBesitzeName As String = "wieder"
        Dim holdKundennummerIntern As String

        holdKundennummerIntern = KundenNummer
        ' A row whose owner name is 'Leer' is taken over for the current user. If there is not
        ' exactly one such row, the row is looked up by the new owner name instead.
        strFilterName = "Besitzername='Leer'"
        arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilterName)
        If arRow.Length = 1 Then
            arRow(0).Item("Dateiname") = Passwort.BenutzerPfad
            arRow(0).Item("Passwort") = Passwort.Benutzerkennwort
            arRow(0).Item("Benutzer") = Passwort.Benutzernamen
            arRow(0).Item("Besitzername") = NeuerBenutzer.Besitzername
            arRow(0).Item("Dateiname") = Passwort.BenutzerPfad
            holdNeuBesitzeName = "neu "
        Else
            strFilterName = "Besitzername='" & Replace(NeuerBenutzer.Besitzername, "'", "''") & "'"
            arRow = dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilterName)
        End If

        If arRow.Length = 1 Then
            ' A row that points to another user folder means the restored data do not belong to
            ' this user. The .tlnk rollback is applied and the method returns False.
            If CStr(arRow(0).Item("Dateiname")) <> Passwort.BenutzerPfad Then
                Message.Verwaltung.BenutzerRestoreBeschaedigt()
                Verwaltung.BackupRestore()
                Return False
            End If
            ' A password mismatch also rolls back, and then ends the program entirely.
            If CStr(arRow(0).Item("Passwort")) <> Passwort.Benutzerkennwort Then
                Message.Verwaltung.BenutzerPasswordRestore()
                Verwaltung.BackupRestore()
                End
            End If

            If CStr(arRow(0).Item("Benutzer")) <> Passwort.Benutzernamen Then
                arRow(0).Item("Benutzer") = Passwort.Benutzernamen
            End If

            If DataRowNotNull(arRow(0), "RegistrierNummer", Nothing, Nothing, Nothing, Nothing) Then
                ' A differing carried-over registration number is accepted only if it is valid for
                ' the PHN now stored under the current user name. Empty carried-over values never
                ' overwrite stored ones.
                If CStr(arRow(0).Item("RegistrierNummer")) <> LanrotoRegNr Then
                    Dim holdLanrotoVersionPor As Integer = Verwaltung.LanrotoVersionPor(LanrotoRegNr)

                    Select Case holdLanrotoVersionPor
                        Case 2
                            'Vollversion
                            If holdKundennummerIntern <> Nothing Then
                                arRow(0).Item("KundenNummer") = holdKundennummerIntern
                            End If
                            If txtPHN <> Nothing Then
                                arRow(0).Item("PHN") = txtPHN
                            End If
                            If LanrotoRegNr <> Nothing Then
                                arRow(0).Item("RegistrierNummer") = LanrotoRegNr
                            End If
                        Case 4
                            'light Version
                            If holdKundennummerIntern <> Nothing Then
                                arRow(0).Item("KundenNummer") = holdKundennummerIntern
                            End If
                            If txtPHN <> Nothing Then
                                arRow(0).Item("PHN") = txtPHN
                            End If
                            If LanrotoRegNr <> Nothing Then
                                arRow(0).Item("RegistrierNummer") = LanrotoRegNr
                            End If
                        Case Else
                            ' An invalid carried-over number is treated as damaged data and rolled
                            ' back, like a path mismatch.
                            Message.Verwaltung.BenutzerRestoreBeschaedigt()
                            Verwaltung.BackupRestore()
                            Return False
                    End Select
                End If
            Else
                'Vollversion
                If holdKundennummerIntern <> Nothing Then
                    arRow(0).Item("KundenNummer") = holdKundennummerIntern
                End If
                If txtPHN <> Nothing Then
                    arRow(0).Item("PHN") = txtPHN
                End If
                If LanrotoRegNr <> Nothing Then
                    arRow(0).Item("RegistrierNummer") = LanrotoRegNr
                End If
            End If
            ' The text passed to the message depends on whether the placeholder row was taken over
            ' or an existing row was found.
            Message.Verwaltung.BenutzerRestoreOK(holdNeuBesitzeName)
            Return True
        Else
            Message.Verwaltung.BenutzerRestoreBeschaedigt()
            Verwaltung.BackupRestore()
            Return False
        End If


    End Function

    Public Shared Function BenutzerArchivieren() As Boolean
        Dim strBenutzerPfad As String
        Dim strBenutzerName As String
        Dim strAlle As String

        strBenutzerName = ExecutableVerzeichnisname
        strBenutzerPfad = Passwort.BenutzerPfad

        'Aktuelle Daten in die Datei speichern
        Verwaltung.Speichern()

        strAlle = ExecutableVerzeichnisname & "Daten"
        strBenutzerPfad = strAlle & "\" & Passwort.BenutzerPfad

        ' These .wlnk copies are the source for BenutzerDatenRestore and BeispielDatenRestore.
        ' Saving first ensures the archive includes unsaved edits, except when the trial flag
        ' stops the save early.
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto01.mdb", strBenutzerPfad & "\Lanroto01.wlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto02.mdb", strBenutzerPfad & "\Lanroto02.wlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto04.mdb", strBenutzerPfad & "\Lanroto04.wlnk", True)
        System.IO.File.Copy(strBenutzerPfad & "\Lanroto07.mdb", strBenutzerPfad & "\Lanroto07.wlnk", True)

        Message.Verwaltung.BenutzerArchivOK()

    End Function


    Public Shared Sub PathExecutableVerzeichnisname()
        Dim HoldIndex As Integer
        Dim sTmp As String
        Dim sPN As String
        sTmp = Application.ExecutablePath
        sPN = Application.ProductName.ToLower
        ' The first case-insensitive occurrence of the product name is removed, together with the
        ' 4 characters after it. With "C:\Apps\Prog.exe" and product name "Prog", the result is
        ' "C:\Apps\". The trailing backslash lets callers append "Daten" directly. If the product
        ' name is not found, IndexOf gives -1 and Remove throws.
        HoldIndex = sTmp.ToLower.IndexOf(sPN)
        sTmp = sTmp.Remove(HoldIndex, sPN.Length + 4)
        ExecutableVerzeichnisname = sTmp

    End Sub

    Public Shared Function ProgrammAktivierung() As Boolean

        ' A customer number and a PHN must both exist before a key can be entered. Both are shown
        ' in the prompt. Cancelling the InputBox returns "", which ProgRegPor rejects because its
        ' length is not 34.
        If KundenNummer = Nothing Then
            KundenNummer = KundenNummerLesen()
        End If
        Dim PHN As String = PHNLesen()
        If KundenNummer = Nothing Or PHN = Nothing Then
            Message.Verwaltung.ProgAtivierung()
            Return False
        End If

        Dim PAS As String
        PAS = InputBox("Ihre Kundennummer: " & KundenNummer & Environment.NewLine & "PHN: " & PHN & Environment.NewLine & Environment.NewLine & "Bitte geben Sie Ihren Programmaktivierungsschlüssel (PAS) ein.", strProgrammName & " / Programmaktivierung", "Programmaktivierungsschlüssel")
        Return ProgRegPor(PAS)

    End Function

    Public Shared Property ExecutableVerzeichnisname() As String
        Get
            Return strPathExecutableVerzeichnisname
        End Get
        Set(ByVal Value As String)
            strPathExecutableVerzeichnisname = Value
        End Set
    End Property

    Public Shared Property SystemRoot() As String
        Get
            Return strSystemRoot
        End Get
        Set(ByVal Value As String)
            strSystemRoot = Value
        End Set
    End Property

    Public Shared Property SystemName() As String
        Get
            Return strSystemName
        End Get
        Set(ByVal Value As String)
            strSystemName = Value
        End Set
    End Property


    Public Shared Property OSRegisteredUser() As String
        Get
            Return strOSRegisteredUser
        End Get
        Set(ByVal Value As String)
            strOSRegisteredUser = Value
        End Set
    End Property


    Public Shared Property Produktversion() As String
        Get
            Return strProduktversion
        End Get
        Set(ByVal Value As String)
            strProduktversion = Value
        End Set
    End Property

    Public Shared Property Version() As String
        Get
            Return strVersion
        End Get
        Set(ByVal Value As String)
            strVersion = Value
        End Set
    End Property

    Public Shared Property Processor() As String
        Get
            Return strProcessor
        End Get
        Set(ByVal Value As String)
            strProcessor = Value
        End Set
    End Property

    ''' <summary>
    ''' Test30TageDatei sets this to the decoded first-start time. It is compared with TestDni days
    ''' added to it.
    ''' </summary>
    Public Shared Property Test30Dni() As DateTime
        Get
            Return datTest30Dni
        End Get
        Set(ByVal Value As DateTime)
            datTest30Dni = Value
        End Set
    End Property
    Public Shared Property TestDni() As Integer
        Get
            Return intTestDni
        End Get
        Set(ByVal Value As Integer)
            intTestDni = Value
        End Set
    End Property
    Public Shared Property LanrotoVersion() As String
        Get
            Return strLanrotoVersion
        End Get
        Set(ByVal Value As String)
            strLanrotoVersion = Value
        End Set
    End Property

    Public Shared Property KundenNummer() As String
        Get
            Return _KundenNummer
        End Get
        Set(ByVal Value As String)
            _KundenNummer = Value
        End Set
    End Property

#Region "Declarations"

    Private Shared strOSRegisteredUser As String
    Private Shared strSystemRoot As String
    Private Shared strSystemName As String
    Private Shared strProduktversion As String
    Private Shared strVersion As String
    Private Shared strProcessor As String
    Private Shared intTestDni As Integer
    Private Shared strLanrotoVersion As String
    Private Shared strPathExecutableVerzeichnisname As String
    Private Shared _KundenNummer As String
    Private Shared datTest30Dni As Date

#End Region

End Class
