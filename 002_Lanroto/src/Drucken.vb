' Prints the teacher-calendar lists held in C1FlexGrid controls. A grid is either handed straight
' to C1FlexGrid.PrintGrid or laid out cell by cell in a C1PrintDocument. All state lives in Shared
' members, so choices persist between print runs until a method clears them. DruckListeName and
' FlexGridDruckListe decide which list is built and from which grid, and alstintListCol holds the
' grid columns to print. MenuItemAusgabelisten registers the grids through FlexGridVisible before
' opening frmDruckListe, and DruckAusgabelisten depends on that registry when it resets column
' choices and picks the grid. PutCheckBox, PutListCol and UmsetzenListCol turn checklist choices
' into column indices, and DocZeigen renders either tables through MakeDoc or lesson text through
' Stundeninhalte.
Imports System.Drawing.Printing
Imports C1.C1PrintDocument
Imports C1.Win.C1FlexGrid
Imports lanroto.RaldeRix
''' <summary>
''' Nested classes read and write this class's Shared lists directly, so the order in which methods
''' across all three classes run decides what gets printed.
''' </summary>
Public Class Drucken

#Region "C1Print  Lehrer.kalender"


    ''' <summary>
    ''' Compared with the Name.* constants, and in FuellenFachTablenListe with the literals
    ''' "Notenliste" and "Anwesenheitsliste"; it is also the list title in the running page header.
    ''' </summary>
    Public Shared Property DruckListeName() As String          'wie : Anwesenheitsliste , Schuelerliste , Stundenliste .....

    ''' <summary>
    ''' Source grid for the tabular lists; set by DruckAusgabelisten and read for cell, header and
    ''' row-count values by MakeDoc, InitTablenListe, PutCheckBox and the Fuellen methods.
    ''' </summary>
    Public Shared Property FlexGridDruckListe() As C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' Registry of grids, cleared and refilled by FlexGridVisible and appended to by
    ''' LanrotoC1FlexGrid; DruckAusgabelisten looks grids up in it by control name.
    ''' </summary>
    Private Shared alstLanrotoC1FlexGrid As New ArrayList
    ''' <summary>
    ''' Grid column indices to print, in the order their table columns appear; new entries from
    ''' UmsetzenListCol go to the end, and Stundeninhalte reads the values 4 to 8 as field switches.
    ''' </summary>
    Private Shared alstintListCol As New ArrayList

#Region "Programmfunktionen"

    ''' <summary>
    ''' Pending checklist edits encoded by PutListCol: a plain value is a checked position, a value
    ''' above 1000 is a removal (position + 999); UmsetzenListCol applies them to alstintListCol.
    ''' </summary>
    Private Shared alstintChBoxListCol As New ArrayList

    ''' <summary>
    ''' Only Notenliste lets the all-subjects box be used, and only while the single-student box is
    ''' checked; whenever a box is disabled it is also unchecked. Any list name not tested here
    ''' leaves both boxes as they are.
    ''' </summary>
    Public Shared Sub chBoxEinAus(ByVal chkEinzelschueler As CheckBox, ByVal chkAlleFaecher As CheckBox)
        If DruckListeName = Name.Schuelerliste Then
            chkEinzelschueler.Enabled = False
            chkEinzelschueler.Checked = False
            chkAlleFaecher.Enabled = False
            chkAlleFaecher.Checked = False

        ElseIf DruckListeName = Name.Anwesenheitsliste Then
            chkEinzelschueler.Enabled = False
            chkEinzelschueler.Checked = False
            chkAlleFaecher.Enabled = False
            chkAlleFaecher.Checked = False

        ElseIf DruckListeName = Name.Notenliste Then
            If chkEinzelschueler.Checked = True Then
                chkAlleFaecher.Enabled = True
            Else
                chkAlleFaecher.Enabled = False
                chkAlleFaecher.Checked = False
            End If

        ElseIf DruckListeName = Name.Stundenliste Then
            chkEinzelschueler.Enabled = False
            chkEinzelschueler.Checked = False
            chkAlleFaecher.Enabled = False
            chkAlleFaecher.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Registers all seven grids, then returns the first of grids one to five whose Visible is
    ''' True, tested in argument order. Grids six and seven are only registered, not tested; when
    ''' none of the five is visible the console message is written and the result is Nothing.
    ''' </summary>
    Public Shared Function FlexGridVisible(ByVal HauptFlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid2 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid3 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid4 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid5 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid6 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid7 As C1.Win.C1FlexGrid.C1FlexGrid) As C1.Win.C1FlexGrid.C1FlexGrid
        ' Clearing first keeps the registry at exactly these seven entries however often the
        ' function runs.
        alstLanrotoC1FlexGrid.Clear()
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid1)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid2)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid3)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid4)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid5)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid6)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid7)

        If HauptFlexGrid1.Visible = True Then
            FlexGridVisible = HauptFlexGrid1
        ElseIf HauptFlexGrid2.Visible = True Then
            FlexGridVisible = HauptFlexGrid2
        ElseIf HauptFlexGrid3.Visible = True Then
            FlexGridVisible = HauptFlexGrid3
        ElseIf HauptFlexGrid4.Visible = True Then
            FlexGridVisible = HauptFlexGrid4
        ElseIf HauptFlexGrid5.Visible = True Then
            FlexGridVisible = HauptFlexGrid5
        Else
            Console.WriteLine("ToolBarButtonDrucken Fehler#00134#")
        End If

    End Function

    ''' <summary>
    ''' Appends five grids to the registry without clearing it and returns FlexGridDruckListe
    ''' unchanged; the arguments do not influence the result.
    ''' </summary>
    Public Shared Function LanrotoC1FlexGrid(ByVal HauptFlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid2 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid3 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid4 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal HauptFlexGrid5 As C1.Win.C1FlexGrid.C1FlexGrid) As C1.Win.C1FlexGrid.C1FlexGrid

        alstLanrotoC1FlexGrid.Add(HauptFlexGrid1)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid2)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid3)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid4)
        alstLanrotoC1FlexGrid.Add(HauptFlexGrid5)

        Return FlexGridDruckListe
    End Function

    ''' <summary>
    ''' A fresh PrintDocument starts with the default printer settings, so IsValid reports whether a
    ''' usable default printer is set up. On False the message from Message.Drucken.IsDrukarka is
    ''' shown, and the print entry points in this class stop.
    ''' </summary>
    Public Shared Function IsDrukarka() As Boolean
        Dim testPrinterDialog As New PrintDocument
        If testPrinterDialog.PrinterSettings.IsValid = True Then 'System.Drawing.Printing
            Return True

        Else
            Message.Drucken.IsDrukarka()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Stundenliste becomes text blocks through Stundeninhalte, every other list a table through
    ''' MakeDoc; afterwards chBoxEinAus re-applies the enable and check rules for the current list.
    ''' </summary>
    Public Shared Sub DocZeigen(ByVal C1PrintDocument1 As C1PrintDocument, ByVal chkEinzelschueler As CheckBox, ByVal chkAlleFaecher As CheckBox)
        If DruckListeName = Name.Stundenliste Then
            Drucken.C1PrintPreviewLanrotoTextListe.Stundeninhalte(C1PrintDocument1)
        Else
            Drucken.C1PrintPreviewLanrotoTabListe.MakeDoc(C1PrintDocument1)
        End If

        chBoxEinAus(chkEinzelschueler, chkAlleFaecher)
    End Sub

#End Region

#Region "Grid Classes"
    ''' <summary>
    ''' Prints a grid directly with C1FlexGrid.PrintGrid using that grid's own PrintParameters;
    ''' margins, header font and header/footer text are chosen by the grid's control name.
    ''' </summary>
    Public Class C1PrintGridLanrotoAnsichten
        ''' <summary>
        ''' GridPrinter of the grid most recently prepared; overwritten on each call.
        ''' </summary>
        Private Shared gp As GridPrinter

        ''' <summary>
        ''' Handles only the Jahresplan and Stundenplan grids, matched case-insensitively by Name;
        ''' any other grid writes the console message and prints nothing.
        ''' </summary>
        Public Shared Function xxxLanrotoDrucken(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean

            Dim strFooterL1 As String
            Dim strFooterL2 As String

            ' While modLehrerkalenderIni.boolTrzydziesciDni is set, Verwaltung.Vollversion runs
            ' instead and nothing is printed; the same guard opens every print entry point here.
            If modLehrerkalenderIni.boolTrzydziesciDni Then
                Verwaltung.Vollversion()
                Exit Function
            End If

            gp = FlexGrid.PrintParameters

            gp.PrintDocument.Dispose()

            gp.PrintDocument.DefaultPageSettings.Landscape = True
            gp.PrintDocument.DefaultPageSettings.Margins.Top = 200
            gp.HeaderFont = New System.Drawing.Font("Arial", 16, FontStyle.Bold)
            gp.PrintDocument.DefaultPageSettings.Color = True

            If FlexGrid.Name.ToLower = "flgrJahresplan".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Left = 100

                ' The span comes from the years of Schuljahr.Begin and Schuljahr.Ende for the
                ' current day, so begin year Y and end year Y+1 give "Y / Y+1"; the leading spaces
                ' shift it right.
                strFooterL2 = ("           Jahresplan  " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year))
                strFooterL1 = Bundesland.NameAktuell

            ElseIf FlexGrid.Name.ToLower = "flgrStundenplan".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Left = 250

                strFooterL2 = ("                    Schulwoche          " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year))
                strFooterL1 = " "

            Else
                Console.WriteLine("ToolBarButtonShowPreview Fehler#00035#")
                Exit Function
            End If

            ' Prints without a dialog, whereas ShowLanrotoPreview passes ShowPrintDialog.
            FlexGrid.PrintGrid(modLehrerkalenderIni.strProgrammName, PrintGridFlags.None, strFooterL2, strFooterL1)

        End Function
        ''' <summary>
        ''' Prepares print settings for five named grids, each with its own margins, header font and
        ''' texts, and then opens PrintGrid with the print dialog; other names only log the console
        ''' message.
        ''' </summary>
        Public Shared Function ShowLanrotoPreview(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean

            Dim strFooterL1 As String
            Dim strFooterL2 As String
            ' A run of line breaks, each followed by a space, appended to every header text below
            ' so the printed header block gains that many blank lines.
            Dim strLeerRow As String = vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf

            If modLehrerkalenderIni.boolTrzydziesciDni Then
                Verwaltung.Vollversion()
                Exit Function
            End If


            ' The printer is checked before any print setting is changed and once more right
            ' before printing.
            If Drucken.IsDrukarka = False Then
                Exit Function


            End If

            gp = FlexGrid.PrintParameters

            gp.PrintDocument.Dispose()

            gp.PrintDocument.DefaultPageSettings.Landscape = True
            gp.PrintDocument.DefaultPageSettings.Margins.Bottom = 120
            gp.PrintDocument.DefaultPageSettings.Color = True

            If FlexGrid.Name.ToLower = "flgrJahresplan".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Top = 200
                gp.PrintDocument.DefaultPageSettings.Margins.Left = 100
                gp.HeaderFont = New System.Drawing.Font("Arial", 16, FontStyle.Bold)
                ' Padding differs per grid: 60 spaces here and for the two class lists, 40 for
                ' Stundenplan, 20 for Notiz.
                strFooterL2 = Space(60) + "Schuljahr  " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year) & strLeerRow
                ' RSet right-aligns the licence text in a width that shrinks as the owner's names
                ' grow. Example: a 5-letter first name and 6-letter surname give 244 + (14 - 5 -
                ' 6) = 247, so the 28-character text gets 219 leading spaces; a longer text is cut
                ' to the width.
                strFooterL1 = RSet("lizenziert für " & NeuerBenutzer.Besitzervorname & "  " & NeuerBenutzer.Besitzername, 244 + (14 - NeuerBenutzer.Besitzervorname.Length - NeuerBenutzer.Besitzername.Length))
                ' Each Insert goes in at index 1, just after the first padding space, so the last
                ' one inserted ends up first: the result reads the Bundesland line, the dash rule,
                ' then strwww followed by the remaining padding and the licence text.
                strFooterL1 = strFooterL1.Insert(1, modLehrerkalenderIni.strwww)
                strFooterL1 = strFooterL1.Insert(1, StrDup(250, "-") & vbCrLf)
                strFooterL1 = strFooterL1.Insert(1, Space(150) & Bundesland.NameAktuell & vbCrLf)

            ElseIf FlexGrid.Name.ToLower = "flgrStundenplan".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Top = 200
                gp.PrintDocument.DefaultPageSettings.Margins.Left = 250
                gp.HeaderFont = New System.Drawing.Font("Arial", 16, FontStyle.Bold)
                strFooterL2 = Space(40) + "Schulwoche  " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year) & strLeerRow
                strFooterL1 = RSet("lizenziert für " & NeuerBenutzer.Besitzervorname & "  " & NeuerBenutzer.Besitzername, 144 + (14 - NeuerBenutzer.Besitzervorname.Length - NeuerBenutzer.Besitzername.Length))
                strFooterL1 = strFooterL1.Insert(1, modLehrerkalenderIni.strwww)
                strFooterL1 = strFooterL1.Insert(1, StrDup(170, "-") & vbCrLf)

            ElseIf FlexGrid.Name.ToLower = "flgrNotenliste".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Top = 50
                gp.PrintDocument.DefaultPageSettings.Margins.Left = 100

                gp.HeaderFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                ' Only the Notenliste grid is printed without colour.
                gp.PrintDocument.DefaultPageSettings.Color = False

                strFooterL2 = Space(60) + "Schuljahr  " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year) & strLeerRow
                strFooterL1 = RSet("lizenziert für " & NeuerBenutzer.Besitzervorname & "  " & NeuerBenutzer.Besitzername, 244 + (14 - NeuerBenutzer.Besitzervorname.Length - NeuerBenutzer.Besitzername.Length))
                strFooterL1 = strFooterL1.Insert(1, modLehrerkalenderIni.strwww)
                strFooterL1 = strFooterL1.Insert(1, StrDup(250, "-") & vbCrLf)
                ' The class and subject of the current lesson form the top line, inserted ahead of
                ' the dash rule in the same way as the Bundesland line elsewhere.
                strFooterL1 = strFooterL1.Insert(1, Space(130) & "Klasse :   " & modLehrerkalenderIni.strKlasseAktuelleStunde & "  /  Fach :   " & modLehrerkalenderIni.strFachAktuelleStunde & vbCrLf)

            ElseIf FlexGrid.Name.ToLower = "flgrSchuelerliste".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Top = 50
                gp.PrintDocument.DefaultPageSettings.Margins.Left = 100

                gp.HeaderFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                strFooterL2 = Space(60) + "Schuljahr  " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year) & strLeerRow

                strFooterL1 = RSet("lizenziert für " & NeuerBenutzer.Besitzervorname & "  " & NeuerBenutzer.Besitzername, 244 + (14 - NeuerBenutzer.Besitzervorname.Length - NeuerBenutzer.Besitzername.Length))
                strFooterL1 = strFooterL1.Insert(1, modLehrerkalenderIni.strwww)
                strFooterL1 = strFooterL1.Insert(1, StrDup(250, "-") & vbCrLf)
                strFooterL1 = strFooterL1.Insert(1, Space(130) & "Klasse :   " & modLehrerkalenderIni.strKlasseAktuelleStunde & "  /  Fach :   " & modLehrerkalenderIni.strFachAktuelleStunde & vbCrLf)

            ElseIf FlexGrid.Name.ToLower = "flgrNotiz".ToLower Then

                gp.PrintDocument.DefaultPageSettings.Margins.Top = 200
                gp.PrintDocument.DefaultPageSettings.Margins.Left = 300
                gp.HeaderFont = New System.Drawing.Font("Arial", 16, FontStyle.Bold)
                strFooterL2 = Space(20) + "Schuljahr  " & CStr(Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year) & " / " & CStr(Schuljahr.Ende(modLehrerkalenderIni.datAktuellertag).Year) & strLeerRow
                strFooterL1 = RSet("lizenziert für " & NeuerBenutzer.Besitzervorname & "  " & NeuerBenutzer.Besitzername, 144 + (14 - NeuerBenutzer.Besitzervorname.Length - NeuerBenutzer.Besitzername.Length))
                strFooterL1 = strFooterL1.Insert(1, modLehrerkalenderIni.strwww)
                strFooterL1 = strFooterL1.Insert(1, StrDup(170, "-") & vbCrLf)
                strFooterL1 = strFooterL1.Insert(1, Space(85) & Bundesland.NameAktuell & vbCrLf)

            Else
                Console.WriteLine("ToolBarButtonShowPreview Fehler#00035#")
                Exit Function
            End If

            If Drucken.IsDrukarka Then
                ' PrintGrid takes the document name, flags, then header and footer text, so
                ' strFooterL2 prints at the top of each page and strFooterL1 at the bottom;
                ' ShowPrintDialog lets the user pick printer and options first.
                FlexGrid.PrintGrid(modLehrerkalenderIni.strProgrammName, PrintGridFlags.ShowPrintDialog, strFooterL2, strFooterL1)
            End If

        End Function

    End Class


#End Region
#Region "C1PrintDocument"

    ''' <summary>
    ''' Builds the Notenliste, Schuelerliste and Anwesenheitsliste tables from FlexGridDruckListe,
    ''' either as one table or, in single-student mode, one page per student with optional blocks
    ''' for that student's other subjects.
    ''' </summary>
    Public Class C1PrintPreviewLanrotoTabListe

