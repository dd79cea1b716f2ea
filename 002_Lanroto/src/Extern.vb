''' <summary>
''' Imports student rows from an Excel workbook and provides system-identification helpers.
''' ExcelAutomation opens a fixed workbook under the working directory through COM. It checks the
''' sheet's header row against Schueler.SchuelerSpaltenExcel and, on a match, passes each data row
''' to Schueler.Neu as a list whose indexes line up with that column list. Extern builds a
''' dash-separated code from system name, product version, version and processor parts plus today's
''' date, each part run through RaldeRix coding helpers, and checks customer numbers of at least
''' nine characters that start with a date. It also writes diagnostic text files of environment
''' values and WMI class properties into a given directory, and ExternMessage.Extern.SystemID shows
''' a stop message when the PHN cannot be determined.
''' </summary>
Public Class ExcelAutomation

    ''' <summary>
    ''' Opens the workbook, hides Excel while reading, and closes the workbook in Finally, so
    ''' Excel's visible state is put back even when the header check or the import throws. Only the
    ''' first sheet is read.
    ''' </summary>
    Public Shared Sub process_xl_file()
        ' The path is relative to Environment.CurrentDirectory, not the executable's folder, so
        ' the import depends on the process working directory.
        Const strNurDateiname As String = "Daten\Import\SchuelerDaten.xls"

        Dim newexcel, newwbook, newwsheet As Object
        Dim stdPfad = System.IO.Path.Combine(System.Environment.CurrentDirectory, strNurDateiname)

        ' GetObject binds to the file through COM and returns the workbook; its Application
        ' property gives the Excel instance that holds it, which may be one the user already has
        ' open.
        newwbook = GetObject(stdPfad)
        newexcel = newwbook.Application
        ' The previous visibility is saved so the Finally block can restore it and decide whether
        ' to quit Excel.
        Dim blnSichtbar As Boolean = newexcel.Visible
        newexcel.Visible = False
        Try
            newwbook.NewWindow()
            newwsheet = newwbook.Sheets(1)

            ' Rows are imported only when every checked header cell matches; on a mismatch the
            ' message has already been shown inside TabellePruefen.
            If TabellePruefen(newwsheet) Then
                TabelleImportDaten(newwsheet)
            Else
            End If
        Finally
            newwbook.Close()
            newexcel.Visible = blnSichtbar

            ' Excel is quit only when it was not visible before the import and at most one
            ' workbook is still listed. An instance that holds other open workbooks stays running.
            If Not blnSichtbar AndAlso newexcel.Workbooks.Count <= 1 Then
                newexcel.Quit()
            End If
        End Try

        ' The collections run twice, each followed by waiting for finalizers, so the late-bound
        ' COM wrappers for Excel, workbook and sheet are released and do not keep the Excel
        ' process alive.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

    End Sub

    ''' <summary>
    ''' Compares row 1 of the sheet with entries 1 to Count-1 of Schueler.SchuelerSpaltenExcel,
    ''' ignoring case. It returns False at the first mismatch after showing
    ''' Message.ExcelAutomation.TabellePruefen. Entry 0 is never compared.
    ''' </summary>
    Private Shared Function TabellePruefen(ByVal ws As Object) As Boolean
        Dim Zeile, Spalte, SpalteNeu As Integer
        Dim Text As String
        ' 3 Spalte übersprungen da es Schülerklasse.Klassenname ist
        Zeile = 1
        Dim i As Integer

        ' The outer loop runs once, for the header row only.
        For Zeile = 1 To 1
            For i = 1 To Schueler.SchuelerSpaltenExcel.Count - 1
                Spalte = i

                ' List entry 3 has no sheet column, so the entries after it shift left by one:
                ' entry 4 is compared with column 3, entry 5 with column 4. For i = 3, SpalteNeu
                ' keeps the value 2 from the previous pass; that cell is read but not compared.
                If i > 3 Then
                    SpalteNeu = i - 1
                ElseIf i < 3 Then
                    SpalteNeu = Spalte
                End If

                Text = ws.Cells(Zeile, SpalteNeu).Value

                If Spalte = 3 Then
                    ' klasse überspringen
                Else
                    ' Appending an empty string turns an empty cell (Nothing) into "" so ToLower
                    ' cannot fail on it; a header with extra spaces still fails the comparison.
                    If (Text & "").ToLower <> CType(Schueler.SchuelerSpaltenExcel(Spalte), String).ToLower Then
                        Message.ExcelAutomation.TabellePruefen()
                        Return False
                    End If
                End If

            Next

        Next

        ' Alles richtig
        Return True
    End Function

    ''' <summary>
    ''' Row 1 is the header, so data starts at row 2. The import stops at the first row whose
    ''' column 1 is Nothing or blank by RaldeRix.IsBlank. Gaps inside the data therefore cut the
    ''' import short. Always returns True.
    ''' </summary>
    Private Shared Function TabelleImportDaten(ByVal ws As Object) As Boolean
        Dim Zeile As Integer
        Dim Text As String
        Dim alSchueler As New ArrayList

        Zeile = 1
        While 1 = 1
            ' Zeile is raised before each read, so each loop pass handles exactly one sheet row.
            Zeile = Zeile + 1
            Text = ws.Cells(Zeile, 1).Value

            ' In Visual Basic a String compared with Nothing is also equal when it is "", so an
            ' empty cell ends the import here as well as through IsBlank.
            If Text = Nothing Or RaldeRix.IsBlank(Text) Then
                Message.ExcelAutomation.DatenEnde()
                Exit While
            End If

            ' Each row is built by ExcelNeuerSchueler and handed to Schueler.Neu with the source
            ' tag "Import"; no row is validated or collected here.
            Schueler.Neu(ExcelNeuerSchueler(ws, Zeile), "Import")

        End While

        Return True
    End Function

    ''' <summary>
    ''' Builds one student's values as an ArrayList whose indexes match
    ''' Schueler.SchuelerSpaltenExcel, so it holds Count items. Example with Count = 6: [Nothing,
    ''' column 1, column 2, Nothing, column 3, column 4].
    ''' </summary>
    Private Shared Function ExcelNeuerSchueler(ByVal ws As Object, ByVal Zeile As Integer) As ArrayList
        Dim Spalte, SpalteNeu As Integer
        Dim Text As String
        Dim alSchuelerDaten As New ArrayList
        ' Index 0 is a placeholder because the column list is read from index 1.
        alSchuelerDaten.Add(Nothing)
        ' 3 Spalte übersprungen da es Schülerklasse.Klassenname ist

        For Spalte = 1 To Schueler.SchuelerSpaltenExcel.Count - 1

            ' Same column shift as in TabellePruefen: the class entry 3 has no sheet column.
            If Spalte > 3 Then
                SpalteNeu = Spalte - 1
            ElseIf Spalte < 3 Then
                SpalteNeu = Spalte
            End If

            Text = ws.Cells(Zeile, SpalteNeu).Value

            If Spalte = 3 Then
                ' klasse überspringen
                alSchuelerDaten.Add(Nothing)
            Else
                ' The raw cell Value is stored rather than the string in Text, so numbers or dates
                ' keep the type Excel returns.
                alSchuelerDaten.Add(ws.Cells(Zeile, SpalteNeu).Value)
            End If

        Next

        Return alSchuelerDaten
    End Function

End Class

''' <summary>
''' Shared helpers for building the system code, checking customer numbers and writing diagnostic
''' reports; the class keeps no state between calls.
''' </summary>
Public Class Extern

    ''' <summary>
    ''' Returns Nothing when the input is Nothing. The input is split on "-" into at most five
    ''' parts, so any further dashes stay inside the fifth part. Each part is passed through
    ''' RaldeRix.CodeInInterger with offset 3. After the first part, the whole result so far goes
    ''' through RaldeRix.asciiLongToChar. The parts are then rejoined with "-".
    ''' </summary>
    Public Shared Function SystemIDEncrypt(ByVal strSystemID As String) As String
        Dim SystemIDMitGnade() As String
        Dim Breaks(1) As Char
        ReDim SystemIDMitGnade(5)
        Dim i As Integer
        Dim intPlus As Integer = 3
        ' strHaslo starts as Nothing, and concatenation treats it as "", so the first part needs
        ' no special start value.
        Dim strHaslo As String

        ' Also true for an empty string, which makes the function return Nothing as well.
        If strSystemID = Nothing Then
            Exit Function
        End If

        Breaks(0) = "-"
        SystemIDMitGnade = strSystemID.Split(Breaks, 5)

        For i = 0 To SystemIDMitGnade.Length - 1
            strHaslo = strHaslo & RaldeRix.CodeInInterger(SystemIDMitGnade(i), intPlus)

            If i = 0 Then
                ' At i = 0 strHaslo holds only the coded first part; parts appended later are
                ' never passed through asciiLongToChar.
                strHaslo = RaldeRix.asciiLongToChar(strHaslo)
            End If

            ' Dashes go only between parts: input "a-b-c" gives three coded parts joined by two
            ' dashes, with none at the end.
            If i <> SystemIDMitGnade.Length - 1 Then
                strHaslo = strHaslo & "-"
            End If
        Next

        SystemIDEncrypt = strHaslo
    End Function

    ''' <summary>
    ''' Codes strPHn with SystemIDEncrypt, then takes the first four dash-separated parts of that
    ''' result and passes them, with intPlus, to SystemID, which adds today's date as the fifth
    ''' part. A fifth part of the coded input is not used.
    ''' </summary>
    Public Shared Function Haslo(ByVal strPHn As String, ByVal intPlus As Integer) As String

        Dim SystemIDMitGnade() As String
        Dim Breaks(1) As Char

        ReDim SystemIDMitGnade(5)

        strPHn = SystemIDEncrypt(strPHn)

        Breaks(0) = "-"

        ' The coded value needs at least four parts; with fewer, reading SystemIDMitGnade(3)
        ' throws IndexOutOfRangeException. An empty strPHn makes SystemIDEncrypt return Nothing,
        ' so Split throws NullReferenceException.
        SystemIDMitGnade = strPHn.Split(Breaks, 5)

        Return SystemID(SystemIDMitGnade(0), SystemIDMitGnade(1), SystemIDMitGnade(2), SystemIDMitGnade(3), intPlus)

    End Function

    ''' <summary>
    ''' Turns an integer string into hexadecimal text with Hex, so "255" becomes "FF", and returns
    ''' RaldeRix.StringToAscii of that text.
    ''' </summary>
    Public Shared Function asciiCodeTest(ByVal strCharImString As String) As String
        Dim ergebnis As String
        Dim strHex As String
        Dim ergebnis2 As String
        Dim ergebnis3 As Decimal

        ' For a non-integer input strHex stays Nothing, and Nothing is what StringToAscii
        ' receives.
        If RaldeRix.IsInteger(strCharImString) Then
            strHex = Hex(strCharImString)
        End If

        ergebnis = RaldeRix.StringToAscii(strHex)
        ergebnis2 = RaldeRix.asciiLongToChar(ergebnis)
        ergebnis3 = RaldeRix.HexWertToLong(ergebnis2)

        Return ergebnis
    End Function

    ''' <summary>
    ''' Writes the characters for codes 0 through 128, one character per line and 129 lines in all,
    ''' to txtDatei.txt in the given directory as UTF-16 text.
    ''' </summary>
    Public Shared Sub asciiCodeTable(ByVal ExecutableVerzeichnisname As String)

        Dim intText As Integer
        Dim strText As String

        For intText = 0 To 128
            strText = CType(CType(ChrW(intText), Char), String)

            Dim objStreamWriter As System.IO.StreamWriter

            ' The file name is appended straight to ExecutableVerzeichnisname, so the directory
            ' must end with a path separator. The writer opens in append mode for every character
            ' and closes at once, so repeated calls keep adding to the same file.
            objStreamWriter = New System.IO.StreamWriter(ExecutableVerzeichnisname & "txtDatei.txt", True, System.Text.Encoding.Unicode)
            objStreamWriter.WriteLine(ChrW(intText))
            objStreamWriter.Close()

        Next

    End Sub

    ''' <summary>
    ''' Writes application, environment, OS version and environment variable values as name=value
    ''' lines into HardwareAll.txt in the given directory. Each section has a title and a line of
    ''' equals signs. It returns True whenever it finishes; exceptions from file access are not
    ''' caught.
    ''' </summary>
    Public Shared Function HardwareAll(ByVal ExecutableVerzeichnisname As String) As Boolean
        Dim strPfadDatei As String
        strPfadDatei = ExecutableVerzeichnisname & "HardwareAll.txt"

        ' File.Delete raises no error when the file does not exist, but a missing directory still
        ' throws.
        System.IO.File.Delete(strPfadDatei)

        RaldeRix.LanrotoOpen(Environment.NewLine & "Application" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen(Environment.NewLine & "==================================================" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen("Application.ProductName()=" & Application.ProductName, strPfadDatei)
        RaldeRix.LanrotoOpen("Application.ProductVersion=" & Application.ProductVersion, strPfadDatei)

        RaldeRix.LanrotoOpen("Application.CompanyName=" & Application.CompanyName, strPfadDatei)

        RaldeRix.LanrotoOpen(Environment.NewLine & "System.Environment" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen(Environment.NewLine & "==================================================" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen("MachineName=" & Environment.MachineName, strPfadDatei)
        RaldeRix.LanrotoOpen("OSVersion=" & Environment.OSVersion.ToString, strPfadDatei)
        RaldeRix.LanrotoOpen("SystemDirectory=" & Environment.SystemDirectory, strPfadDatei)
        RaldeRix.LanrotoOpen("UserDomainName=" & Environment.UserDomainName, strPfadDatei)
        RaldeRix.LanrotoOpen("UserInteractive=" & Environment.UserInteractive, strPfadDatei)
        RaldeRix.LanrotoOpen("UserName=" & Environment.UserName, strPfadDatei)
        RaldeRix.LanrotoOpen("Version=" & Environment.Version.ToString, strPfadDatei)
        RaldeRix.LanrotoOpen("WorkingSet=" & Environment.WorkingSet, strPfadDatei)
        RaldeRix.LanrotoOpen("CommandLine=" & Environment.CommandLine, strPfadDatei)

        RaldeRix.LanrotoOpen(Environment.NewLine & "Environment.OSVersion.Version" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen(Environment.NewLine & "==================================================" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen("Major=" & Environment.OSVersion.Version.Major, strPfadDatei)
        RaldeRix.LanrotoOpen("Minor=" & Environment.OSVersion.Version.Minor, strPfadDatei)
        RaldeRix.LanrotoOpen("Build=" & Environment.OSVersion.Version.Build, strPfadDatei)
        RaldeRix.LanrotoOpen("Revision=" & Environment.OSVersion.Version.Revision, strPfadDatei)

        RaldeRix.LanrotoOpen(Environment.NewLine & "GetEnvironmentVariables" & Environment.NewLine, strPfadDatei)
        RaldeRix.LanrotoOpen(Environment.NewLine & "==================================================" & Environment.NewLine, strPfadDatei)
        Dim strKey As DictionaryEntry
        ' GetEnvironmentVariables returns an IDictionary, so the variables come out in no fixed
        ' order.
        For Each strKey In Environment.GetEnvironmentVariables
            RaldeRix.LanrotoOpen(CStr(strKey.Key) & "=" & CStr(strKey.Value), strPfadDatei)
        Next

        Return True

    End Function

    ''' <summary>
    ''' Runs "select * from" for each WMI class in the list. For each object it writes a header
    ''' line, then every property that has a non-null value as Name = Value, into
    ''' HardwareAndSystemWin32All.txt in the given directory. A line of equals signs closes each
    ''' class's block.
    ''' </summary>
    Public Shared Sub HardwareAndSystemWin32All(ByVal ExecutableVerzeichnisname As String)
        Dim QueryWin32s As New ArrayList
        Dim queryObject As Management.ManagementObject
        Dim queryCollection As System.Management.ManagementObjectCollection
        Dim searcher As System.Management.ManagementObjectSearcher
        Dim m As System.Management.PropertyData
        Dim strQueryWin32 As String
        Dim strPfadDatei As String
        strPfadDatei = ExecutableVerzeichnisname & "HardwareAndSystemWin32All.txt"

        System.IO.File.Delete(strPfadDatei)

        QueryWin32s.Add("Win32_OperatingSystem")
        QueryWin32s.Add("Win32_DiskDrive")
        QueryWin32s.Add("Win32_DiskPartition")
        QueryWin32s.Add("Win32_DiskDriveToDiskPartition")
        QueryWin32s.Add("Win32_Service")
        QueryWin32s.Add("Win32_IRQResource")
        QueryWin32s.Add("Win32_Share")
        QueryWin32s.Add("Win32_PortResource")
        QueryWin32s.Add("Win32_SerialPort")
        QueryWin32s.Add("Win32_SerialPortConfiguration")
        QueryWin32s.Add("Win32_SerialPortSetting")
        QueryWin32s.Add("Win32_ParallelPort")
        QueryWin32s.Add("Win32_USBController")
        QueryWin32s.Add("Win32_USBControllerDevice")
        QueryWin32s.Add("Win32_PnPEntity")
        QueryWin32s.Add("Win32_PNPAllocatedResource")
        QueryWin32s.Add("Win32_PageFileUsage")
        QueryWin32s.Add("Win32_LogicalDisk")
        QueryWin32s.Add("Win32_LogicalDiskToPartition")
        QueryWin32s.Add("Win32_Keyboard")
        QueryWin32s.Add("Win32_SystemDriver")
        QueryWin32s.Add("Win32_SCSIController")
        QueryWin32s.Add("Win32_SoundDevice")
        QueryWin32s.Add("Win32_CDRomDrive")
        QueryWin32s.Add("Win32_Process")
        QueryWin32s.Add("Win32_NetworkAdapterConfiguration")
        QueryWin32s.Add("Win32_NetworkAdapter")
        QueryWin32s.Add("Win32_NetworkAdapterSetting")
        QueryWin32s.Add("Win32_NetworkProtocol")
        QueryWin32s.Add("Win32_NetworkConnection")
        QueryWin32s.Add("Win32_PointingDevice")
        QueryWin32s.Add("Win32_PNPEntity")
        QueryWin32s.Add("Win32_CIMLogicalDeviceCIMDataFile")
        QueryWin32s.Add("Win32_DeviceMemoryAddress")
        QueryWin32s.Add("Win32_LogicalMemoryConfiguration")
        QueryWin32s.Add("Win32_DeviceBus")
        QueryWin32s.Add("Win32_Bus")
        QueryWin32s.Add("Win32_DMAChannel")
        QueryWin32s.Add("Win32_POTSModem")
        QueryWin32s.Add("Win32_InfraredDevice")
        QueryWin32s.Add("Win32_CodecFile")
        QueryWin32s.Add("Win32_Environment")
        QueryWin32s.Add("Win32_TimeZone")
        QueryWin32s.Add("Win32_StartupCommand")
        QueryWin32s.Add("Win32_Printer")
        QueryWin32s.Add("Win32_VideoController")
        QueryWin32s.Add("Win32_ComputerSystem")
        QueryWin32s.Add("Win32_PrintJob")
        QueryWin32s.Add("Win32_BIOS")
        QueryWin32s.Add("Win32_ProgramGroup")
        QueryWin32s.Add("Win32_Processor")

        For Each strQueryWin32 In QueryWin32s
            strQueryWin32 = "select * from " & strQueryWin32

            searcher = New System.Management.ManagementObjectSearcher(strQueryWin32)

            queryCollection = searcher.Get()

            ' If enumerating a class fails, the outer Catch writes one Fehler line for it and the
            ' loop moves on to the next class; objects already written stay in the file.
            Try
                For Each queryObject In queryCollection
                    Try
                        queryObject.ToString()
                        RaldeRix.LanrotoOpen(Environment.NewLine & strQueryWin32 & "=" & queryObject.ToString, strPfadDatei)
                        RaldeRix.LanrotoOpen("-- -- -- -- -- -- -- -- -- -- -- -- -- -- -- -- -- -- -- -- ", strPfadDatei)
                    Catch
                        RaldeRix.LanrotoOpen(Environment.NewLine & strQueryWin32 & "=Fehler" & Environment.NewLine, strPfadDatei)
                    End Try

                    RaldeRix.LanrotoOpen("-----Properties----", strPfadDatei)

                    ' Properties whose Value is Nothing make ToString throw; the empty Catch skips
                    ' them silently, so a missing line means a null value.
                    For Each m In queryObject.Properties
                        Try
                            RaldeRix.LanrotoOpen(m.Name & " = " & m.Value.ToString, strPfadDatei)
                        Catch
                        End Try

                    Next
                Next
            Catch
                RaldeRix.LanrotoOpen(Environment.NewLine & strQueryWin32 & "=Fehler" & Environment.NewLine, strPfadDatei)
            End Try
            RaldeRix.LanrotoOpen(Environment.NewLine & _
                       "==================================================" & Environment.NewLine, strPfadDatei)
        Next

        queryCollection.Dispose()
        searcher.Dispose()

    End Sub

    ''' <summary>
    ''' Returns, as a string, the value of the first property named QueryName found on any object of
    ''' the WMI class QueryWin32, scanning the objects in query order. Returns Nothing when the
    ''' query fails, when no object has that property, or when QueryName is Nothing or empty.
    ''' </summary>
    Public Shared Function HardwareAndSystemWin32(ByVal ExecutableVerzeichnisname As String, _
                                                  ByVal QueryWin32 As String, ByVal QueryName As String) _
                                                  As String
        Dim queryObject As Management.ManagementObject
        Dim queryCollection As System.Management.ManagementObjectCollection
        Dim searcher As System.Management.ManagementObjectSearcher
        Dim m As System.Management.PropertyData
        Dim res As System.Windows.Forms.DialogResult
        Dim strQueryWin32 As String

        strQueryWin32 = "select * from " & QueryWin32

        searcher = New System.Management.ManagementObjectSearcher(strQueryWin32)

        ' A failing Get() returns Nothing at once, without a message.
        Try
            queryCollection = searcher.Get()
        Catch
            Return Nothing
        End Try

        For Each queryObject In queryCollection

            For Each m In queryObject.Properties
                Try
                    If Not QueryName = Nothing Then
                        If m.Name = QueryName Then
                            queryCollection.Dispose()
                            searcher.Dispose()
                            ' The collection and searcher are disposed before the early return,
                            ' because the code after the loops is skipped on this path.
                            Return m.Value.ToString
                        End If
                    Else
                    End If

                Catch
                    ' Reached, for example, when the matching property's Value is Nothing and
                    ' ToString throws. After the message the scan goes on, and a later object may
                    ' still supply the value.
                    res = MessageBox.Show(" Catch " & _
                                          "QueryWin32=" & QueryWin32 & _
                                          "  wurde erfolgreich ermietellt." & _
                                          Environment.NewLine & _
                                          "QueryName=" & QueryName & _
                                          "  wurde erfolgreich ermietellt." & _
                                          Environment.NewLine & Environment.NewLine, _
                                          modLehrerkalenderIni.strProgrammName & " - Programmregistrierung", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End Try
            Next
        Next

        queryCollection.Dispose()
        searcher.Dispose()

        Return Nothing

    End Function

    ''' <summary>
    ''' Builds a five-part dash-separated code from the four given parts and today's date in ddMMyy
    ''' form, each part coded by RaldeRix.IntegerInCode with intPlus. Because the date is read
    ''' inside the function, the result for the same inputs changes from day to day.
    ''' </summary>
    Public Shared Function SystemID(ByVal SystemNameIDTeil As String, _
                                    ByVal ProduktversionIDTeil As String, _
                                    ByVal VersionIDTeil As String, _
                                    ByVal ProcessorIDTeil As String, _
                                    ByVal intPlus As Integer) _
                                    As String

        Dim Breaks(1) As Char
        Dim intPosKomma As Integer
        Dim strDatum As String
        Dim strSysID As String

        Dim strHaslo As String

        strDatum = DateTime.Now.ToString("ddMMyy")

        strSysID = SystemNameIDTeil & "-" & _
                  ProduktversionIDTeil & "-" & _
                  VersionIDTeil & "-" & _
                  ProcessorIDTeil & "-" & _
                  strDatum

        ' The system name loses its dashes, is cut to its last three characters and is
        ' upper-cased: "pc-name01" becomes "pcname01", then "e01", then "E01". Removing the dashes
        ' keeps this part from adding separators to the code.
        SystemNameIDTeil = SystemNameIDTeil.Replace("-", "")
        If SystemNameIDTeil.Length > 3 Then
            SystemNameIDTeil = SystemNameIDTeil.Remove(0, SystemNameIDTeil.Length - 3)
        End If
        SystemNameIDTeil = SystemNameIDTeil.ToUpper

        'ProduktversionIDTeil
        Breaks(0) = "."
        intPosKomma = ProduktversionIDTeil.LastIndexOfAny(Breaks)
        If intPosKomma > 0 Then
            ProduktversionIDTeil = ProduktversionIDTeil.Remove(intPosKomma, ProduktversionIDTeil.Length - intPosKomma)
            ProduktversionIDTeil = ProduktversionIDTeil.Replace(".", "")
        End If

        strSysID = SystemNameIDTeil & "-" & _
                  ProduktversionIDTeil & "-" & _
                  VersionIDTeil & "-" & _
                  ProcessorIDTeil & "-" & _
                  strDatum

        ' Only the system name, which is text, is first turned by StringToAscii; the other parts
        ' go to IntegerInCode as given.
        strHaslo = strHaslo & RaldeRix.IntegerInCode(RaldeRix.StringToAscii(SystemNameIDTeil), intPlus) & "-"
        strHaslo = strHaslo & RaldeRix.IntegerInCode(ProduktversionIDTeil, intPlus) & "-"
        strHaslo = strHaslo & RaldeRix.IntegerInCode(VersionIDTeil, intPlus) & "-"
        strHaslo = strHaslo & RaldeRix.IntegerInCode(ProcessorIDTeil, intPlus) & "-"
        strHaslo = strHaslo & RaldeRix.IntegerInCode(strDatum, intPlus)

        Return strHaslo

    End Function

    ''' <summary>
    ''' Accepts customer numbers of at least nine characters. The first six must give a date,
    ''' after RaldeRix.PunktDatumIn, that is neither after today nor before 1.1.04. Characters 7
    ''' to 9, the count, must pass RaldeRix.IsInteger. Characters after the ninth are not
    ''' checked.
    ''' </summary>
    Public Shared Function KundenNrPor(ByVal Eingabe As String) As Boolean
        Dim StartDatumReg As Date = CDate("1.1.04")
        Dim DateiDatum As String
        Dim DateiThema As String

        ' A String compared with Nothing is also equal when it is "", so an empty number is
        ' rejected here before Substring is reached.
        If Eingabe = Nothing Then
            Return False
        End If

        If Eingabe.Length < 9 Then
            Return False
        End If

        ' The first six characters go through PunktDatumIn with 3. IsDate then rejects any result
        ' that cannot be read as a date, so the comparisons below cannot fail on it.
        DateiDatum = Eingabe.Substring(0, 6)
        DateiDatum = RaldeRix.PunktDatumIn(DateiDatum, 3)

        If Not IsDate(DateiDatum) Then
            Return False
        End If

        ' DateiDatum is a String; comparing it with a Date converts it to Date, so the check is on
        ' calendar values rather than text.
        If DateiDatum > Date.Today Then
            Return False
        End If

        If DateiDatum < CDate("1.1.04") Then
            Return False
        End If

        ' Substring(6, 3) takes characters 7 to 9, which the length check above guarantees exist.
        DateiThema = Eingabe.Substring(6, 3)

        If Not RaldeRix.IsInteger(DateiThema) Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs the same checks as the one-argument overload and sets AusgabeDatum to the date string
    ''' produced by PunktDatumIn only when all of them pass. On any rejection AusgabeDatum keeps the
    ''' caller's value.
    ''' </summary>
    Public Shared Function KundenNrPor(ByVal Eingabe As String, ByRef AusgabeDatum As String) As Boolean
        Dim StartDatumReg As Date = CDate("1.1.04")
        Dim DateiDatum As String
        Dim DateiThema As String

        If Eingabe = Nothing Then
            Return False
        End If

        If Eingabe.Length < 9 Then
            Return False
        End If

        DateiDatum = Eingabe.Substring(0, 6)
        DateiDatum = RaldeRix.PunktDatumIn(DateiDatum, 3)

        If Not IsDate(DateiDatum) Then
            Return False
        End If

        If DateiDatum > Date.Today Then
            Return False
        End If

        If DateiDatum < CDate("1.1.04") Then
            Return False
        End If

        DateiThema = Eingabe.Substring(6, 3)

        If Not RaldeRix.IsInteger(DateiThema) Then
            Return False
        Else
            AusgabeDatum = DateiDatum
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs the same checks again; on success it also sets AusgabeAnzahl to the three characters
    ''' after the date, as text. Both outputs are left unchanged when the number is rejected.
    ''' </summary>
    Public Shared Function KundenNrPor(ByVal Eingabe As String, _
                                       ByRef AusgabeDatum As String, _
                                       ByRef AusgabeAnzahl As String) As Boolean
        Dim StartDatumReg As Date = CDate("1.1.04")
        Dim DateiDatum As String
        Dim DateiThema As String

        If Eingabe = Nothing Then
            Return False
        End If

        If Eingabe.Length < 9 Then
            Return False
        End If

        DateiDatum = Eingabe.Substring(0, 6)
        DateiDatum = RaldeRix.PunktDatumIn(DateiDatum, 3)

        If Not IsDate(DateiDatum) Then
            Return False
        End If

        If DateiDatum > Date.Today Then
            Return False
        End If

        If DateiDatum < CDate("1.1.04") Then
            Return False
        End If

        DateiThema = Eingabe.Substring(6, 3)

        If Not RaldeRix.IsInteger(DateiThema) Then
            Return False
        Else
            AusgabeDatum = DateiDatum
            AusgabeAnzahl = DateiThema
        End If

        Return True

    End Function
End Class

''' <summary>
''' Holds a nested Extern class with the message shown when the PHN cannot be determined.
''' </summary>
Public Class ExternMessage

    Public Class Extern
        ''' <summary>
        ''' Shows a stop box with an OK button and returns False, the default, because no return
        ''' value is ever assigned.
        ''' </summary>
        Public Shared Function SystemID() As Boolean
            Dim res As System.Windows.Forms.DialogResult
            res = MessageBox.Show("PHN kann nicht ermitellt weden." & _
                                  Environment.NewLine & _
                                  "Wenden Sie sich bitte an den Hersteller.", _
                                  " PHN ", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Function
    End Class

End Class