#Region "neu"

        ''' <summary>
        ''' Tab page brought to the front while the dialog is open; MenuItemAusgabelisten reads its
        ''' Visible, so it has to be set before that call.
        ''' </summary>
        Public Shared Property TabPageAktuell() As TabPage
        ''' <summary>
        ''' When True, MakeDoc prints one page per grid row; MakeDoc sets it back to False at the
        ''' end of every run.
        ''' </summary>
        Public Shared Property EinzelschuelerChecked() As Boolean
        ''' <summary>
        ''' Only read while EinzelschuelerChecked is True; several methods use its backing field
        ''' _AlleFaecherChecked directly, and MakeDoc clears it at the end.
        ''' </summary>
        Public Shared Property AlleFaecherChecked() As Boolean

        ''' <summary>
        ''' Other subjects of the current class with the current subject removed; entry k-1 supplies
        ''' the subject for block k.
        ''' </summary>
        Private Shared alstFachListe As ArrayList
        ''' <summary>
        ''' Grid row of the first student to print; copied from Schueler.intSchuelerTopRow when
        ''' MakeDoc starts and raised by one for each further single-student page.
        ''' </summary>
        Private Shared intSchuelerTopRow As Integer

#End Region


#Region "Tabellenliste"

        ''' <summary>
        ''' Maps checklist positions to grid column indices; identity except where PutCheckBox
        ''' redirects positions for Schuelerliste.
        ''' </summary>
        Private Shared alstintChBoxList As New ArrayList

        ''' <summary>
        ''' Spare grids from PutC1FlexGridColection; MakeDoc fills them with other subjects' grades,
        ''' one subject per grid, in list order.
        ''' </summary>
        Private Shared alstC1FlexGridList As New ArrayList


        ''' <summary>
        ''' Each content table is wrapped in the one-cell template from CreateLayoutTable and
        ''' rendered through it after AssignTextAndObject has sized the cell.
        ''' </summary>
        Public Shared Sub MakeDoc(ByVal Doc As C1PrintDocument)
            Dim intSplitMaxRow As Integer
            Dim templTable As C1.C1PrintDocument.RenderTable
            Dim i As Integer
            Dim flgrPrintGrid As C1.Win.C1FlexGrid.C1FlexGrid

            Dim intFach As Integer
            Dim strFachItem As String


            intSchuelerTopRow = Schueler.intSchuelerTopRow

            ' start with one column
            Doc.ColumnCount = 1

            ' get first page for template
            templTable = CreateLayoutTable(Doc)

            DefinePageHeaderFooter(Doc, Drucken.DruckListeName)


            ' render the pages
            Dim Ait As C1.C1PrintDocument.RenderTable
            With Doc
                .StartDoc()

                ' Single-student mode: one page per grid row, and the content table holds only
                ' that student.
                If EinzelschuelerChecked = True Then

                    If AlleFaecherChecked = True Then
                        ' The console loop only logs the subject names; the current subject is
                        ' then removed so it does not get a second block.
                        alstFachListe = Noten.FachListe()

                        For Each strFachItem In alstFachListe
                            Console.WriteLine("FachListe Fach={0}", strFachItem)
                        Next

                        alstFachListe.Remove(modLehrerkalenderIni.strFachAktuelleStunde)

                        ' Subjects and grids are paired by position; the loop ends when the
                        ' subjects run out, and subjects beyond the number of spare grids get no
                        ' grid.
                        Dim intFachliste As Integer = 0
                        For Each flgrPrintGrid In alstC1FlexGridList
                            If alstFachListe.Count = intFachliste Then Exit For
                            Noten.GridFuellen(flgrPrintGrid, modLehrerkalenderIni.strKlasseAktuelleStunde, alstFachListe.Item(intFachliste))
                            intFachliste = intFachliste + 1
                        Next
                    End If

                    ' Rows.Count - 4 matches the student-row count of the whole-list table
                    ' (Rows.Count - 2 table rows minus title and header rows). Example: a 24-row
                    ' grid gives 20 pages, starting at intSchuelerTopRow.
                    intSplitMaxRow = Drucken.FlexGridDruckListe.Rows.Count - 4

                    For i = 1 To intSplitMaxRow Step 1

                        System.GC.Collect()
                        ' Each page after the first starts on a new page and moves to the next
                        ' grid row, which FuellenTablenListe reads through intSchuelerTopRow.
                        If i > 1 Then

                            .NewPage()
                            intSchuelerTopRow = intSchuelerTopRow + 1

                        End If

                        ' Block 0 is the current subject from FlexGridDruckListe, with Nr. column
                        ' and header row.
                        Ait = DefineTablenListe(Doc, 0)

                        AssignTextAndObject(templTable, Ait)

                        .RenderBlock(templTable)

                        ' _AlleFaecherChecked is the backing field of the AlleFaecherChecked
                        ' auto-property, so this is the same flag. On each student page, one block
                        ' per remaining subject that has a spare grid follows the main block.
                        If _AlleFaecherChecked = True Then

                            ' Example: with 3 remaining subjects and 7 spare grids, blocks 1 to 3
                            ' follow the main block; with 9 subjects only 7 blocks follow.
                            For intFach = 1 To Math.Min(alstFachListe.Count, alstC1FlexGridList.Count) Step 1

                                Ait = DefineTablenListe(Doc, intFach)

                                AssignTextAndObject(templTable, Ait)

                                .RenderBlock(templTable)
                            Next

                        End If

                    Next                                             'Next Einzelschuelerprint

                Else '---------------------------------------------------------- EinzelschuelerChecked = False

                    ' assign text and object

                    Ait = DefineTablenListe(Doc, 0)

                    AssignTextAndObject(templTable, Ait)

                    .RenderBlock(templTable)

                End If

                ' Both flags are cleared after every document, so the next MakeDoc prints the
                ' whole list unless they are set again.
                EinzelschuelerChecked = False
                _AlleFaecherChecked = False

                .EndDoc()
            End With

        End Sub

        ''' <summary>
        ''' Block intFach 0 is the current subject, block k the k-th other subject; the title row,
        ''' header row and data rows are filled in that order on the freshly sized table.
        ''' </summary>
        Public Shared Function DefineTablenListe(ByVal document As C1.C1PrintDocument.C1PrintDocument, ByVal intFach As Integer) As C1.C1PrintDocument.RenderTable
            Dim templTable1 As New C1.C1PrintDocument.RenderTable(document)

            ' init table
            templTable1 = InitTablenListe(document)

            FuellenFachTablenListe(templTable1, intFach)
            FuellenKopfTablenListe(templTable1, intFach)
            FuellenTablenListe(templTable1, intFach)


            Return templTable1
        End Function
        ''' <summary>
        ''' Creates max(6, alstintListCol.Count + 1) columns, one for Nr. plus one per listed grid
        ''' column. Rows: 3 in single-student mode (title, headers, one student), otherwise
        ''' Rows.Count - 2 of the source grid.
        ''' </summary>
        Public Shared Function InitTablenListe(ByVal document As C1.C1PrintDocument.C1PrintDocument) As C1.C1PrintDocument.RenderTable
            ' cells and bands
            Dim ColC As Integer
            Dim MaxRowFromC1flexGrid As Integer

            Dim templTable As New C1.C1PrintDocument.RenderTable(document)

            If EinzelschuelerChecked = True Then
                MaxRowFromC1flexGrid = 3
            Else
                MaxRowFromC1flexGrid = Drucken.FlexGridDruckListe.Rows.Count - 2
            End If

            With templTable

                ' set borders
                .StyleTableCell.Borders.AllEmpty = False
                .StyleTableCell.Borders.Left.Empty = True
                .StyleTableCell.Borders.Right.Empty = True

                ' add all the columns we need
                ColC = Drucken.alstintListCol.Count + 3
                ' ColC - 2 equals alstintListCol.Count + 1. Example: seven listed columns give
                ' ColC = 10 and 8 table columns; three give ColC = 6 and the minimum of 6.
                If ColC <= 6 Then
                    .Columns.AddSome(6)
                Else
                    .Columns.AddSome(ColC - 2)
                End If

                Dim i As Integer = 0

                For i = 0 To .Columns.Count - 1 Step 1
                    .Columns(i).WidthUnit.Type = UnitTypeEnum.Percent
                Next

                ' Only the unit type changes here; PageHeader.Width is then used as the total
                ' width shared out below.
                document.PageHeader.WidthUnit.Type = UnitTypeEnum.Percent
                .Body.Rows.AddSome(MaxRowFromC1flexGrid)

                ' Column 0 holds Nr., columns 1 and 2 the first two listed grid columns; the
                ' remaining columns share what is left of the header width.
                .Columns(0).Width = 45

                .Columns(1).Width = 112
                .Columns(2).Width = 112


                Dim i_last_col As Integer = .Columns.Count - 1

                Dim WBreitMin, WBreitMax As Integer
                WBreitMin = 61
                WBreitMax = 116

                ' Even split of the remainder. Example with a header width of 700 and six columns:
                ' (700 - 269) / 3 ≈ 143.7 per column.
                For i = 3 To .Columns.Count - 1 Step 1
                    .Columns(i).Width = (document.PageHeader.Width - (.Columns(0).Width + .Columns(1).Width + .Columns(2).Width)) / (.Columns.Count - 3)
                Next

                ' The last column is kept between 61 and 116, and columns 3 to n-2 re-share the
                ' rest; with at least six columns the divisor Columns.Count - 4 is never below 2.
                If .Columns(i_last_col).Width < WBreitMin Then
                    .Columns(i_last_col).Width = WBreitMin

                    For i = 3 To .Columns.Count - 2 Step 1
                        .Columns(i).Width = (document.PageHeader.Width - (.Columns(0).Width + .Columns(1).Width + .Columns(2).Width) - .Columns(i_last_col).Width) / (.Columns.Count - 4)
                    Next

                End If

                ' Continuing the example, 143.7 exceeds 116, so the last column becomes 116 and
                ' columns 3 and 4 get (700 - 269 - 116) / 2 = 157.5 each.
                If .Columns(i_last_col).Width > WBreitMax Then
                    .Columns(i_last_col).Width = WBreitMax

                    For i = 3 To .Columns.Count - 2 Step 1
                        .Columns(i).Width = (document.PageHeader.Width - (.Columns(0).Width + .Columns(1).Width + .Columns(2).Width) - .Columns(i_last_col).Width) / (.Columns.Count - 4)
                    Next

                End If

                .Body.InvalidateAutoSize()
                .InvalidateAutoSize()
            End With

            Return templTable
        End Function
        ''' <summary>
        ''' Title row: class in merged columns 0-1, subject in merged columns 2-3, school year
        ''' right-aligned in the last column. Extra subject blocks in all-subjects mode show only
        ''' the subject, moved into column 0.
        ''' </summary>
        Public Shared Sub FuellenFachTablenListe(ByVal TableRO As C1.C1PrintDocument.RenderTable, ByVal intFach As Integer)
            ' fill first row with class, subject and school year

            Dim RTO As C1.C1PrintDocument.RenderTable
            RTO = TableRO

            Dim strFach As String
            ' Block 0 uses the current lesson's subject; block k uses alstFachListe(k - 1).
            If intFach = 0 Then
                strFach = modLehrerkalenderIni.strFachAktuelleStunde
            Else
                strFach = alstFachListe.Item(intFach - 1)
            End If

            With RTO
                Dim i_last_col As Integer = .Columns.Count - 1


                With .Body
                    Dim intAkJahr As Integer = Schuljahr.Begin(modLehrerkalenderIni.datAktuellertag).Year

                    ' first row
                    .Rows(0).Height = 28
                    .Rows(0).Cell(0).SpanColumns = 2
                    .Rows(0).Cell(2).SpanColumns = 2

                    ' True for the main block, and for every block when all-subjects mode is off.
                    If _AlleFaecherChecked = False Or intFach = 0 Then
                        .Cell(0, 0).RenderText.Text = " Klasse: " & modLehrerkalenderIni.strKlasseAktuelleStunde

                        .Cell(0, 0).RenderText.Style.Font = _
                           New System.Drawing.Font("Verdana", 12, FontStyle.Regular)
                        .Cell(0, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Near
                    End If

                    ' Anwesenheitsliste adds the current day after the subject; Schuelerliste
                    ' shows no subject.
                    If Drucken.DruckListeName = "Notenliste" Then
                        If _AlleFaecherChecked = False Or intFach = 0 Then
                            .Cell(0, 2).RenderText.Text = " Fach: " & strFach
                            .Cell(0, 2).RenderText.Style.Font = _
                               New System.Drawing.Font("Verdana", 12, FontStyle.Regular)
                        Else
                            .Cell(0, 0).RenderText.Text = " Fach: " & strFach
                            .Cell(0, 0).RenderText.Style.Font = _
                               New System.Drawing.Font("Verdana", 12, FontStyle.Regular)
                        End If
                    ElseIf Drucken.DruckListeName = "Anwesenheitsliste" Then
                        .Cell(0, 2).RenderText.Text = " Fach: " & strFach & " " & CStr(modLehrerkalenderIni.datAktuellertag)
                        .Cell(0, 2).RenderText.Style.Font = _
                           New System.Drawing.Font("Verdana", 12, FontStyle.Regular)
                    End If


                    If _AlleFaecherChecked = False Or intFach = 0 Then
                        .Cell(0, i_last_col).RenderText.Style.Font = _
                       New System.Drawing.Font("Verdana", 8, FontStyle.Regular)

                        ' Example: if Schuljahr.Begin falls in year Y, the cell reads "Schuljahr
                        ' Y/Y+1".
                        .Cell(0, i_last_col).RenderText.Text = "Schuljahr " & CStr(intAkJahr) & "/" & CStr(intAkJahr + 1)
                        .Cell(0, i_last_col).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far
                    End If

                End With

            End With

        End Sub


        ''' <summary>
        ''' Header row from grid rows 0 and 2 for each listed column. Extra subject blocks collapse
        ''' the row to height 0, so only block 0 on a page carries headers.
        ''' </summary>
        Public Shared Sub FuellenKopfTablenListe(ByVal TableRO As C1.C1PrintDocument.RenderTable, ByVal intFach As Integer)

            Dim colListItem As Integer
            Dim Grid As C1.Win.C1FlexGrid.C1FlexGrid
            Dim intListCol As Integer = 0

            If intFach = 0 Then
                Grid = Drucken.FlexGridDruckListe
            Else
                TableRO.Body.Rows(1).Height = 0
                Exit Sub
            End If

            Dim RTO As C1.C1PrintDocument.RenderTable
            RTO = TableRO
            With RTO

                Dim Body As C1.C1PrintDocument.TableBody = RTO.Body
                Body.Rows(1).Style.Font = New System.Drawing.Font("Verdana", 8, FontStyle.Regular)
                Body.Rows(1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center

                ' column headers
                Body.Cell(1, 0).RenderText.Text = "Nr."

                Body.Cell(1, 0).StyleTableCell.Borders.Bottom.Empty = True
                Body.Cell(1, 0).StyleTableCell.Borders.Right.Empty = False

                Dim intRowCol As Integer
                intRowCol = 0

                For Each colListItem In alstintListCol

                    intRowCol = intRowCol + 1
                    ' A column with an empty row-0 header gets no text but still its borders, so
                    ' table columns stay in step with alstintListCol.
                    If CType(Grid.Item(0, colListItem), String) <> Nothing Then

                        Console.WriteLine("Kopf FlexGridDruckListeItem(intSchuelerRow, colItem)={0}", Grid(0, colListItem))

                        Body.Cell(1, intRowCol).RenderText.Text = CType(Grid.Item(0, colListItem), String)

                        ' Row-2 text, when present, goes on a second line under the row-0 text.
                        If CType(Grid.Item(2, colListItem), String) <> Nothing Then
                            Body.Cell(1, intRowCol).RenderText.Text = Body.Cell(1, intRowCol).RenderText.Text & vbCrLf & CType(Grid.Item(2, colListItem), String)
                        End If

                    End If


                    Body.Cell(1, intRowCol).StyleTableCell.Borders.Bottom.Empty = True

                    Body.Cell(1, intRowCol).StyleTableCell.Borders.Right.Empty = False

                Next

            End With

        End Sub

        ''' <summary>
        ''' Table row r shows grid row intSchuelerTopRow + (r - 2): the grid's column-0 value plus a
        ''' dot as Nr., then one cell per listed column.
        ''' </summary>
        Public Shared Sub FuellenTablenListe(ByVal TableRO As C1.C1PrintDocument.RenderTable, ByVal intFach As Integer)

            ' fill subsequent rows with student name and grades

            Dim rowListItem As Integer
            Dim Grid As C1.Win.C1FlexGrid.C1FlexGrid

            ' Block k reads the k-th grid of alstC1FlexGridList (counted from 1), the one MakeDoc
            ' filled with subject k.
            If intFach = 0 Then
                Grid = Drucken.FlexGridDruckListe
            Else
                Dim intColNumerFlexGridList As Integer = 0
                For Each Grid In alstC1FlexGridList
                    intColNumerFlexGridList = intColNumerFlexGridList + 1
                    If intColNumerFlexGridList = intFach Then Exit For
                Next
            End If

            Dim SchuelerTopRowColumn0 As Integer


            Dim RTO As C1.C1PrintDocument.RenderTable
            RTO = TableRO

            With RTO

                ' fill subsequent rows with student name and grades
                Dim Body As C1.C1PrintDocument.TableBody = RTO.Body
                Dim rowCount As Integer = 0
                For rowListItem = 2 To Body.Rows.Count - 1
                    rowCount = rowListItem - 2              '   z.b. 2-2 =0

                    ' Example: with intSchuelerTopRow = 3, table row 2 reads grid row 3 and table
                    ' row 5 reads grid row 6.
                    SchuelerTopRowColumn0 = rowCount + intSchuelerTopRow

                    Body.Rows(rowListItem).Height = 28
                    Body.Rows(rowListItem).StyleTableCell.TextAlignVert = AlignVertEnum.Center

                    Dim intRow As Integer

                    intRow = 0
                    ' Only block 0 gets the Nr. cell.
                    If intFach = 0 Then
                        Body.Cell(rowListItem, intRow).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                        Body.Cell(rowListItem, intRow).RenderText.Text = CType(Grid(SchuelerTopRowColumn0, 0), String) & "."
                    End If
                    Dim intColumn As Integer
                    For Each intColumn In alstintListCol

                        intRow = intRow + 1

                        ' Extra subject blocks skip grid columns 0 to 2, so only the columns after
                        ' them repeat per subject.
                        If intFach = 0 Or intColumn > 2 Then

                            ' Table columns after 2 get the small font, a bottom border and
                            ' centring; columns 1 and 2 keep the table defaults.
                            If intRow > 2 Then

                                Body.Cell(rowListItem, intRow).RenderText.Style.Font = New System.Drawing.Font("Verdana", 8, FontStyle.Regular)
                                Body.Cell(rowListItem, intRow).StyleTableCell.Borders.Bottom.Empty = False
                                Body.Cell(rowListItem, intRow).StyleTableCell.TextAlignHorz = AlignHorzEnum.Center
                            End If


                            ' Boolean cells: "False" prints as empty and "True" as "ja"; any other
                            ' non-empty value prints as its text.
                            If CType(Grid(SchuelerTopRowColumn0, intColumn), String) = CStr(False) Then

                            ElseIf CType(Grid(SchuelerTopRowColumn0, intColumn), String) = CStr(True) Then

                                Body.Cell(rowListItem, intRow).RenderText.Text = "ja"
                            ElseIf CType(Grid(SchuelerTopRowColumn0, intColumn), String) <> Nothing Then

                                Body.Cell(rowListItem, intRow).RenderText.Text = CType(Grid(SchuelerTopRowColumn0, intColumn), String)
                            End If

                        End If
                    Next

                    ' In single-student mode only the first data row is filled, the only one the
                    ' table has.
                    If EinzelschuelerChecked = True Then
                        Exit Sub
                    End If

                Next

            End With


        End Sub

        ''' <summary>
        ''' One-column, one-row wrapper used as page template; content tables go into its single
        ''' cell, and the row may split across pages.
        ''' </summary>
        Public Shared Function CreateLayoutTable(ByVal document As C1PrintDocument) As C1.C1PrintDocument.RenderTable
            Dim Ait As C1.C1PrintDocument.RenderTable
            ' construct table
            Ait = New C1.C1PrintDocument.RenderTable(document)
            With Ait
                .CanSplit = True

                ' setup table cell style for rendering text and borders
                Dim Style As C1.C1PrintDocument.C1DocStyle = .StyleTableCell
                Style.Padding.All = 0
                Style.BorderTableHorz.Empty = True
                Style.BorderTableVert.Empty = True
                Style.TextAlignHorz = AlignHorzEnum.Justify

                Style.Font = New System.Drawing.Font("Verdana", 12)

                .Columns.AddSome(1)
                With .Body
                    .Rows.AddSome(1)

                    .Rows(0).AutoHeight = False
                    .Rows(0).CanSplit = True

                End With
            End With

            Return Ait
        End Function
        ''' <summary>
        ''' Column width becomes the object's width plus the cell frame; AutoHeight is on only while
        ''' the object is assigned and the cell height read, then off so the row keeps that height.
        ''' </summary>
        Public Shared Sub AssignTextAndObject(ByVal templTable As C1.C1PrintDocument.RenderTable, ByVal RO As C1.C1PrintDocument.RenderObject)
            With templTable

                ' assign width to the first column
                .Columns(0).Width = RO.Width + .Body.Cell(0, 0).ActualFrameWidth

                ' fixed height for row
                With .Body
                    .Rows(0).AutoHeight = True

                    .Rows(0).Cell(0).RenderObject = RO
                    .Rows(0).Height = .Cell(0, 0).Height

                    .Rows(0).AutoHeight = False

                End With
            End With
        End Sub

        ''' <summary>
        ''' Running header and footer shared by the table lists and, through Seitenlayout, the
        ''' lesson list.
        ''' </summary>
        Public Shared Sub DefinePageHeaderFooter(ByVal document As C1PrintDocument, ByVal ListenName As String)

            With document

                Dim hd As New C1.C1PrintDocument.RenderTable(document)

                With hd

                    .StyleTableCell.Font = New System.Drawing.Font("Verdana", 10, FontStyle.Regular)
                    .WidthStr = "100%"

                    ' only bottom gridline
                    .Style.Borders.AllEmpty = True
                    .Style.Borders.Bottom.Empty = False

                    'one row
                    .Body.Rows.Add()

                    ' 2 columns
                    .Columns.AddSome(2)
                    .Columns(0).WidthStr = "50%"
                    .Columns(1).WidthStr = "50%"

                    .Columns(0).WidthUnit.Type = UnitTypeEnum.Document
                    .Columns(1).WidthUnit.Type = UnitTypeEnum.Document
                    ' right align the right column
                    .Columns(1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far

                    ' column texts
                    .Body.Cell(0, 0).RenderText.Text = "Datum : " & modLehrerkalenderIni.datHeute.ToString("dd. MMMM yyy")
                    ' The bracketed tags are page-number placeholders that C1PrintDocument fills
                    ' in for each page.
                    .Body.Cell(0, 1).RenderText.Text = ListenName & "  Seite [@@PageNo@@] von [@@PageCount@@]"
                End With


                ' assign as page header
                CType(.PageHeader, C1.C1PrintDocument.DocumentElementWithRO).RenderObject = hd

                ' Footer: strwww on the left, the licence line with the owner's names on the
                ' right, with only a top rule.
                Dim fl As New C1.C1PrintDocument.RenderTable(document)
                With fl

                    .StyleTableCell.Font = New System.Drawing.Font("Verdana", 8, FontStyle.Regular)
                    .WidthStr = "100%"

                    ' only top gridline
                    .Style.Borders.AllEmpty = True
                    .Style.Borders.Right.Empty = True
                    .Style.Borders.Left.Empty = True
                    .Style.Borders.Top.Empty = False

                    'one row
                    .Body.Rows.Add()

                    ' 2 columns
                    .Columns.AddSome(2)
                    .Columns(0).Width = 2
                    .Columns(0).WidthUnit.Type = UnitTypeEnum.Document
                    .Columns(1).WidthUnit.Type = UnitTypeEnum.Document
                    .Columns(0).WidthStr = "50%"
                    .Columns(1).WidthStr = "50%"
                    ' right align the right column
                    .Columns(1).StyleTableCell.TextAlignHorz = AlignHorzEnum.Far

                    ' column texts
                    .Body.Cell(0, 0).RenderText.Text = modLehrerkalenderIni.strwww
                    .Body.Cell(0, 1).RenderText.Text = "lizenziert für " & NeuerBenutzer.Besitzervorname & "  " & NeuerBenutzer.Besitzername

                End With
                ' assign as page footer
                CType(.PageFooter, C1.C1PrintDocument.RunningTitle).Style.AlignChildrenVert = AlignVertEnum.Far


                CType(.PageFooter, C1.C1PrintDocument.DocumentElementWithRO).RenderObject = fl


                .PageFooter.HeightUnit.Type = UnitTypeEnum.Percent

            End With

        End Sub
        ''' <summary>
        ''' Maps a grid to its tab page by case-insensitive control name; any other grid, such as
        ''' the day or attendance grids, falls back to the Jahresplan tab.
        ''' </summary>
        Public Shared Function GetTabPage(ByVal FlexGridTabPage As C1.Win.C1FlexGrid.C1FlexGrid, ByVal TabPageJahresplan As TabPage, ByVal TabPageSchulwoche As TabPage, ByVal TabPageNoten As TabPage, ByVal TabPageSchueler As TabPage) As TabPage

            If FlexGridTabPage.Name.ToLower = "flgrJahresplan".ToLower Then

                Return TabPageJahresplan

            ElseIf FlexGridTabPage.Name.ToLower = "flgrStundenplan".ToLower Then

                Return TabPageSchulwoche

            ElseIf FlexGridTabPage.Name.ToLower = "flgrNotenliste".ToLower Then

                Return TabPageNoten

            ElseIf FlexGridTabPage.Name.ToLower = "flgrSchuelerliste".ToLower Then

                Return TabPageSchueler
            Else
                Return TabPageJahresplan
            End If
        End Function

        ''' <summary>
        ''' A negative value means unchecked: its positive form is dropped from the pending list and
        ''' re-added as value + 999. Example: -5 removes 5 and adds 1004. A positive value is added
        ''' once; duplicates are ignored.
        ''' </summary>
        Public Shared Sub PutListCol(ByVal intListCol As Integer)
            If intListCol < 0 Then

                intListCol = intListCol * -1

                alstintChBoxListCol.Remove(intListCol)
                intListCol = intListCol + 999
                alstintChBoxListCol.Add(intListCol)

            Else

                If alstintChBoxListCol.IndexOf(intListCol) < 0 Then
                    alstintChBoxListCol.Add(intListCol)
                End If

            End If
        End Sub
        ''' <summary>
        ''' Applies pending edits in recorded order, translating positions through alstintChBoxList.
        ''' Example: 1004 removes alstintChBoxList(4+1) from alstintListCol, 5 adds it if absent; so
        ''' -5 then 5 ends with the column present, and 5 then -5 without it.
        ''' </summary>
        Public Shared Sub UmsetzenListCol()
            Dim intIndexChBoxListCol As Integer
            For Each intIndexChBoxListCol In alstintChBoxListCol
                If intIndexChBoxListCol > 1000 Then

                    alstintListCol.Remove(alstintChBoxList.Item(intIndexChBoxListCol - 999))

                Else
                    If alstintListCol.IndexOf(alstintChBoxList.Item(intIndexChBoxListCol)) < 0 Then
                        alstintListCol.Add(alstintChBoxList.Item(intIndexChBoxListCol))
                    End If
                End If
            Next
        End Sub

#Region "Wahl Ausgabelisten"

        ''' <summary>
        ''' After the guards, marks the status bar busy, registers the grids and remembers the
        ''' visible one, brings TabPageAktuell forward if hidden, shows frmDruckListe modally and
        ''' then returns to the remembered grid's tab.
        ''' </summary>
        Public Shared Sub MenuItemAusgabelisten(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByRef TabControlModule As TabControl, ByVal TabPageJahresplan As TabPage, ByVal TabPageSchulwoche As TabPage, ByVal TabPageNoten As TabPage, ByVal TabPageSchueler As TabPage, ByVal StatusBarPanelLeft As StatusBarPanel, ByVal flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid)

            If modLehrerkalenderIni.boolTrzydziesciDni Then
                Verwaltung.Vollversion()
                Exit Sub
            End If
            If Drucken.IsDrukarka = False Then
                Exit Sub
            End If

            Dim flgrPrintGrid As C1.Win.C1FlexGrid.C1FlexGrid

            StatusBarPanelLeft.Text = "Working..."

            ' Besides picking the visible grid, this call fills alstLanrotoC1FlexGrid, which
            ' DruckAusgabelisten searches by name.
            flgrPrintGrid = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)

            Dim booBoxButtonNotenlistePanelAuswahlSchrittweise As Boolean = False
            If TabPageAktuell.Visible = False Then
                TabControlModule.SelectedTab = TabPageAktuell
                booBoxButtonNotenlistePanelAuswahlSchrittweise = True
            End If

            Dim frmListe As New frmDruckListe
            ' ShowDialog blocks until the dialog closes, so the status text and tab are restored
            ' only afterwards.
            frmListe.ShowDialog()

            StatusBarPanelLeft.Text = Nothing

            If booBoxButtonNotenlistePanelAuswahlSchrittweise = True Then
                TabControlModule.SelectedTab = GetTabPage(flgrPrintGrid, TabPageJahresplan, TabPageSchulwoche, TabPageNoten, TabPageSchueler)
                booBoxButtonNotenlistePanelAuswahlSchrittweise = False
            End If

        End Sub

        ''' <summary>
        ''' Resets column choices, finds the named grids in the registry and sets
        ''' FlexGridDruckListe: for Anwesenheitsliste, RadioButton1 checked selects
        ''' flgrAnwesenheitsliste and otherwise flgrAnwesenheitsVollliste; other lists take the
        ''' visible grid.
        ''' </summary>
        Public Shared Sub DruckAusgabelisten(ByVal RadioButton1 As RadioButton)

            Dim flgrLanroto As C1.Win.C1FlexGrid.C1FlexGrid

            Dim flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid
            Dim flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid
            Dim flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid
            Dim flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid
            Dim flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid
            Dim flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid
            Dim flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid

            ' Matches exact control names from alstLanrotoC1FlexGrid, so FlexGridVisible must have run
            ' first; MenuItemAusgabelisten calls it before the dialog opens. A grid that is not
            ' found stays Nothing.
            For Each flgrLanroto In alstLanrotoC1FlexGrid

                If flgrLanroto.Name = "flgrJahresplan" Then
                    flgrJahresplan = flgrLanroto
                ElseIf flgrLanroto.Name = "flgrStundenplan" Then
                    flgrStundenplan = flgrLanroto
                ElseIf flgrLanroto.Name = "flgrNotenliste" Then
                    flgrNotenliste = flgrLanroto
                ElseIf flgrLanroto.Name = "flgrSchuelerliste" Then
                    flgrSchuelerliste = flgrLanroto
                ElseIf flgrLanroto.Name = "flgrSchultag" Then
                    flgrSchultag = flgrLanroto
                ElseIf flgrLanroto.Name = "flgrAnwesenheitsliste" Then
                    flgrAnwesenheitsliste = flgrLanroto
                ElseIf flgrLanroto.Name = "flgrAnwesenheitsVollliste" Then
                    flgrAnwesenheitsVollliste = flgrLanroto
                End If

            Next

            ' PutCheckBox appends to alstintChBoxList, so without this reset positions would pile
            ' up across runs.
            alstintChBoxListCol.Clear()
            alstintChBoxList.Clear()

            alstintListCol.Clear()              'Wichtig   Spaltenwerte aktualisiren.
            alstintListCol.Add(1)                                   'Name
            alstintListCol.Add(2)                                   'Klasse

            FlexGridDruckListe = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)


            If DruckListeName = Name.Anwesenheitsliste And RadioButton1.Checked Then

                FlexGridDruckListe = flgrAnwesenheitsliste

            ElseIf DruckListeName = Name.Anwesenheitsliste Then
                FlexGridDruckListe = flgrAnwesenheitsVollliste
            End If

            ' Stunden.FachKlasse gets the week grid when it is visible, otherwise the day grid.
            If flgrStundenplan.Visible Then
                Stunden.FachKlasse(flgrStundenplan)
            Else
                Stunden.FachKlasse(flgrSchultag)
            End If

            ' For lists other than attendance the visible grid is looked up again after
            ' Stunden.FachKlasse, replacing the earlier pick.
            If DruckListeName <> Name.Anwesenheitsliste Then
                FlexGridDruckListe = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)
            End If

        End Sub

        ''' <summary>
        ''' Same reset and grid choice as DruckAusgabelisten with the grids passed in directly;
        ''' attendance always uses flgrAnwesenheitsVollliste.
        ''' </summary>
        Public Shared Sub Kopie_DruckAusgabelisten(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid)
            alstintChBoxListCol.Clear()
            alstintChBoxList.Clear()

            alstintListCol.Clear()              'Wichtig   Spaltenwerte aktualisiren.
            alstintListCol.Add(1)                                   'Name
            alstintListCol.Add(2)                                   'Klasse

            FlexGridDruckListe = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)

            If DruckListeName = Name.Anwesenheitsliste Then FlexGridDruckListe = flgrAnwesenheitsVollliste

            If flgrStundenplan.Visible Then
                Stunden.FachKlasse(flgrStundenplan)
            Else
                Stunden.FachKlasse(flgrSchultag)
            End If

            If DruckListeName <> Name.Anwesenheitsliste Then FlexGridDruckListe = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)
        End Sub

        ''' <summary>
        ''' Joins the reset and grid choice with the dialog flow of MenuItemAusgabelisten; for
        ''' attendance, the tab restored afterwards comes from flgrAnwesenheitsVollliste.
        ''' </summary>
        Public Shared Sub Kopie2_MenuItemAusgabelisten(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByRef TabControlModule As TabControl, ByVal TabPageJahresplan As TabPage, ByVal TabPageSchulwoche As TabPage, ByVal TabPageNoten As TabPage, ByVal TabPageSchueler As TabPage, ByVal StatusBarPanelLeft As StatusBarPanel, ByVal flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid)

            Dim flgrPrintGrid As C1.Win.C1FlexGrid.C1FlexGrid

            If modLehrerkalenderIni.boolTrzydziesciDni Then
                Verwaltung.Vollversion()
                Exit Sub
            End If

            If Drucken.IsDrukarka = False Then
                Exit Sub
            End If

            alstintChBoxListCol.Clear()
            alstintChBoxList.Clear()

            alstintListCol.Clear()              'Wichtig   Spaltenwerte aktualisiren.
            alstintListCol.Add(1)                                   'Name
            alstintListCol.Add(2)                                   'Klasse

            StatusBarPanelLeft.Text = "Working..."

            FlexGridDruckListe = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)

            flgrPrintGrid = FlexGridDruckListe

            ' This pick is overwritten just below, so for attendance flgrPrintGrid ends as
            ' flgrAnwesenheitsVollliste.
            If DruckListeName = Name.Anwesenheitsliste Then flgrPrintGrid = flgrAnwesenheitsliste
            If DruckListeName = Name.Anwesenheitsliste Then
                FlexGridDruckListe = flgrAnwesenheitsVollliste
                flgrPrintGrid = FlexGridDruckListe
            End If

            Dim booBoxButtonNotenlistePanelAuswahlSchrittweise As Boolean = False
            If TabPageAktuell.Visible = False Then
                TabControlModule.SelectedTab = TabPageAktuell
                booBoxButtonNotenlistePanelAuswahlSchrittweise = True
            End If

            If flgrStundenplan.Visible Then
                Stunden.FachKlasse(flgrStundenplan)
            Else
                Stunden.FachKlasse(flgrSchultag)
            End If

            If DruckListeName <> Name.Anwesenheitsliste Then FlexGridDruckListe = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)

            Dim frmListe As New frmDruckListe
            frmListe.ShowDialog()

            StatusBarPanelLeft.Text = Nothing

            If booBoxButtonNotenlistePanelAuswahlSchrittweise = True Then
                TabControlModule.SelectedTab = GetTabPage(flgrPrintGrid, TabPageJahresplan, TabPageSchulwoche, TabPageNoten, TabPageSchueler)
                booBoxButtonNotenlistePanelAuswahlSchrittweise = False
            End If

        End Sub

        ''' <summary>
        ''' Like Kopie2_MenuItemAusgabelisten but leaves FlexGridDruckListe as it is; for attendance
        ''' the tab restored afterwards comes from flgrAnwesenheitsliste.
        ''' </summary>
        Public Shared Sub Kopie_MenuItemAusgabelisten(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByRef TabControlModule As TabControl, ByVal TabPageJahresplan As TabPage, ByVal TabPageSchulwoche As TabPage, ByVal TabPageNoten As TabPage, ByVal TabPageSchueler As TabPage, ByVal StatusBarPanelLeft As StatusBarPanel, ByVal flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid)

            Dim flgrPrintGrid As C1.Win.C1FlexGrid.C1FlexGrid

            If modLehrerkalenderIni.boolTrzydziesciDni Then
                Verwaltung.Vollversion()
                Exit Sub
            End If

            If Drucken.IsDrukarka = False Then
                Exit Sub
            End If

            alstintChBoxListCol.Clear()
            alstintChBoxList.Clear()

            alstintListCol.Clear()              'Wichtig   Spaltenwerte aktualisiren.
            alstintListCol.Add(1)                                   'Name
            alstintListCol.Add(2)                                   'Klasse

            StatusBarPanelLeft.Text = "Working..."


            flgrPrintGrid = FlexGridVisible(flgrJahresplan, flgrStundenplan, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)

            If DruckListeName = Name.Anwesenheitsliste Then flgrPrintGrid = flgrAnwesenheitsliste

            Dim booBoxButtonNotenlistePanelAuswahlSchrittweise As Boolean = False
            If TabPageAktuell.Visible = False Then
                TabControlModule.SelectedTab = TabPageAktuell
                booBoxButtonNotenlistePanelAuswahlSchrittweise = True
            End If

            If flgrStundenplan.Visible Then
                Stunden.FachKlasse(flgrStundenplan)
            Else
                Stunden.FachKlasse(flgrSchultag)
            End If

            ' The returned grid is discarded; only the refill of alstLanrotoC1FlexGrid takes
            ' effect, with flgrAnwesenheitsliste in the second slot.
            FlexGridVisible(flgrJahresplan, flgrAnwesenheitsliste, flgrNotenliste, flgrSchuelerliste, flgrSchultag, flgrAnwesenheitsliste, flgrAnwesenheitsVollliste)

            Dim frmListe As New frmDruckListe
            frmListe.ShowDialog()

            StatusBarPanelLeft.Text = Nothing

            If booBoxButtonNotenlistePanelAuswahlSchrittweise = True Then
                TabControlModule.SelectedTab = GetTabPage(flgrPrintGrid, TabPageJahresplan, TabPageSchulwoche, TabPageNoten, TabPageSchueler)
                booBoxButtonNotenlistePanelAuswahlSchrittweise = False
            End If
        End Sub

        ''' <summary>
        ''' Reduced flow without tab switching or registry refresh: guards, reset, attendance grid
        ''' choice, Stunden.FachKlasse and the modal dialog.
        ''' </summary>
        Public Shared Sub xMenuItemAusgabelisten(ByVal flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal flgrAnwesenheitsliste As C1.Win.C1FlexGrid.C1FlexGrid, ByRef TabControlModule As TabControl, ByVal TabPageJahresplan As TabPage, ByVal TabPageSchulwoche As TabPage, ByVal TabPageNoten As TabPage, ByVal TabPageSchueler As TabPage, ByVal StatusBarPanelLeft As StatusBarPanel, ByVal flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid)

            If modLehrerkalenderIni.boolTrzydziesciDni Then
                Verwaltung.Vollversion()
                Exit Sub
            End If

            If Drucken.IsDrukarka = False Then
                Exit Sub
            End If

            alstintChBoxListCol.Clear()
            alstintChBoxList.Clear()

            alstintListCol.Clear()              'Wichtig   Spaltenwerte aktualisiren.
            alstintListCol.Add(1)                                   'Name
            alstintListCol.Add(2)                                   'Klasse

            StatusBarPanelLeft.Text = "Working..."

            If DruckListeName = Name.Anwesenheitsliste Then FlexGridDruckListe = flgrAnwesenheitsVollliste

            If flgrStundenplan.Visible Then
                Stunden.FachKlasse(flgrStundenplan)
            Else
                Stunden.FachKlasse(flgrSchultag)
            End If

            Dim frmListe As New frmDruckListe
            frmListe.ShowDialog()

            StatusBarPanelLeft.Text = Nothing

        End Sub

#End Region


        ''' <summary>
        ''' Fills alstintChBoxList with positions and the checklist with column captions; captions
        ''' start at grid position 4, so in the Notenliste and Schuelerliste branches checklist item
        ''' k stands for position k + 4.
        ''' </summary>
        Public Shared Sub PutCheckBox(ByVal CheckedList As CheckedListBox)
            Dim i As Integer
            Dim intRow As Integer

            If DruckListeName = Name.Stundenliste Then

                For i = 0 To 10 Step 1
                    alstintChBoxList.Add(i)
                Next
            Else

                ' The inclusive bound gives Cols.Count + 1 entries, positions 0 to Cols.Count.
                For i = 0 To Drucken.FlexGridDruckListe.Cols.Count Step 1
                    alstintChBoxList.Add(i)
                Next
            End If

            ' At most Cols.Count - 4 captions, stopping at the first empty row-0 header. The
            ' caption is the row-2 text alone unless that text is "schriftlich" or "muendlich",
            ' then "row0 / row2".
            If DruckListeName = Name.Notenliste Then
                CheckedList.Items.Clear()
                i = 3
                For intRow = 0 To Drucken.FlexGridDruckListe.Cols.Count - 1 - 4
                    i = i + 1
                    If IsBlank(CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i))))) = True Or CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i)))) = Nothing Then
                        'Die Schleife kann abgebrochen werden
                        Exit For
                    End If
                    If Not CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i)))) = "schriftlich" And Not CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i)))) = "muendlich" Then
                        CheckedList.Items.Add(CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i)))), False)
                    Else
                        CheckedList.Items.Add(CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i)))) & " / " & CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i)))), False)
                    End If
                Next

            ElseIf DruckListeName = Name.Schuelerliste Then

                ' Positions 14 to 19 are redirected to grid columns 15, 16, 20, 22, 23 and 27, so
                ' those checklist entries read and print these columns.
                alstintChBoxList.Item(14) = 15
                alstintChBoxList.Item(15) = 16
                alstintChBoxList.Item(16) = 20
                alstintChBoxList.Item(17) = 22
                alstintChBoxList.Item(18) = 23
                alstintChBoxList.Item(19) = 27

                CheckedList.Items.Clear()
                Dim ItemText As String
                i = 3

                For intRow = 0 To Drucken.FlexGridDruckListe.Cols.Count - 1 - 4
                    i = i + 1
                    ' Stops at the first empty header or after 16 captions (intRow 0 to 15).
                    If IsBlank(CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i))))) = True Or CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i)))) = Nothing Then
                        'Die Schleife kann abgebrochen werden
                        Exit For

                    ElseIf intRow > 15 Then
                        'CheckListe zu lang
                        Exit For
                    End If

                    ' Row 0 alone when row 2 is empty, otherwise "row0 / row2".
                    If IsBlank(CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i))))) = True Or CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i)))) = Nothing Then

                        ItemText = CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i))))
                    Else
                        ItemText = CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i)))) & " / " & CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i))))

                    End If

                    ' Only the first line break is joined, and only when it is not the first
                    ' character. Example: "Tel" & vbNewLine & "privat" becomes "Tel privat": a
                    ' space goes in before the break, then its two characters are removed.
                    If ItemText.IndexOf(vbNewLine) > 0 Then
                        ItemText = ItemText.Insert(ItemText.IndexOf(vbNewLine), " ")
                        ItemText = ItemText.Remove(ItemText.IndexOf(vbNewLine), 2)
                    End If
                    CheckedList.Items.Add(ItemText, False)
                Next

            ElseIf DruckListeName = Name.Anwesenheitsliste Then

                Dim ItemText As String
                Dim intRow1 As Integer
                CheckedList.Items.Clear()
                i = 3

                ' No early stop here; empty captions are skipped, so checklist indexes can drift
                ' from grid positions.
                For intRow1 = 0 To Drucken.FlexGridDruckListe.Cols.Count - 1 - 4
                    i = i + 1

                    If IsBlank(CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i))))) = True Or CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i)))) = Nothing Then

                        ItemText = CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i))))
                    Else
                        ItemText = CStr(Drucken.FlexGridDruckListe.Item(0, CInt(alstintChBoxList.Item(i)))) & " / " & CStr(Drucken.FlexGridDruckListe.Item(2, CInt(alstintChBoxList.Item(i))))

                    End If

                    If ItemText <> Nothing Then

                        If ItemText.IndexOf(vbNewLine) > 0 Then
                            ItemText = ItemText.Insert(ItemText.IndexOf(vbNewLine), " ")
                            ItemText = ItemText.Remove(ItemText.IndexOf(vbNewLine), 2)
                        End If

                        ' The first "False" not at position 0 becomes a space. Example: "Mo /
                        ' False" turns into "Mo /  ": a space is inserted before it, then the five
                        ' letters are removed.
                        If ItemText.IndexOf(CStr(False)) > 0 Then
                            ItemText = ItemText.Insert(ItemText.IndexOf(CStr(False)), " ")
                            ItemText = ItemText.Remove(ItemText.IndexOf(CStr(False)), CStr(False).Length)
                        End If

                        CheckedList.Items.Add(ItemText, False)
                    End If
                Next
            ElseIf DruckListeName = Name.Stundenliste Then

                CheckedList.Items.Clear()

                i = 3
                ' Stundeninhalte treats column values 4 to 7 as Plan, Vorhaben, Durchgeführt and
                ' Bemerkung and 8 as the black-and-white switch.
                CheckedList.Items.Add("Plan", False)
                CheckedList.Items.Add("Vorhaben", False)
                CheckedList.Items.Add("Durchgeführt", False)
                CheckedList.Items.Add("Bemerkung", False)
                CheckedList.Items.Add("schwarz/weiß", False)
            End If

        End Sub

        ''' <summary>
        ''' Appends seven grids without clearing; MakeDoc uses only as many as there are other
        ''' subjects.
        ''' </summary>
        Public Shared Sub PutC1FlexGridColection(ByVal C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal C1FlexGrid2 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal C1FlexGrid3 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal C1FlexGrid4 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal C1FlexGrid5 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal C1FlexGrid6 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal C1FlexGrid7 As C1.Win.C1FlexGrid.C1FlexGrid)
            alstC1FlexGridList.Add(C1FlexGrid1)
            alstC1FlexGridList.Add(C1FlexGrid2)
            alstC1FlexGridList.Add(C1FlexGrid3)
            alstC1FlexGridList.Add(C1FlexGrid4)
            alstC1FlexGridList.Add(C1FlexGrid5)
            alstC1FlexGridList.Add(C1FlexGrid6)
            alstC1FlexGridList.Add(C1FlexGrid7)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Produces the Stundenliste as text: a heading per class and subject, then date, lesson number
    ''' and a two-column field table for each lesson.
    ''' </summary>
    Public Class C1PrintPreviewLanrotoTextListe

#Region "alternativ Text Druck"

        ''' <summary>
        ''' Set once Halbjahr has been pre-selected for attendance, so a later Tag choice is kept.
        ''' </summary>
        Private Shared Last_RadioButtonChecked As Boolean = False
        ''' <summary>
        ''' This flag and the next are never reset, so each lesson-list pre-selection happens only
        ''' on the first call in a program run.
        ''' </summary>
        Private Shared LastStundeninhalte_RadioButtonChecked As Boolean = False
        Private Shared LastStundeninhalteAuswahlstunde_RadioButtonChecked As Boolean = False
        ''' <summary>
        ''' Buttons in the fixed order Tag, Woche, Halbjahr, Auswahlstunde, Alle Stunden;
        ''' Stundeninhalte identifies the period by index in this list.
        ''' </summary>
        Private Shared alstRadioButtonList As New ArrayList

        ''' <summary>
        ''' Labels and registers the five buttons, then presets them: attendance disables Woche and
        ''' checks Halbjahr unless Tag was kept, the lesson list checks Woche and Auswahlstunde
        ''' once, every other list disables all five.
        ''' </summary>
        Public Shared Sub RadioButtonColection(ByVal RadioButton1 As RadioButton, ByVal RadioButton2 As RadioButton, ByVal RadioButton3 As RadioButton, ByVal RadioButton4 As RadioButton, ByVal RadioButton5 As RadioButton)

            RadioButton1.Text = "Tag"
            RadioButton2.Text = "Woche"
            RadioButton3.Text = "Halbjahr"
            RadioButton4.Text = "Auswahlstunde"
            RadioButton5.Text = "Alle Stunden"

            alstRadioButtonList.Clear()

            alstRadioButtonList.Add(RadioButton1)
            alstRadioButtonList.Add(RadioButton2)
            alstRadioButtonList.Add(RadioButton3)
            alstRadioButtonList.Add(RadioButton4)
            alstRadioButtonList.Add(RadioButton5)

            If DruckListeName = Name.Anwesenheitsliste Then
                For Each RadioButton As RadioButton In alstRadioButtonList
                    If RadioButton.Text = "Tag" Then
                    ElseIf RadioButton.Text = "Woche" Then
                        RadioButton.Enabled = False
                    ElseIf RadioButton.Text = "Halbjahr" And Not (Last_RadioButtonChecked And RadioButton1.Checked) Then
                        RadioButton.Checked = True
                        Last_RadioButtonChecked = True
                    ElseIf RadioButton.Text = "Alle Stunden" Then
                    End If
                Next

            ElseIf DruckListeName = Name.Stundenliste Then

                For Each RadioButton As RadioButton In alstRadioButtonList
                    If RadioButton.Text = "Tag" Then


                    ElseIf RadioButton.Text = "Woche" And LastStundeninhalte_RadioButtonChecked = False Then
                        RadioButton.Checked = True

                        LastStundeninhalte_RadioButtonChecked = True

                    ElseIf RadioButton.Text = "Halbjahr" Then

                    ElseIf RadioButton.Text = "Auswahlstunde" And LastStundeninhalteAuswahlstunde_RadioButtonChecked = False Then
                        RadioButton.Checked = True

                        LastStundeninhalteAuswahlstunde_RadioButtonChecked = True

                    End If
                Next
            Else

                For Each RadioButton As RadioButton In alstRadioButtonList
                    RadioButton.Enabled = False
                Next
            End If


        End Sub

        ''' <summary>
        ''' Selects lessons from the Stunden table by period and renders them; no document is
        ''' started unless the current class and subject are both set and at least one row matches.
        ''' </summary>
        Public Shared Sub Stundeninhalte(ByVal Doc As C1.C1PrintDocument.C1PrintDocument)
            ' build the report
            Dim intCol As Integer

            Dim strMonat As String = ""

            Dim rowsArray() As System.Data.DataRow

            Dim strSelection As String

            Dim hd As New C1.C1PrintDocument.C1DocStyle(Doc)          ' header 1 style
            Dim fl As New C1.C1PrintDocument.C1DocStyle(Doc)          ' header 2 style


            Dim Ait As C1.C1PrintDocument.RenderTable


            Dim boolColor As Boolean = True

            Ait = New C1.C1PrintDocument.RenderTable(Doc)   ' template page

            Dim stundenRow As Data.DataRow

            Dim RadioButton As RadioButton


            If modLehrerkalenderIni.strFachAktuelleStunde = Nothing Or modLehrerkalenderIni.strKlasseAktuelleStunde = Nothing Then

            Else

                ' Default filter: Monday to Saturday of the current week for the current class and
                ' subject, with single quotes doubled for the filter syntax. DayOfWeek counts
                ' Sunday as 0, so a Wednesday (3) gives -2 and +3 days; a Sunday gives the
                ' following Monday.
                strSelection = "Stunde<=10 AND Datum >= '" & CDate(modLehrerkalenderIni.datAktuellertag.AddDays(-modLehrerkalenderIni.datAktuellertag.DayOfWeek + 1)) & "' AND Datum <= '" & CDate(modLehrerkalenderIni.datAktuellertag.AddDays(-modLehrerkalenderIni.datAktuellertag.DayOfWeek + 6)) & "' AND Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde.Replace("'", "''") & "' AND Fach = '" & modLehrerkalenderIni.strFachAktuelleStunde.Replace("'", "''") & "'"

                ' Checked buttons change the filter in list order: indexes 0 to 2 replace it with
                ' the day, week or half-year range for all classes, index 3 appends class and
                ' subject to whatever filter stands, index 4 keeps the default.
                For Each RadioButton In alstRadioButtonList


                    If RadioButton.Checked = False Then

                    ElseIf RadioButton.Checked = True And alstRadioButtonList.IndexOf(RadioButton) = 0 Then
                        strSelection = "Stunde<=10 AND Datum = '" & CType(modLehrerkalenderIni.datAktuellertag, String) & "'"

                    ElseIf RadioButton.Checked = True And alstRadioButtonList.IndexOf(RadioButton) = 1 Then
                        strSelection = "Stunde<=10 AND Datum >= '" & CType(modLehrerkalenderIni.datAktuellertag.AddDays(-modLehrerkalenderIni.datAktuellertag.DayOfWeek + 1), String) & "' AND Datum <= '" & CType(modLehrerkalenderIni.datAktuellertag.AddDays(-modLehrerkalenderIni.datAktuellertag.DayOfWeek + 6), String) & "'"

                    ElseIf RadioButton.Checked = True And alstRadioButtonList.IndexOf(RadioButton) = 2 Then
                        strSelection = "Stunde<=10 AND Datum >= '" & CDate(Schuljahr.HalbjahrAnfang(modLehrerkalenderIni.datAktuellertag)) & "' AND Datum <= '" & CDate(Schuljahr.HalbjahrEnde(modLehrerkalenderIni.datAktuellertag)) & "'"

                    ElseIf RadioButton.Checked = True And alstRadioButtonList.IndexOf(RadioButton) = 3 Then
                        strSelection = strSelection & " AND Klasse='" & modLehrerkalenderIni.strKlasseAktuelleStunde.Replace("'", "''") & "' AND Fach = '" & modLehrerkalenderIni.strFachAktuelleStunde.Replace("'", "''") & "'"


                    ElseIf RadioButton.Checked = True And alstRadioButtonList.IndexOf(RadioButton) = 4 Then

                    End If
                Next


                ' Select returns the matching rows without an explicit sort.
                rowsArray = modLehrerkalenderIni.dsLehrerkalender.Tables("Stunden").Select(strSelection)

                ' check there's something to print
                If rowsArray.Length < 1 Then
                    Exit Sub
                End If

                Dim ColumNr As Integer
                ' Value 8 in the column list turns colour off: no heading colours, borders or row
                ' shading.
                For Each ColumNr In Drucken.alstintListCol
                    If ColumNr = 8 Then
                        boolColor = False
                    End If
                Next

                ' setup the layout
                Seitenlayout(Doc, hd, fl, Ait, boolColor)


#Region "Print Books -methode /////////////////////////////////////////////"

                With Doc                                 'With Doc => bis Doc.EndDoc

                    .StartDoc()

                    For Each stundenRow In rowsArray

                        ' Called with the row's date and lesson number before the field reads
                        ' below for that row.
                        Stunden.access(stundenRow("Datum"), stundenRow("Stunde"))

                        ' A heading and outline entry appear whenever class and subject differ
                        ' from the previous row, so a pair whose rows are not adjacent gets a
                        ' heading each time.
                        If Not strMonat = CStr(stundenRow("Klasse")) & " " & CStr(stundenRow("Fach")) Then
                            strMonat = CStr(stundenRow("Klasse")) & " " & CStr(stundenRow("Fach"))
                            .AddOutlineEntry(1, strMonat)
                            If boolColor = True Then
                                hd.TextColor = Color.Black
                                ' In colour mode the heading background is the row's Farbe value
                                ' read as an OLE colour.
                                hd.BackColor = ColorTranslator.FromOle(stundenRow("Farbe"))
                            End If
                            .RenderBlockText(strMonat, hd)
                        End If

                        ' print date of the lesson
                        Dim headerText As String

                        headerText = stundenRow("Datum")

                        .AddOutlineEntry(2, headerText)
                        .RenderBlockText(headerText, fl)

                        .RenderBlockText("Stunde: " & CStr(stundenRow("Stunde")), AlignHorzEnum.Justify)

                        ' Every entry in alstintListCol advances intCell, values above 7 step it
                        ' back, and values other than 4 to 7 leave their row untouched. With the
                        ' seeded 1, 2 and then 4, the Plan text lands in row 2 and rows 0 and 1
                        ' stay as they were.
                        Dim intCell As Integer = -1

                        For Each intCol In Drucken.alstintListCol
                            intCell = intCell + 1
                            If intCol > 7 Then
                                intCell = intCell - 1
                            ElseIf intCol = 4 Then
                                Ait.Body.Cell(intCell, 0).RenderText.Text = "Plan:"
                                If Stunden.StundenInhalte.lesen("Plan") = Nothing Then
                                    Ait.Body.Cell(intCell, 1).RenderText.Text = " "
                                Else
                                    Ait.Body.Cell(intCell, 1).RenderText.Text = Stunden.StundenInhalte.lesen("Plan")
                                End If
                            ElseIf intCol = 5 Then
                                Ait.Body.Cell(intCell, 0).RenderText.Text = "Vorhaben:"
                                If Stunden.StundenInhalte.lesen("Vorhaben") = Nothing Then
                                    Ait.Body.Cell(intCell, 1).RenderText.Text = " "
                                Else
                                    Ait.Body.Cell(intCell, 1).RenderText.Text = Stunden.StundenInhalte.lesen("Vorhaben")
                                End If
                            ElseIf intCol = 6 Then
                                Ait.Body.Cell(intCell, 0).RenderText.Text = "Durchgeführt:"
                                If Stunden.StundenInhalte.lesen("Durchgefuehrt") = Nothing Then
                                    Ait.Body.Cell(intCell, 1).RenderText.Text = " "
                                Else
                                    Ait.Body.Cell(intCell, 1).RenderText.Text = Stunden.StundenInhalte.lesen("Durchgefuehrt")
                                End If

                            ElseIf intCol = 7 Then
                                Ait.Body.Cell(intCell, 0).RenderText.Text = "Bemerkung:"
                                If Stunden.StundenInhalte.lesen("Bemerkung") = Nothing Then Ait.Body.Cell(intCell, 1).RenderText.Text = " " Else Ait.Body.Cell(intCell, 1).RenderText.Text = Stunden.StundenInhalte.lesen("Bemerkung")
                            Else

                            End If

                        Next

                        ' The same table is rendered for every lesson; cells not written above
                        ' keep the previous lesson's text.
                        .RenderBlock(Ait)
                    Next

                    ' complete the document
                    .EndDoc()

                End With

#End Region
            End If

        End Sub

        ''' <summary>
        ''' Sets the heading styles and the field table (italic right-aligned labels in a 110-wide
        ''' column, text in a 510-wide column, six rows), then adds the shared page header and
        ''' footer. Without colour, borders, text colour and shading are left out.
        ''' </summary>
        Public Shared Sub Seitenlayout(ByVal Doc As C1.C1PrintDocument.C1PrintDocument, ByVal header1Style As C1.C1PrintDocument.C1DocStyle, ByVal header2Style As C1.C1PrintDocument.C1DocStyle, ByVal infoTable As C1.C1PrintDocument.RenderTable, ByVal boolColor As Boolean)

            ' base style for the header
            With header1Style

                ' font
                .Font = New Font("Arial", 20, FontStyle.Bold)


                ' boundaries
                With .Borders
                    If boolColor = True Then
                        .Bottom = New C1.C1PrintDocument.LineDef(Color.Gray, 5)
                        .Right = New C1.C1PrintDocument.LineDef(Color.Gray, 5)
                    End If
                End With

                ' alignment
                .TextAlignHorz = AlignHorzEnum.Center

                ' margins
                With .Spacing
                    .TopUnit.Value = 0.3
                End With

            End With

            ' base style for header, part 2
            With header2Style

                ' font
                .Font = New Font("Arial", 16, FontStyle.Bold)
                If boolColor = True Then
                    .TextColor = Color.FromArgb(&H11, &H11, &HFF)
                End If
                ' margins
                With .Spacing
                    .TopUnit.Value = 0.2
                    .BottomUnit.Value = 0.1
                End With

            End With

            Doc.PageHeader.WidthUnit.Type = UnitTypeEnum.Percent

            With infoTable

                ' no borders for the table
                .StyleTableCell.BorderTableHorz.Empty = True
                .StyleTableCell.BorderTableVert.Empty = True
                .Style.Borders.AllEmpty = True

                ' margins
                .Style.Spacing.Top = 2
                .Style.Spacing.Left = 5

                ' columns
                With .Columns
                    .AddSome(2)

                    ' column 1
                    .Item(0).Width = 110

                    ' base style for column
                    With .Item(0).StyleTableCell

                        ' alignment
                        .TextAlignHorz = AlignHorzEnum.Far

                        ' font
                        .Font = New Font("Arial", 12, FontStyle.Italic)
                    End With

                    ' column 2
                    .Item(1).Width = 510

                    ' base style for column
                    With .Item(1).StyleTableCell

                        ' font
                        .Font = New Font("Arial", 12)
                    End With
                End With

                ' rows
                With .Body.Rows
                    ' With the seeded entries 1 and 2 at the front, the up to four fields fill
                    ' rows 2 to 5.
                    .AddSome(6)

                    ' color alternating rows
                    If boolColor = True Then
                        ' Rows 0 and 2 are shaded; with the seeded column list, row 2 is the first
                        ' field row.
                        .Item(0).Style.BackColor = Color.LightGray
                        .Item(2).Style.BackColor = Color.LightGray
                    End If

                End With
            End With

            Drucken.C1PrintPreviewLanrotoTabListe.DefinePageHeaderFooter(Doc, Drucken.DruckListeName)

        End Sub

#End Region

    End Class

#End Region

#End Region

End Class
