' Shows the pupils of one class in a C1FlexGrid and writes grid edits, new pupils, copies and
' removals back into the Schueler, SchuelerDaten and NotenDaten tables of the shared dataset
' dsLehrerkalender. A pupil belongs to a class through NotenDaten rows dated inside the school
' year given by Schuljahr.Begin and Schuljahr.Ende of datAktuellertag; rows with NotenNr -1 under
' the classes "Import" or "Pool" mark pupils who have no subject yet. GridFuellen builds the grid
' in this order: Initialisierung, then ListKlasse, then Ident plus a SchuelerDaten lookup for each
' row, then RangeIni. Editing depends on LeaveCell storing the shared LastRow/LastCol before
' AfterLeaveCell and Aendern read them, and Kopieren fills the shared alstKopieren list that
' Einfüegen reads. Of the methods shown, only Neu calls DBAccess; the others change only the rows
' held in the dataset.
Option Strict Off
Option Explicit On 

Imports DavidVidmar.Windows.Forms
Imports System.Collections
Imports System.Data
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices

Public Class Schueler

    ''' <summary>
    ''' Position of the last cell left, stored by LeaveCell. AfterLeaveCell and Aendern read it
    ''' after the cursor has moved, so LeaveCell must run before them. It is Shared, so one value
    ''' serves every grid that uses this class.
    ''' </summary>
    Private Shared LastRow As Integer
    Private Shared LastCol As Integer

    ''' <summary>
    ''' Grid column indices 0 to 27. Their order matches the first 28 entries of
    ''' SchuelerSpaltenAccess and SchuelerSpaltenExcel, so SchuelerSpaltenAccess.Item(intSchColm_w)
    ''' yields "m_w". Neu(ArrayList) also uses these numbers to index its input list, so renumbering
    ''' a column changes the layout that list must have.
    ''' </summary>
    Private Shared intSchColNr As Integer = 0
    Private Shared intSchColName As Integer = 1
    Private Shared intSchColVorname As Integer = 2
    ''' <summary>
    ''' Hidden column that holds the pupil number each row is keyed on. Aendern and Kopieren read
    ''' column 3 as a literal rather than through this field, so moving it means changing those
    ''' reads as well.
    ''' </summary>
    Private Shared intSchColSchuelernummer As Integer = 3
    Private Shared intSchColm_w As Integer = 4
    Private Shared intSchColGebdat As Integer = 5
    Private Shared intSchColStrasse As Integer = 6
    Private Shared intSchColPLZ As Integer = 7
    Private Shared intSchColOrt As Integer = 8
    Private Shared intSchColTelNr As Integer = 9
    Private Shared intSchColHandy As Integer = 10
    Private Shared intSchColFax As Integer = 11
    Private Shared intSchColemail As Integer = 12
    Private Shared intSchColGeburtsort As Integer = 13
    Private Shared intSchColVornameErzBerech As Integer = 14
    Private Shared intSchColNameErzBerech As Integer = 15
    Private Shared intSchColAnredeErzBerech As Integer = 16
    Private Shared intSchColStrasseErzBerech As Integer = 17
    Private Shared intSchColPLZErzBerech As Integer = 18
    Private Shared intSchColWohnortErzBerech As Integer = 19
    Private Shared intSchColTelefonErzBerech As Integer = 20
    Private Shared intSchColVornameErzBerech2 As Integer = 21
    Private Shared intSchColNameErzBerech2 As Integer = 22
    Private Shared intSchColAnredeErzBerech2 As Integer = 23
    Private Shared intSchColStrasseErzBerech2 As Integer = 24
    Private Shared intSchColPLZErzBerech2 As Integer = 25
    Private Shared intSchColWohnortErzBerech2 As Integer = 26
    ''' <summary>
    ''' Last data column. Initialisierung sizes the grid from it (27 + 2 = 29 columns) and RangeIni
    ''' loops up to it, so a new trailing column must be added after this one and this reference
    ''' moved.
    ''' </summary>
    Private Shared intSchColTelefonErzBerech2 As Integer = 27

    ''' <summary>
    ''' First data row. Rows 0 to 3 are header rows: row 0 holds the titles, RangeIni copies them
    ''' into row 1 for merging, and rows 2 and 3 are hidden by GridFuellen. Data row r shows Nr r -
    ''' 3, and Kopieren rejects selections that start above this row.
    ''' </summary>
    Public Shared intSchuelerTopRow As Integer = 4

    ''' <summary>
    ''' Pupil numbers captured by Kopieren and replayed by Einfüegen. Kopieren clears the list at
    ''' the start of every call, and Einfüegen does not clear it, so one copy can be pasted several
    ''' times.
    ''' </summary>
    Private Shared alstKopieren As New ArrayList

    ''' <summary>
    ''' Builds a new list of database column names in grid column order on every call, so callers
    ''' may change the result freely. Index 4 gives "m_w", which GridFuellen uses for the gender
    ''' lookup. The list has 29 entries, ending with "Bemerkung", which has no matching grid column.
    ''' </summary>
    Public Shared Function SchuelerSpaltenAccess() As ArrayList
        Dim alspSchuelerSpaltenAccess As New ArrayList
        alspSchuelerSpaltenAccess.Add("Nr")
        alspSchuelerSpaltenAccess.Add("Name")
        alspSchuelerSpaltenAccess.Add("Vorname")
        alspSchuelerSpaltenAccess.Add("schuelernummer")
        alspSchuelerSpaltenAccess.Add("m_w")
        alspSchuelerSpaltenAccess.Add("Gebdat")
        alspSchuelerSpaltenAccess.Add("Strasse")
        alspSchuelerSpaltenAccess.Add("PLZ")
        alspSchuelerSpaltenAccess.Add("Wohnort")
        alspSchuelerSpaltenAccess.Add("Telefon")
        alspSchuelerSpaltenAccess.Add("Handy")
        alspSchuelerSpaltenAccess.Add("Fax")
        alspSchuelerSpaltenAccess.Add("e-mail")
        alspSchuelerSpaltenAccess.Add("geborenin")
        alspSchuelerSpaltenAccess.Add("VornameErzBerech")
        alspSchuelerSpaltenAccess.Add("NameErzBerech")
        alspSchuelerSpaltenAccess.Add("AnredeErzBerech")
        alspSchuelerSpaltenAccess.Add("StrasseErzBerech")
        alspSchuelerSpaltenAccess.Add("PLZErzBerech")
        alspSchuelerSpaltenAccess.Add("WohnortErzBerech")
        alspSchuelerSpaltenAccess.Add("TelefonErzBerech")
        alspSchuelerSpaltenAccess.Add("VornameErzBerech2")
        alspSchuelerSpaltenAccess.Add("NameErzBerech2")
        alspSchuelerSpaltenAccess.Add("AnredeErzBerech2")
        alspSchuelerSpaltenAccess.Add("StrasseErzBerech2")
        alspSchuelerSpaltenAccess.Add("PLZErzBerech2")
        alspSchuelerSpaltenAccess.Add("WohnortErzBerech2")
        alspSchuelerSpaltenAccess.Add("TelefonErzBerech2")
        alspSchuelerSpaltenAccess.Add("Bemerkung")
        SchuelerSpaltenAccess = alspSchuelerSpaltenAccess
    End Function

    ''' <summary>
    ''' Display headings in the same order as SchuelerSpaltenAccess, so index i in both lists names
    ''' the same field. Like that list it is rebuilt on each call and has 29 entries, including
    ''' "Bemerkung".
    ''' </summary>
    Public Shared Function SchuelerSpaltenExcel() As ArrayList
        Dim alspSchuelerSpaltenExcel As New ArrayList
        alspSchuelerSpaltenExcel.Add("Nr.")
        alspSchuelerSpaltenExcel.Add("Name")
        alspSchuelerSpaltenExcel.Add("Vorname")
        alspSchuelerSpaltenExcel.Add("Schuelernummer")
        alspSchuelerSpaltenExcel.Add("m/w")
        alspSchuelerSpaltenExcel.Add("Geburtstag")
        alspSchuelerSpaltenExcel.Add("Strasse")
        alspSchuelerSpaltenExcel.Add("PLZ")
        alspSchuelerSpaltenExcel.Add("Wohnort")
        alspSchuelerSpaltenExcel.Add("Telefon")
        alspSchuelerSpaltenExcel.Add("Handy")
        alspSchuelerSpaltenExcel.Add("Fax")
        alspSchuelerSpaltenExcel.Add("E-Mail")
        alspSchuelerSpaltenExcel.Add("Geburtsort")
        alspSchuelerSpaltenExcel.Add("Vorname d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("Name d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("Anrede d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("Strasse d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("PLZ d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("Wohnort d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("Telefon d. Erz.-Berecht.")
        alspSchuelerSpaltenExcel.Add("Vorname d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("Name d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("Anrede d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("Strasse d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("PLZ d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("Wohnort d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("Telefon d. Erz.-Berecht. 2")
        alspSchuelerSpaltenExcel.Add("Bemerkung")
        SchuelerSpaltenExcel = alspSchuelerSpaltenExcel
    End Function

    ''' <summary>
    ''' Fills the grid the way GridFuellen does, but runs the NotenDaten query itself instead of
    ''' calling ListKlasse. Because one pupil can have several matching rows (SchuelerFach adds one
    ''' per subject), it drops repeats while filling and shrinks the row count for each. It also
    ''' writes the selected class back into cbo2Klasse.Text.
    ''' </summary>
    Public Shared Sub GridFuellen_22112005(ByVal flgrSchuelerliste As C1FlexGrid, _
                             ByVal cbo2Klasse As System.Windows.Forms.ComboBox)
        Dim alstSchuelerDurchlauf As New ArrayList

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Daten in Kategorien einteilen
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim strDatensaetze As DataRow()
        ' Despite its name, this holds the SchuelerDaten rows of the current pupil; only element 0
        ' is ever read.
        Dim str0Nebenklasse As DataRow()

        Dim intRows As Integer = 0
        Dim intSchuelernummer As Integer = 0

        Dim strKlasse As String

        ' Normal classes list only rows with NotenNr 0, which SchuelerOneFach writes for subject
        ' assignments. "Import" and "Pool" list the NotenNr -1 marker rows that SchuelerOneFach(2
        ' args) and Loeschen create.
        Dim strNotenNr As String = "'0'"
        strKlasse = cbo2Klasse.SelectedItem

        If strKlasse = "Import" Or strKlasse = "Pool" Then
            strNotenNr = "'-1'"
        End If

        ' Clears the cells and the styles before rebuilding, so the previous class's contents and
        ' row styles do not carry over. RangeIni then adds its own style to the cleared
        ' collection.
        flgrSchuelerliste.Clear()
        flgrSchuelerliste.Styles.Clear()
        flgrSchuelerliste.Styles.Frozen.BackColor = Color.White
        Call Initialisierung(flgrSchuelerliste)

        ' Selects the matching class rows of the current school year. The year bounds come from
        ' Schuljahr.Begin and Schuljahr.Ende of datAktuellertag and are compared as quoted
        ' strings. The class name is inserted between quotes as it stands.
        strDatensaetze = dsLehrerkalender.Tables("NotenDaten").Select( _
        "NotenNr=" & strNotenNr & " AND " & _
         "Klasse='" & strKlasse & "'" & " AND " & _
         "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
         "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'")

        cbo2Klasse.Text = strKlasse
        ' The row count is preset for every matching record. The loop then subtracts one for each
        ' repeated pupil, so the count ends at distinct pupils + 4.
        flgrSchuelerliste.Rows.Count = strDatensaetze.Length + intSchuelerTopRow
        ' Rows 2 and 3 stay in the grid but are hidden. Row 2 still carries the "Geschlecht" text
        ' that Initialisierung writes.
        flgrSchuelerliste.Rows(2).Visible = False
        flgrSchuelerliste.Rows(3).Visible = False


        Dim strName As String
        Dim strVorname As String
        Dim strGebdat As String
        Dim strNameErzBerech As String
        Dim strNameErzBerech2 As String

        ' With no matching records, only the header layout is built. The grid then has exactly the
        ' 4 header rows.
        If strDatensaetze.Length <= 0 Then
            Call RangeIni(flgrSchuelerliste)
        Else
            ' Starts at -1 so that the first distinct pupil lands on grid row 0 + 4 with Nr 1.
            intRows = -1
            Dim intSchuelerZeilenNr As Integer = intRows + intSchuelerTopRow
            Dim Index As Integer = 0

            Dim pString As String
            For Index = 0 To strDatensaetze.Length - 1
                ' The pupil number is converted to Integer implicitly, which Option Strict Off
                ' allows. IndexOf then compares the boxed integers by value.
                intSchuelernummer = strDatensaetze(Index).Item("schuelernummer")
                ' Repeat pupil: no row is filled and the preset count shrinks. For example,
                ' records for pupils 7, 7 and 9 preset 3 + 4 = 7 rows; the second 7 drops the
                ' count to 6, so only rows 4 and 5 are used.
                If alstSchuelerDurchlauf.IndexOf(intSchuelernummer) >= 0 Then
                    flgrSchuelerliste.Rows.Count -= 1
                Else
                    intRows += 1
                    intSchuelerZeilenNr = intRows + intSchuelerTopRow
                    alstSchuelerDurchlauf.Add(intSchuelernummer)
                    flgrSchuelerliste(intSchuelerZeilenNr, intSchColNr) = intRows + 1

                    ' Name, first name, birth date and both guardian surnames come from the
                    ' Schueler table through Ident. Every other column comes from SchuelerDaten
                    ' below.
                    Call Ident(intSchuelernummer, strName, strVorname, strGebdat, strNameErzBerech, strNameErzBerech2)
                    flgrSchuelerliste(intSchuelerZeilenNr, intSchColName) = strName
                    flgrSchuelerliste(intSchuelerZeilenNr, intSchColVorname) = strVorname
                    flgrSchuelerliste(intSchuelerZeilenNr, intSchColGebdat) = strGebdat

                    pString = "schuelernummer=" & intSchuelernummer
                    ' Schülerdaten Strasse usw. eintragen
                    flgrSchuelerliste(intSchuelerZeilenNr, intSchColSchuelernummer) = CStr(intSchuelernummer)

                    ' Only the first SchuelerDaten row of the pupil is used. The two
                    ' guardian-surname columns are written only inside this block, so a pupil
                    ' without a SchuelerDaten row shows empty guardian names even when Ident
                    ' returned them.
                    str0Nebenklasse = dsLehrerkalender.Tables("SchuelerDaten").Select(pString)
                    If str0Nebenklasse.Length > 0 Then
                        ' A value is copied into its column only when RaldeRix.DataRowNotNull
                        ' returns True for that column name; otherwise the cell stays empty. The
                        ' first test gets its name through SchuelerSpaltenAccess index 4, which is
                        ' "m_w".
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), _
                        SchuelerSpaltenAccess.Item(intSchColm_w), Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColm_w) = CStr(str0Nebenklasse(0).Item("m_w"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "Strasse", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColStrasse) = CStr(str0Nebenklasse(0).Item("Strasse"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "PLZ", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColPLZ) = CStr(str0Nebenklasse(0).Item("PLZ"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "Wohnort", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColOrt) = CStr(str0Nebenklasse(0).Item("Wohnort"))
                        End If
                        ' The lowercase name "telefon" still finds the Telefon column, because
                        ' DataRow lookup by name ignores case when no exact match exists.
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "telefon", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColTelNr) = CStr(str0Nebenklasse(0).Item("telefon"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "Handy", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColHandy) = CStr(str0Nebenklasse(0).Item("Handy"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "Fax", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColFax) = CStr(str0Nebenklasse(0).Item("Fax"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "e-mail", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColemail) = CStr(str0Nebenklasse(0).Item("e-mail"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "geborenin", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColGeburtsort) = CStr(str0Nebenklasse(0).Item("geborenin"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "VornameErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColVornameErzBerech) = CStr(str0Nebenklasse(0).Item("VornameErzBerech"))
                        End If
                        ' The guardian surname is taken from Ident's result, not from
                        ' SchuelerDaten, and is written even when it is Nothing.
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColNameErzBerech) = strNameErzBerech

                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "AnredeErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColAnredeErzBerech) = CStr(str0Nebenklasse(0).Item("AnredeErzBerech"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "StrasseErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColStrasseErzBerech) = CStr(str0Nebenklasse(0).Item("StrasseErzBerech"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "PLZErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColPLZErzBerech) = CStr(str0Nebenklasse(0).Item("PLZErzBerech"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "WohnortErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColWohnortErzBerech) = CStr(str0Nebenklasse(0).Item("WohnortErzBerech"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "TelefonErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColTelefonErzBerech) = CStr(str0Nebenklasse(0).Item("TelefonErzBerech"))
                        End If

                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "VornameErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColVornameErzBerech2) = CStr(str0Nebenklasse(0).Item("VornameErzBerech2"))
                        End If
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColNameErzBerech2) = strNameErzBerech2

                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "AnredeErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColAnredeErzBerech2) = CStr(str0Nebenklasse(0).Item("AnredeErzBerech2"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "StrasseErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColStrasseErzBerech2) = CStr(str0Nebenklasse(0).Item("StrasseErzBerech2"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "PLZErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColPLZErzBerech2) = CStr(str0Nebenklasse(0).Item("PLZErzBerech2"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "WohnortErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColWohnortErzBerech2) = CStr(str0Nebenklasse(0).Item("WohnortErzBerech2"))
                        End If
                        If RaldeRix.DataRowNotNull(str0Nebenklasse(0), "TelefonErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                            flgrSchuelerliste(intSchuelerZeilenNr, _
                            intSchColTelefonErzBerech2) = CStr(str0Nebenklasse(0).Item("TelefonErzBerech2"))
                        End If

                    End If
                End If
            Next
            ' Sorts the data rows by column 1, the surname. The Nr values written during filling
            ' are out of order after the sort, so the loop below renumbers them.
            flgrSchuelerliste.Sort(SortFlags.Ascending, 1)
            flgrSchuelerliste.Sort(SortFlags.None, 1)
            ' Nr. einsetzen
            For intRows = 0 To flgrSchuelerliste.Rows.Count - 1 - intSchuelerTopRow
                intSchuelerZeilenNr = intRows + intSchuelerTopRow
                flgrSchuelerliste(intSchuelerZeilenNr, intSchColNr) = intRows + 1

                ' Only rows for which RaldeRix.IsGerade returns 0 get the Spaltenhintergrund style.
                ' The others keep the default style.
                If RaldeRix.IsGerade(intRows) = 0 Then
                    SchemaDarstellung.SetFlgrStyle(flgrSchuelerliste, -1, intSchuelerZeilenNr, "KalenderBlatt", 8, "Arial", FontStyle.Regular, "Spaltenhintergrund")
                Else
                End If

            Next
            'Sichtbar
            Call Noten.RangeNr(flgrSchuelerliste)
            ' Must run after the final row count is set. RangeIni styles column 4 down to the last
            ' row and copies the row 0 headers into row 1.
            Call RangeIni(flgrSchuelerliste)
        End If
    End Sub


    ''' <summary>
    ''' Fills the grid with the pupils of the selected class in the current school year. ListKlasse
    ''' already removes repeated pupils, so the row count it presets needs no correction.
    ''' </summary>
    Public Shared Sub GridFuellen(ByVal flgrSchuelerliste As C1FlexGrid, _
                        ByVal cbo2Klasse As System.Windows.Forms.ComboBox)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Daten in Kategorien einteilen
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim alstSchueler As ArrayList = Schueler.ListKlasse(cbo2Klasse)
        Dim strDatensaetze As DataRow()

        Dim intSchuelernummerKandidat As Integer = 0
        Dim intRows As Integer = 0
        Dim intSchuelernummer As Integer = 0

        flgrSchuelerliste.Clear()
        flgrSchuelerliste.Styles.Clear()
        flgrSchuelerliste.Styles.Frozen.BackColor = Color.White
        Call Initialisierung(flgrSchuelerliste)

        ' One row per distinct pupil plus the four header rows. For example, 12 pupils give 16
        ' rows, with data in rows 4 to 15.
        flgrSchuelerliste.Rows.Count = alstSchueler.Count + intSchuelerTopRow
        flgrSchuelerliste.Rows(2).Visible = False
        flgrSchuelerliste.Rows(3).Visible = False

        Dim strSchuelernummer As String
        Dim strName As String
        Dim strVorname As String
        Dim strGebdat As String
        Dim strNameErzBerech As String
        Dim strNameErzBerech2 As String

        If alstSchueler.Count <= 0 Then
            Call RangeIni(flgrSchuelerliste)
        Else
            intRows = -1
            Dim intSchuelerZeilenNr As Integer = intRows + intSchuelerTopRow

            ' Each boxed pupil number in the ArrayList is unboxed into the Integer loop variable.
            For Each intSchuelernummerKandidat In alstSchueler
                intSchuelernummer = intSchuelernummerKandidat
                intRows += 1
                intSchuelerZeilenNr = intRows + intSchuelerTopRow
                flgrSchuelerliste(intSchuelerZeilenNr, intSchColNr) = intRows + 1

                ' The Integer pupil number is passed to Ident's String parameter. Option Strict
                ' Off allows this implicit conversion, and Ident then places it unquoted in its
                ' filter.
                Call Ident(intSchuelernummer, strName, strVorname, strGebdat, strNameErzBerech, strNameErzBerech2)

                flgrSchuelerliste(intSchuelerZeilenNr, intSchColName) = strName
                flgrSchuelerliste(intSchuelerZeilenNr, intSchColVorname) = strVorname
                flgrSchuelerliste(intSchuelerZeilenNr, intSchColGebdat) = strGebdat

                strSchuelernummer = "schuelernummer=" & intSchuelernummer
                ' Schülerdaten Strasse usw. eintragen
                flgrSchuelerliste(intSchuelerZeilenNr, intSchColSchuelernummer) = CStr(intSchuelernummer)
                ' As in GridFuellen_22112005, only the first SchuelerDaten row is read. If there
                ' is none, the pupil's address and guardian columns, including the guardian
                ' surnames from Ident, stay empty.
                strDatensaetze = dsLehrerkalender.Tables("SchuelerDaten").Select(strSchuelernummer)
                If strDatensaetze.Length > 0 Then
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), _
                    SchuelerSpaltenAccess.Item(intSchColm_w), Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColm_w) = CStr(strDatensaetze(0).Item("m_w"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "Strasse", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColStrasse) = CStr(strDatensaetze(0).Item("Strasse"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "PLZ", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColPLZ) = CStr(strDatensaetze(0).Item("PLZ"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "Wohnort", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColOrt) = CStr(strDatensaetze(0).Item("Wohnort"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "telefon", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColTelNr) = CStr(strDatensaetze(0).Item("telefon"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "Handy", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColHandy) = CStr(strDatensaetze(0).Item("Handy"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "Fax", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColFax) = CStr(strDatensaetze(0).Item("Fax"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "e-mail", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColemail) = CStr(strDatensaetze(0).Item("e-mail"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "geborenin", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColGeburtsort) = CStr(strDatensaetze(0).Item("geborenin"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "VornameErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColVornameErzBerech) = CStr(strDatensaetze(0).Item("VornameErzBerech"))
                    End If
                    ' Guardian surnames are stored in Schueler rather than SchuelerDaten, which is
                    ' why they come from Ident's output here.
                    flgrSchuelerliste(intSchuelerZeilenNr, _
                    intSchColNameErzBerech) = strNameErzBerech

                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "AnredeErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColAnredeErzBerech) = CStr(strDatensaetze(0).Item("AnredeErzBerech"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "StrasseErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColStrasseErzBerech) = CStr(strDatensaetze(0).Item("StrasseErzBerech"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "PLZErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColPLZErzBerech) = CStr(strDatensaetze(0).Item("PLZErzBerech"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "WohnortErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColWohnortErzBerech) = CStr(strDatensaetze(0).Item("WohnortErzBerech"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "TelefonErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColTelefonErzBerech) = CStr(strDatensaetze(0).Item("TelefonErzBerech"))
                    End If

                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "VornameErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColVornameErzBerech2) = CStr(strDatensaetze(0).Item("VornameErzBerech2"))
                    End If
                    flgrSchuelerliste(intSchuelerZeilenNr, _
                    intSchColNameErzBerech2) = strNameErzBerech2

                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "AnredeErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColAnredeErzBerech2) = CStr(strDatensaetze(0).Item("AnredeErzBerech2"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "StrasseErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColStrasseErzBerech2) = CStr(strDatensaetze(0).Item("StrasseErzBerech2"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "PLZErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColPLZErzBerech2) = CStr(strDatensaetze(0).Item("PLZErzBerech2"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "WohnortErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColWohnortErzBerech2) = CStr(strDatensaetze(0).Item("WohnortErzBerech2"))
                    End If
                    If RaldeRix.DataRowNotNull(strDatensaetze(0), "TelefonErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                        flgrSchuelerliste(intSchuelerZeilenNr, _
                        intSchColTelefonErzBerech2) = CStr(strDatensaetze(0).Item("TelefonErzBerech2"))
                    End If

                End If
            Next
            ' Sorts by surname; the loop below then renumbers the Nr column and reapplies the
            ' alternating row style in the sorted order.
            flgrSchuelerliste.Sort(SortFlags.Ascending, 1)
            flgrSchuelerliste.Sort(SortFlags.None, 1)
            ' Nr. einsetzen
            For intRows = 0 To flgrSchuelerliste.Rows.Count - 1 - intSchuelerTopRow
                intSchuelerZeilenNr = intRows + intSchuelerTopRow
                flgrSchuelerliste(intSchuelerZeilenNr, intSchColNr) = intRows + 1

                ' intRows counts from 0 for the first data row, so the alternation is measured
                ' from row 4, not from grid row 0.
                If RaldeRix.IsGerade(intRows) = 0 Then
                    SchemaDarstellung.SetFlgrStyle(flgrSchuelerliste, -1, intSchuelerZeilenNr, "KalenderBlatt", 8, "Arial", FontStyle.Regular, "Spaltenhintergrund")
                Else
                End If

            Next

            'Sichtbar
            Call Noten.RangeNr(flgrSchuelerliste)
            ' Runs last because RangeIni reads Rows.Count to set its column-4 range and copies the
            ' finished row 0 headings into row 1.
            Call RangeIni(flgrSchuelerliste)
        End If
    End Sub

    ''' <summary>
    ''' Returns the distinct pupil numbers of the selected class in the current school year, in the
    ''' order their NotenDaten rows are found. If no item is selected, strKlasse is Nothing and the
    ''' filter becomes Klasse=''. The result is a new list on every call, and it is empty when no
    ''' record matches.
    ''' </summary>
    Public Shared Function ListKlasse(ByVal cbo2Klasse As System.Windows.Forms.ComboBox) As ArrayList
        Dim intNotenDatensatz As Integer = 0
        Dim intSchuelernummer As Integer = 0

        Dim alstSchueler As New ArrayList
        Dim strNotenNr As String = "'0'"
        Dim strDatensaetze As DataRow()
        Dim strKlasse As String = cbo2Klasse.SelectedItem

        ' Uses the same NotenNr rule as the grid fillers, so ListKlasse and GridFuellen_22112005
        ' select the same rows.
        If strKlasse = "Import" Or strKlasse = "Pool" Then
            strNotenNr = "'-1'"
        End If

        strDatensaetze = dsLehrerkalender.Tables("NotenDaten").Select( _
        "NotenNr=" & strNotenNr & " AND " & _
         "Klasse='" & strKlasse & "'" & " AND " & _
         "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
         "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'")

        If strDatensaetze.Length <= 0 Then
            ListKlasse = alstSchueler
        Else
            For intNotenDatensatz = 0 To strDatensaetze.Length - 1
                intSchuelernummer = strDatensaetze(intNotenDatensatz).Item("schuelernummer")

                ' The value comparison inside IndexOf removes repeats. For example, records for 5,
                ' 8, 5 and 3 give the list 5, 8, 3.
                If alstSchueler.IndexOf(intSchuelernummer) < 0 Then alstSchueler.Add(intSchuelernummer)
            Next
            ListKlasse = alstSchueler
        End If
    End Function

    ''' <summary>
    ''' Lays out the columns: sets the count, the widths in pixels, the hidden columns and the
    ''' header texts. It does not touch the row count or data rows, so the callers set those
    ''' afterwards.
    ''' </summary>
    Public Shared Sub Initialisierung(ByVal flgrSchuelerliste As C1FlexGrid)
        Dim intColIndex As Integer

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Grid für Schülerliste vorbereiten
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim intSpaltenBreite As Integer = 90
        ' 29 columns: indices 0 to 27 hold data and index 28 is an extra trailing column that the
        ' loop below hides.
        flgrSchuelerliste.Cols.Count = intSchColTelefonErzBerech2 + 2

        With flgrSchuelerliste
            .Cols(intSchColNr).Width = 36
            .Cols(intSchColName).Width = 110
            .Cols(intSchColVorname).Width = 90
            .Cols(intSchColm_w).Width = 30
            .Cols(intSchColGebdat).Width = 60
            .Cols(intSchColStrasse).Width = 120
            .Cols(intSchColPLZ).Width = 35
            .Cols(intSchColOrt).Width = 90
            .Cols(intSchColTelNr).Width = 80
            .Cols(intSchColHandy).Width = 75
            .Cols(intSchColFax).Width = 75
            .Cols(intSchColemail).Width = 110
            .Cols(intSchColGeburtsort).Width = 110
            .Cols(intSchColVornameErzBerech).Width = 110
            .Cols(intSchColNameErzBerech).Width = 110
            .Cols(intSchColAnredeErzBerech).Width = 110
            .Cols(intSchColStrasseErzBerech).Width = 110
            .Cols(intSchColPLZErzBerech).Width = 110
            .Cols(intSchColWohnortErzBerech).Width = 110
            .Cols(intSchColTelefonErzBerech).Width = 110
            .Cols(intSchColVornameErzBerech2).Width = 110
            .Cols(intSchColNameErzBerech2).Width = 110
            .Cols(intSchColAnredeErzBerech2).Width = 110
            .Cols(intSchColStrasseErzBerech2).Width = 110
            .Cols(intSchColPLZErzBerech2).Width = 110
            .Cols(intSchColWohnortErzBerech2).Width = 110
            .Cols(intSchColTelefonErzBerech2).Width = 110
            ' The pupil-number column is hidden but still filled; Aendern and Kopieren read it to
            ' find the pupil behind a row.
            .Cols(intSchColSchuelernummer).Visible = False
            For intColIndex = intSchColTelefonErzBerech2 + 1 To flgrSchuelerliste.Cols.Count - 1
                .Cols(intColIndex).Visible = False
            Next
        End With

        flgrSchuelerliste(0, intSchColNr) = "Nr."
        flgrSchuelerliste(0, intSchColName) = "Name"
        flgrSchuelerliste(0, intSchColVorname) = "Vorname"
        flgrSchuelerliste(0, intSchColm_w) = "m/w"
        ' Written into row 2, which the grid fillers hide, while row 0 carries the short title
        ' "m/w".
        flgrSchuelerliste(2, intSchColm_w) = "Geschlecht"
        flgrSchuelerliste(0, intSchColGebdat) = "Geburtstag"
        flgrSchuelerliste(0, intSchColStrasse) = "Strasse"
        flgrSchuelerliste(0, intSchColPLZ) = "PLZ"
        flgrSchuelerliste(0, intSchColOrt) = "Ort"
        flgrSchuelerliste(0, intSchColTelNr) = "Tel.-Nr."
        flgrSchuelerliste(0, intSchColHandy) = "Handy"
        flgrSchuelerliste(0, intSchColFax) = "Fax"
        flgrSchuelerliste(0, intSchColemail) = "e-mail"
        flgrSchuelerliste(0, intSchColGeburtsort) = "Geburtsort"
        ' vbNewLine splits each heading over two lines inside the header cell.
        flgrSchuelerliste(0, intSchColVornameErzBerech) = "Vorname" & vbNewLine & "d. Erz.-Berecht."
        flgrSchuelerliste(0, intSchColNameErzBerech) = "Name" & vbNewLine & "d. Erz.-Berecht."
        flgrSchuelerliste(0, intSchColAnredeErzBerech) = "Anrede" & vbNewLine & "d. Erz.-Berecht."
        flgrSchuelerliste(0, intSchColStrasseErzBerech) = "Strasse" & vbNewLine & "d. Erz.-Berecht."
        flgrSchuelerliste(0, intSchColPLZErzBerech) = "PLZ" & vbNewLine & "d. Erz.-Berecht."
        flgrSchuelerliste(0, intSchColWohnortErzBerech) = "Ort" & vbNewLine & "d. Erz.-Berecht."
        flgrSchuelerliste(0, intSchColTelefonErzBerech) = "Tel.-Nr." & vbNewLine & "d. Erz.-Berecht."

        flgrSchuelerliste(0, intSchColVornameErzBerech2) = "Vorname" & vbNewLine & "d. Erz.-Berecht.2"
        flgrSchuelerliste(0, intSchColNameErzBerech2) = "Name" & vbNewLine & "d. Erz.-Berecht.2"
        flgrSchuelerliste(0, intSchColAnredeErzBerech2) = "Anrede" & vbNewLine & "d. Erz.-Berecht.2"
        flgrSchuelerliste(0, intSchColStrasseErzBerech2) = "Strasse" & vbNewLine & "d. Erz.-Berecht.2"
        flgrSchuelerliste(0, intSchColPLZErzBerech2) = "PLZ" & vbNewLine & "d. Erz.-Berecht.2"
        flgrSchuelerliste(0, intSchColWohnortErzBerech2) = "Ort" & vbNewLine & "d. Erz.-Berecht.2"
        flgrSchuelerliste(0, intSchColTelefonErzBerech2) = "Tel.-Nr." & vbNewLine & "d. Erz.-Berecht.2"


    End Sub

    ''' <summary>
    ''' Finishes the header layout once the rows exist. It centers rows 0 and 1, centers the gender
    ''' column from row 2 down, and sets up the vertical merging of the headings.
    ''' </summary>
    Public Shared Sub RangeIni(ByVal flgrSchuelerliste As C1FlexGrid)
        Dim intColIndex As Integer
        Dim rngBereich As CellRange
        Dim strStyle As CellStyle

        ' Covers rows 0 and 1 from column 1 to the last column; column 0 (Nr) keeps its default
        ' alignment.
        flgrSchuelerliste.GetCellRange(0, 1, 1, flgrSchuelerliste.Cols.Count - 1).StyleNew.TextAlign = TextAlignEnum.CenterCenter
        ' Column 4 is the m_w column. The range runs from row 2 to the current last row, so rows
        ' added later are not covered until RangeIni runs again.
        rngBereich = _
        flgrSchuelerliste.GetCellRange(2, 4, flgrSchuelerliste.Rows.Count - 1, 4)
        ' The named style is added on each call. The grid fillers clear Styles first, so a new
        ' collection receives it each time.
        strStyle = flgrSchuelerliste.Styles.Add("Strasse")
        strStyle.TextAlign = TextAlignEnum.CenterCenter
        rngBereich.Style = strStyle

        ' Merging is limited to fixed cells. Row 1 receives a copy of each row 0 heading so the
        ' two identical cells above each other merge into one taller heading.
        flgrSchuelerliste.AllowMerging = AllowMergingEnum.FixedOnly
        For intColIndex = 0 To intSchColTelefonErzBerech2
            flgrSchuelerliste(1, intColIndex) = flgrSchuelerliste(0, intColIndex)
            flgrSchuelerliste.Cols(intColIndex).AllowMerging = True
        Next

    End Sub

    ''' <summary>
    ''' Adds the pupil typed into the grid's last row. A Schueler row is written to the database and
    ''' read back, then a SchuelerDaten row with the address and guardian data is added, and
    ''' NotenDaten rows for every subject of the school year are created through SchuelerFach.
    ''' </summary>
    Public Shared Sub Neu(ByVal FlexGrid As C1FlexGrid, ByVal cbo2KlasseText As String)
        Dim strSchueler As DataRow()
        Dim strSchuelerNeu As DataRow
        Dim strSchuelerDaten As DataRow

        Dim strSchuelerSuche As String

        Dim intMaxSchuelernr As Integer = 0

        ' An empty surname ends the call before anything is written. An empty string counts as
        ' Nothing in this VB comparison, so a blank cell also exits.
        If CStr(FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColName)) = Nothing Then
            Exit Sub
        Else

            strSchuelerNeu = dsLehrerkalender.Tables("Schueler").NewRow()
            strSchuelerNeu.Item("Name") = FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColName)
            strSchuelerNeu.Item("Vorname") = FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColVorname)
            ' The birth date is stored only when the cell parses as a date; otherwise Gebdat is
            ' left unset on the new row.
            If IsDate(CStr(FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColGebdat))) = True Then
                strSchuelerNeu.Item("Gebdat") = CDate(FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColGebdat))
            Else
            End If

            If CStr(FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColNameErzBerech)) <> Nothing Then
                strSchuelerNeu.Item("NameErzBerech") = _
                FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColNameErzBerech)
            End If
            If CStr(FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColNameErzBerech2)) <> Nothing Then
                strSchuelerNeu.Item("NameErzBerech2") = _
                FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColNameErzBerech2)
            End If
            dsLehrerkalender.Tables("Schueler").Rows.Add(strSchuelerNeu)
        End If

        ' Writes the new Schueler row and then reloads the table. After the reload the new pupil's
        ' schuelernummer is present in the dataset, and the search below depends on that.
        Call DBAccess.AdoAdapterUpdate("Schueler")
        Call DBAccess.AdoAdapterFill("Schueler")

        ' einfügen Schülerdaten Strasse usw.

        strSchuelerSuche = "Name = '" & _
        Replace(CStr(FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColName)), "'", "''") & "'"
        ' The new row is found by surname, with single quotes doubled so that names such as
        ' O'Neill do not break the filter expression.
        strSchueler = dsLehrerkalender.Tables("Schueler").Select(strSchuelerSuche)

        If strSchueler.Length > 0 Then


            Dim Index As Integer = 0
            ' Picks the largest schuelernummer among pupils with this surname. For example, if
            ' existing rows hold 12 and 40, the address data and subjects go to 40. If no row
            ' matches, the number stays 0 and SchuelerFach still runs with 0; SchuelerZeroLoeschen
            ' deletes such NotenDaten rows.
            For Index = 0 To strSchueler.Length - 1
                If intMaxSchuelernr < strSchueler(Index).Item("schuelernummer") Then
                    intMaxSchuelernr = strSchueler(Index).Item("schuelernummer")
                End If
            Next

            strSchuelerDaten = dsLehrerkalender.Tables("SchuelerDaten").NewRow()
            strSchuelerDaten.Item("schuelernummer") = intMaxSchuelernr
            ' Every SchuelerDaten field is copied from the grid cell unchanged, with no date, PLZ
            ' or empty-value checks.
            strSchuelerDaten.Item("m_w") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColm_w)
            strSchuelerDaten.Item("Strasse") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColStrasse)
            strSchuelerDaten.Item("PLZ") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColPLZ)
            strSchuelerDaten.Item("Wohnort") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColOrt)
            strSchuelerDaten.Item("Telefon") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColTelNr)
            strSchuelerDaten.Item("Handy") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColHandy)
            strSchuelerDaten.Item("Fax") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColFax)
            strSchuelerDaten.Item("e-mail") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColemail)
            strSchuelerDaten.Item("geborenin") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColGeburtsort)

            strSchuelerDaten.Item("VornameErzBerech") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColVornameErzBerech)
            strSchuelerDaten.Item("AnredeErzBerech") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColAnredeErzBerech)
            strSchuelerDaten.Item("StrasseErzBerech") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColStrasseErzBerech)
            strSchuelerDaten.Item("PLZErzBerech") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColPLZErzBerech)
            strSchuelerDaten.Item("WohnortErzBerech") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColWohnortErzBerech)
            strSchuelerDaten.Item("TelefonErzBerech") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColTelefonErzBerech)

            strSchuelerDaten.Item("VornameErzBerech2") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColVornameErzBerech2)
            strSchuelerDaten.Item("AnredeErzBerech2") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColAnredeErzBerech2)
            strSchuelerDaten.Item("StrasseErzBerech2") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColStrasseErzBerech2)
            strSchuelerDaten.Item("PLZErzBerech2") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColPLZErzBerech2)
            strSchuelerDaten.Item("WohnortErzBerech2") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColWohnortErzBerech2)
            strSchuelerDaten.Item("TelefonErzBerech2") = _
            FlexGrid.Item(FlexGrid.Rows.Count - 1, intSchColTelefonErzBerech2)

            dsLehrerkalender.Tables("SchuelerDaten").Rows.Add(strSchuelerDaten)
        End If

        ' Uses the class text the caller passes in, not the Import or Pool marker path, so the new
        ' pupil gets one NotenNr 0 row per subject of the year.
        Call SchuelerFach(intMaxSchuelernr, cbo2KlasseText)

    End Sub

    ''' <summary>
    ''' Same flow as the grid overload, but it reads the fields from a list indexed by the intSchCol
    ''' numbers, so the list needs at least 28 items in grid column order. It ends by adding a
    ''' single class marker row instead of one row per subject.
    ''' </summary>
    Public Shared Sub Neu(ByVal arrylSchuelerNeu As ArrayList, ByVal cbo2KlasseText As String)
        Dim strSchuelerNeu As DataRow
        Dim strSchuelerDaten As DataRow
        Dim strSchuelerSuche As String
        Dim intMaxSchuelernr As Integer = 0

        ' Element 1 (the surname) empty or Nothing ends the call before any table is touched.
        If CStr(arrylSchuelerNeu(intSchColName)) = Nothing Then
            Exit Sub
        Else

            strSchuelerNeu = dsLehrerkalender.Tables("Schueler").NewRow()
            strSchuelerNeu.Item("Name") = arrylSchuelerNeu(intSchColName)
            strSchuelerNeu.Item("Vorname") = arrylSchuelerNeu(intSchColVorname)
            If IsDate(CStr(arrylSchuelerNeu(intSchColGebdat))) = True Then
                strSchuelerNeu.Item("Gebdat") = CDate(arrylSchuelerNeu(intSchColGebdat))
            Else
            End If

            ' The guardian surnames are set only when present; the remaining fields are copied as
            ' they are.
            If Not CStr(arrylSchuelerNeu(intSchColNameErzBerech)) = Nothing Then
                strSchuelerNeu.Item("NameErzBerech") = arrylSchuelerNeu(intSchColNameErzBerech)
            End If
            If Not CStr(arrylSchuelerNeu(intSchColNameErzBerech2)) = Nothing Then
                strSchuelerNeu.Item("NameErzBerech2") = arrylSchuelerNeu(intSchColNameErzBerech2)
            End If
            dsLehrerkalender.Tables("Schueler").Rows.Add(strSchuelerNeu)
        End If

        ' Reloads the Schueler table so the number that the table assigned to the new row can be
        ' found below.
        Call DBAccess.AdoAdapterUpdate("Schueler")
        Call DBAccess.AdoAdapterFill("Schueler")

        ' einfügen Schülerdaten Strasse usw.

        strSchuelerSuche = "Name = '" & Replace(CStr(arrylSchuelerNeu(intSchColName)), "'", "''") & "'"
        Dim strSchueler As DataRow()
        strSchueler = dsLehrerkalender.Tables("Schueler").Select(strSchuelerSuche)

        If strSchueler.Length > 0 Then


            Dim Index As Integer = 0
            For Index = 0 To strSchueler.Length - 1
                If intMaxSchuelernr < strSchueler(Index).Item("schuelernummer") Then
                    intMaxSchuelernr = strSchueler(Index).Item("schuelernummer")
                End If
            Next

            strSchuelerDaten = dsLehrerkalender.Tables("SchuelerDaten").NewRow()
            strSchuelerDaten.Item("schuelernummer") = intMaxSchuelernr

            strSchuelerDaten.Item("m_w") = arrylSchuelerNeu(intSchColm_w)
            strSchuelerDaten.Item("Strasse") = arrylSchuelerNeu(intSchColStrasse)
            strSchuelerDaten.Item("PLZ") = arrylSchuelerNeu(intSchColPLZ)
            strSchuelerDaten.Item("Wohnort") = arrylSchuelerNeu(intSchColOrt)
            strSchuelerDaten.Item("Telefon") = arrylSchuelerNeu(intSchColTelNr)
            strSchuelerDaten.Item("Handy") = arrylSchuelerNeu(intSchColHandy)
            strSchuelerDaten.Item("Fax") = arrylSchuelerNeu(intSchColFax)
            strSchuelerDaten.Item("e-mail") = arrylSchuelerNeu(intSchColemail)
            strSchuelerDaten.Item("geborenin") = arrylSchuelerNeu(intSchColGeburtsort)

            strSchuelerDaten.Item("VornameErzBerech") = arrylSchuelerNeu(intSchColVornameErzBerech)
            strSchuelerDaten.Item("AnredeErzBerech") = arrylSchuelerNeu(intSchColAnredeErzBerech)
            strSchuelerDaten.Item("StrasseErzBerech") = arrylSchuelerNeu(intSchColStrasseErzBerech)
            strSchuelerDaten.Item("PLZErzBerech") = arrylSchuelerNeu(intSchColPLZErzBerech)
            strSchuelerDaten.Item("WohnortErzBerech") = arrylSchuelerNeu(intSchColWohnortErzBerech)
            strSchuelerDaten.Item("TelefonErzBerech") = arrylSchuelerNeu(intSchColTelefonErzBerech)

            strSchuelerDaten.Item("VornameErzBerech2") = arrylSchuelerNeu(intSchColVornameErzBerech2)
            strSchuelerDaten.Item("AnredeErzBerech2") = arrylSchuelerNeu(intSchColAnredeErzBerech2)
            strSchuelerDaten.Item("StrasseErzBerech2") = arrylSchuelerNeu(intSchColStrasseErzBerech2)
            strSchuelerDaten.Item("PLZErzBerech2") = arrylSchuelerNeu(intSchColPLZErzBerech2)
            strSchuelerDaten.Item("WohnortErzBerech2") = arrylSchuelerNeu(intSchColWohnortErzBerech2)
            strSchuelerDaten.Item("TelefonErzBerech2") = arrylSchuelerNeu(intSchColTelefonErzBerech2)

            dsLehrerkalender.Tables("SchuelerDaten").Rows.Add(strSchuelerDaten)
        End If

        ' Adds one NotenDaten row with NotenNr -1 and Fach " " for the class, unless Doppel finds
        ' the pupil already in that class this school year.
        Call SchuelerOneFach(intMaxSchuelernr, cbo2KlasseText)

    End Sub


    ''' <summary>
    ''' Assigns the pupil to every subject listed in Fach for the current school year, one
    ''' SchuelerOneFach call per subject. The loop stops at the first False. For example, if the
    ''' second of five subjects already exists, Doppel shows its message once and subjects three to
    ''' five are not added.
    ''' </summary>
    Public Shared Sub SchuelerFach(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String)

        Dim strFach As String
        Dim strFachDatensaetze As DataRow()
        Dim intFach As Integer

        ' The school year's start date is reduced to its year number, and the Fach table is
        ' filtered on the column jahr with that number unquoted.
        Dim strSchuljahr As String = Schuljahr.Begin(datAktuellertag).Year
        Dim strFachsuche As String = "jahr = " & strSchuljahr

        strFachDatensaetze = dsLehrerkalender.Tables("Fach").Select(strFachsuche)

        For intFach = 0 To strFachDatensaetze.Length - 1
            strFach = strFachDatensaetze(intFach).Item("fach")
            ' For an Import or Pool pupil, the first subject converts the single marker row, so
            ' the marker no longer exists. Later subjects therefore fall through to the branch
            ' that adds new rows.
            If SchuelerOneFach(intSchuelerNr, cbo2KlasseText, strFach) = False Then
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Adds one subject row for the pupil in the class. The checks run in this order: an existing
    ''' row for the class and subject in this school year returns False with a message; an Import or
    ''' Pool marker row is reused and turned into the subject row; otherwise a new row is added.
    ''' </summary>
    Public Shared Function SchuelerOneFach(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String, _
    ByVal strFach As String) As Boolean
        Dim strNoten3 As DataRow()
        Dim strNoten4 As DataRow
        ' Doppel is tested first, so a pupil already in this class and subject is never moved out
        ' of Import or Pool.
        If Schueler.Doppel(intSchuelerNr, cbo2KlasseText, strFach) = True Then
            SchuelerOneFach = False
        ElseIf Schueler.ImportSchueler(intSchuelerNr) = True Then
            Dim pString As String
            ' Rebuilds the same filter ImportSchueler used, so at least one row is guaranteed
            ' here.
            pString = "schuelernummer = '" & intSchuelerNr & _
                    "' AND Klasse='Import' AND " & _
                    "NotenNr = '-1' AND " & _
                    "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                    "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            strNoten3 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

            ' A marker is reused only when there is exactly one. Two or more leave everything
            ' unchanged and return False, which also stops the SchuelerFach loop.
            If strNoten3.Length = 1 Then
                strNoten3(0).Item("schuelernummer") = intSchuelerNr
                strNoten3(0).Item("Fach") = strFach
                strNoten3(0).Item("Klasse") = cbo2KlasseText
                ' The reused row gets NotenNr 0 and today's date, so it now matches the class
                ' filter of GridFuellen and no longer matches ImportSchueler.
                strNoten3(0).Item("NotenNr") = 0
                strNoten3(0).Item("Datum") = datAktuellertag
                SchuelerOneFach = True
            Else
                SchuelerOneFach = False
            End If
        ElseIf Schueler.PoolSchueler(intSchuelerNr) = True Then
            Dim pString As String
            pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
                    "Klasse='Pool' AND " & _
                    "NotenNr = '-1' AND " & _
                    "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                    "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            strNoten3 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

            If strNoten3.Length = 1 Then
                strNoten3(0).Item("schuelernummer") = intSchuelerNr
                strNoten3(0).Item("Fach") = strFach
                strNoten3(0).Item("Klasse") = cbo2KlasseText
                strNoten3(0).Item("NotenNr") = 0
                strNoten3(0).Item("Datum") = datAktuellertag
                SchuelerOneFach = True
            Else
                SchuelerOneFach = False
            End If
        Else

            ' New subject rows always get NotenNr 0 and datAktuellertag as their date, which keeps
            ' them inside the current school-year window.
            strNoten4 = dsLehrerkalender.Tables("NotenDaten").NewRow()
            strNoten4.Item("schuelernummer") = intSchuelerNr
            strNoten4.Item("Fach") = strFach
            strNoten4.Item("Klasse") = cbo2KlasseText
            strNoten4.Item("NotenNr") = 0
            strNoten4.Item("Datum") = datAktuellertag
            dsLehrerkalender.Tables("NotenDaten").Rows.Add(strNoten4)
            SchuelerOneFach = True
        End If

    End Function

    ''' <summary>
    ''' Adds a class membership marker without a subject: Fach " ", NotenNr -1, dated today. For
    ''' classes other than Import and Pool, GridFuellen only lists NotenNr 0 rows, so such a row
    ''' does not show up in that class's grid.
    ''' </summary>
    Public Shared Function SchuelerOneFach(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String) _
    As Boolean
        Dim strNoten2 As DataRow

        ' The two-argument Doppel ignores subject and NotenNr, so any existing row for the pupil
        ' in this class and school year blocks the new marker.
        If Schueler.Doppel(intSchuelerNr, cbo2KlasseText) = True Then
            SchuelerOneFach = False
        Else
            strNoten2 = dsLehrerkalender.Tables("NotenDaten").NewRow()
            strNoten2.Item("schuelernummer") = intSchuelerNr
            strNoten2.Item("Fach") = " "
            strNoten2.Item("Klasse") = cbo2KlasseText
            strNoten2.Item("NotenNr") = -1
            strNoten2.Item("Datum") = datAktuellertag
            dsLehrerkalender.Tables("NotenDaten").Rows.Add(strNoten2)
            SchuelerOneFach = True
        End If

    End Function
    ''' <summary>
    ''' True when the pupil already has a NotenDaten row in the given class and subject within the
    ''' current school year. It shows Message.Schueler.Doppel itself when True, so callers do not
    ''' show their own warning.
    ''' </summary>
    Public Shared Function Doppel(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String, _
     ByVal strFach As String) As Boolean

        Dim strNoten3 As DataRow()
        Dim pString As String
        pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
         "Klasse='" & cbo2KlasseText & "' AND " & _
         "Fach = '" & strFach & "' AND " & _
         "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "' AND " & _
         "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
        strNoten3 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

        If strNoten3.Length > 0 Then
            Message.Schueler.Doppel()
            Doppel = True
        Else
            Doppel = False
        End If
    End Function

    ''' <summary>
    ''' Like the three-argument version but without the subject condition, so it also matches marker
    ''' rows and rows with any NotenNr. It shows the same message when True.
    ''' </summary>
    Public Shared Function Doppel(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String) As Boolean

        Dim strNoten3 As DataRow()
        Dim pString As String
        pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
         "Klasse='" & cbo2KlasseText & "' AND " & _
         "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "' AND " & _
         "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
        strNoten3 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

        If strNoten3.Length > 0 Then
            Message.Schueler.Doppel()
            Doppel = True
        Else
            Doppel = False
        End If
    End Function

    ''' <summary>
    ''' True when the pupil has at least one Import marker row (NotenNr -1) dated inside the current
    ''' school year. Marker rows from earlier years do not count.
    ''' </summary>
    Public Shared Function ImportSchueler(ByVal intSchuelerNr As Integer) As Boolean

        Dim ua As DataRow
        Dim pString As String
        Dim strNoten3 As DataRow()
        pString = "schuelernummer = '" & intSchuelerNr & _
                "' AND Klasse='Import' AND " & _
                "NotenNr = '-1' AND " & _
                "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
        strNoten3 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

        If strNoten3.Length > 0 Then
            ImportSchueler = True
        Else
            ImportSchueler = False
        End If

    End Function

    ''' <summary>
    ''' Same test as ImportSchueler for the class "Pool"; Loeschen creates such markers when it
    ''' would otherwise remove a pupil's last row.
    ''' </summary>
    Public Shared Function PoolSchueler(ByVal intSchuelerNr As Integer) As Boolean

        Dim ua As DataRow
        Dim strNoten3 As DataRow()

        Dim pString As String
        pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
                "Klasse='Pool' AND " & _
                "NotenNr = '-1' AND " & _
                "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"

        strNoten3 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

        If strNoten3.Length > 0 Then
            PoolSchueler = True
        Else
            PoolSchueler = False
        End If

    End Function
    ''' <summary>
    ''' Deletes every NotenDaten row of the selected pupil in the given class and school year, for
    ''' all subjects and marker rows alike. It acts only when Stammdaten.Schuelernummer returns a
    ''' positive number and a SchuelerDaten row exists. The Schueler and SchuelerDaten rows
    ''' themselves are not changed.
    ''' </summary>
    Public Shared Sub LoeschenZumLoeschen(ByVal FlexGrid As C1FlexGrid, ByVal cbo2KlasseText As String)
        Dim strNoten As DataRow()
        Dim strSchueler As DataRow()
        Dim strSchuelerDaten As DataRow()
        Dim intSchuelerNr As Integer = 0
        intSchuelerNr = Stammdaten.Schuelernummer(FlexGrid)
        If intSchuelerNr > 0 Then
            Dim strPString As String
            strPString = "schuelernummer = '" & intSchuelerNr & "'"
            strSchueler = dsLehrerkalender.Tables("Schueler").Select(strPString)
            strSchuelerDaten = dsLehrerkalender.Tables("SchuelerDaten").Select(strPString)

            If strSchuelerDaten.Length > 0 Then
            Else
                Exit Sub
            End If
            strPString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
            "Klasse='" & cbo2KlasseText & "' AND " & _
             "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
             "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            strNoten = dsLehrerkalender.Tables("NotenDaten").Select(strPString)

            If strNoten.Length > 0 Then
                Dim Index As Integer = 0
                For Index = 0 To strNoten.Length - 1
                    ' Delete marks each row as deleted in the dataset; the database changes only
                    ' when the table is later updated.
                    strNoten(Index).Delete()
                Next
            Else
            End If

        Else
        End If
    End Sub

    ''' <summary>
    ''' Removes the pupil from a class, or only from one subject when cbo2FachText has a value,
    ''' within the current school year. If the selected rows are all the rows the pupil has this
    ''' year, the first one is kept and turned into a Pool marker, so the pupil stays listed under
    ''' Pool.
    ''' </summary>
    Public Shared Sub Loeschen(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String, _
    ByVal cbo2FachText As String)
        If intSchuelerNr > 0 Then
            Dim pString As String
            ' An empty subject text counts as Nothing in VB string comparison, so it also removes
            ' the whole class.
            If cbo2FachText = Nothing Then
                pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
                 "Klasse='" & cbo2KlasseText & "' AND " & _
                 "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                 "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            Else
                pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
                 "Klasse='" & cbo2KlasseText & "' AND " & _
                 "Fach = '" & cbo2FachText & "' AND " & _
                 "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                 "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            End If
            Dim strNoten2 As DataRow()
            strNoten2 = dsLehrerkalender.Tables("NotenDaten").Select(pString)
            ' Counted before any deletion, and across all classes and subjects of the year.
            Dim intNoten2Anzahl As Integer = Anzahl_zumLoeschen(intSchuelerNr)

            If strNoten2.Length > 0 Then
                Dim Index As Integer = 0
                'Eintrag bleibt stehen, wenn es der letzte fuer einen Schueler ist
                For Index = 0 To strNoten2.Length - 1
                    ' For example, a pupil with two rows in one class and none elsewhere: the
                    ' count is 2 and 2 rows are selected, so row 0 becomes the Pool marker and row
                    ' 1 is deleted. If the pupil also has a row in another class, the count is 3,
                    ' which is not 2, so both selected rows are deleted.
                    If intNoten2Anzahl = strNoten2.Length And Index = 0 Then
                        strNoten2(0).Item("Fach") = " "
                        strNoten2(0).Item("Klasse") = "Pool"
                        strNoten2(0).Item("NotenNr") = -1
                        strNoten2(0).Item("Datum") = datAktuellertag
                    Else
                        strNoten2(Index).Delete()
                    End If
                Next
            Else
            End If

        Else
        End If
    End Sub
    ''' <summary>
    ''' strFach is always Nothing here, so the whole class is removed and the first matching row
    ''' always becomes a Pool marker, whether or not the pupil has rows in other classes. Failures
    ''' only write a message to the console.
    ''' </summary>
    Public Shared Sub Loeschen(ByVal intSchuelerNr As Integer, ByVal cbo2KlasseText As String)
        Dim strFach As String = Nothing
        If intSchuelerNr > 0 Then
            Dim pString As String
            If strFach = Nothing Then
                pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
                 "Klasse='" & cbo2KlasseText & "' AND " & _
                 "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                 "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            Else
                pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
                 "Klasse='" & cbo2KlasseText & "' AND " & _
                 "Fach = '" & strFach & "' AND " & _
                 "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
                 "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"
            End If
            Dim strNoten2 As DataRow()
            strNoten2 = dsLehrerkalender.Tables("NotenDaten").Select(pString)

            If strNoten2.Length > 0 Then
                Dim Index As Integer = 0
                For Index = 0 To strNoten2.Length - 1
                    If strFach = Nothing And Index = 0 Then
                        strNoten2(0).Item("Fach") = " "
                        strNoten2(0).Item("Klasse") = "Pool"
                        strNoten2(0).Item("NotenNr") = -1
                        strNoten2(0).Item("Datum") = datAktuellertag
                    Else
                        strNoten2(Index).Delete()
                    End If
                Next
            Else
                Console.WriteLine("Loeschen  Fehler #0088#")
            End If
        Else
            Console.WriteLine("Loeschen  Fehler #0089#")
        End If
    End Sub

    ''' <summary>
    ''' Counts every NotenDaten row of the pupil dated in the current school year, for any class,
    ''' subject or NotenNr. A number of 0 or less returns 0 and writes a console message.
    ''' </summary>
    Public Shared Function Anzahl_zumLoeschen(ByVal intSchuelerNr As Integer) As Integer
        If intSchuelerNr > 0 Then
            Dim pString As String

            pString = "schuelernummer = '" & intSchuelerNr & "' AND " & _
             "Datum >= '" & Schuljahr.Begin(datAktuellertag) & "'" & " AND " & _
             "Datum <= '" & Schuljahr.Ende(datAktuellertag) & "'"

            Dim strNoten2 As DataRow()
            strNoten2 = dsLehrerkalender.Tables("NotenDaten").Select(pString)
            Anzahl_zumLoeschen = strNoten2.Length
        Else
            Console.WriteLine("Loeschen  Fehler #0089#")
            Anzahl_zumLoeschen = 0
        End If
    End Function

    ''' <summary>
    ''' Call this when a cell is left. It stores the position of the cell being left, which
    ''' AfterLeaveCell and Aendern use after the cursor has moved.
    ''' </summary>
    Public Shared Sub LeaveCell(ByVal FlexGrid As C1FlexGrid)
        LastRow = FlexGrid.Row
        LastCol = FlexGrid.Col
    End Sub

    ''' <summary>
    ''' Checks the cell just left. Nothing is checked when the cursor moved up or to the left:
    ''' leaving (5,4) for (5,3) returns at once, while (5,4) to (6,4) is checked. The grid must
    ''' allow editing. Only the gender, birth date and PLZ columns are checked.
    ''' </summary>
    Public Shared Sub AfterLeaveCell(ByVal FlexGrid As C1FlexGrid)
        If LastRow > FlexGrid.Row Or LastCol > FlexGrid.Col Then Exit Sub
        If Not FlexGrid.AllowEditing Then
            Exit Sub
        Else
            If LastCol = intSchColm_w Then
                If CStr(FlexGrid.Item(LastRow, LastCol)) = Nothing Then
                ElseIf RaldeRix.IsBlank(CStr(FlexGrid.Item(LastRow, LastCol))) = False Then
                    ' "W" or "M" is stored in lowercase. Any other non-blank text asks the user:
                    ' True returns the cursor to the cell for correction, False clears it.
                    If CStr(FlexGrid.Item(LastRow, LastCol)).ToLower = "w".ToLower Then
                        FlexGrid.Item(LastRow, LastCol) = "w"
                    ElseIf CStr(FlexGrid.Item(LastRow, LastCol)).ToLower = "m".ToLower Then
                        FlexGrid.Item(LastRow, LastCol) = "m"
                    Else
                        If Message.Schueler.Geschlecht() = True Then
                            FlexGrid.Select(LastRow, LastCol)
                            FlexGrid.Select()
                        Else
                            FlexGrid.Item(LastRow, LastCol) = Nothing
                        End If
                    End If
                End If
            ElseIf LastCol = intSchColGebdat Then
                If CStr(FlexGrid.Item(LastRow, LastCol)) = Nothing Then
                ElseIf RaldeRix.IsBlank(CStr(FlexGrid.Item(LastRow, LastCol))) = False Then
                    If IsDate(FlexGrid.Item(LastRow, LastCol)) = True Then

                        ' A valid date is rewritten as day.month.year. With the "yyy" year format,
                        ' four-digit years print in full.
                        FlexGrid.Item(LastRow, LastCol) = _
                        CDate(FlexGrid.Item(LastRow, LastCol)).ToString("dd.MM.yyy")
                    Else
                        If Message.Schueler.DatumFormat() = True Then
                            FlexGrid.Select(LastRow, LastCol)
                            FlexGrid.Select()
                        Else
                            FlexGrid.Item(LastRow, LastCol) = Nothing
                        End If
                    End If
                End If
            ElseIf LastCol = intSchColPLZ Then
                ' Numeric text is accepted unchanged. Non-numeric text for which RaldeRix.IsBlank
                ' returns False leads to Message.Schueler.PLZ: True reselects the cell, False
                ' empties it.
                If IsNumeric(CStr(FlexGrid.Item(LastRow, LastCol))) Then
                ElseIf RaldeRix.IsBlank(CStr(FlexGrid.Item(LastRow, LastCol))) = False Then
                    If CStr(FlexGrid.Item(LastRow, LastCol)) = Nothing Then
                    Else
                        If Message.Schueler.PLZ() = True Then
                            FlexGrid.Select(LastRow, LastCol)
                            FlexGrid.Select()
                        Else
                            FlexGrid.Item(LastRow, LastCol) = Nothing
                        End If
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the row last left (LastRow) back into the dataset: Schueler gets the names and birth
    ''' date, and SchuelerDaten gets the remaining fields. It depends on LeaveCell having recorded
    ''' that row, and it finds the pupil through the hidden column 3.
    ''' </summary>
    Public Shared Sub Aendern(ByVal FlexGrid As C1FlexGrid)
        Dim intSchuelernr As Integer = 0

        ' LastRow can refer to a previous, longer grid after a rebuild, so rows beyond the current
        ' count are skipped.
        If LastRow > FlexGrid.Rows.Count - 1 Then Exit Sub

        intSchuelernr = CType(FlexGrid.Item(LastRow, 3), Integer)

        Dim strDatensaetze As DataRow()
        Dim strSchuelerDaten As DataRow()
        Dim pString As String

        pString = "schuelernummer = '" & intSchuelernr & "'"

        strDatensaetze = dsLehrerkalender.Tables("Schueler").Select(pString)

        ' A row whose number has no Schueler entry, such as a header row or an empty new row, is
        ' not written.
        If strDatensaetze.Length <= 0 Then
            Exit Sub
        End If

        strDatensaetze(0).Item("Name") = FlexGrid.Item(LastRow, intSchColName)
        strDatensaetze(0).Item("Vorname") = FlexGrid.Item(LastRow, intSchColVorname)
        ' Birth date and guardian surnames are overwritten only when the cell has text, so
        ' emptying them in the grid keeps the stored value. The SchuelerDaten fields below are
        ' always overwritten, blanks included.
        If CStr(FlexGrid.Item(LastRow, intSchColGebdat)) <> Nothing Then
            strDatensaetze(0).Item("Gebdat") = FlexGrid.Item(LastRow, intSchColGebdat)
        End If

        If CStr(FlexGrid.Item(LastRow, intSchColNameErzBerech)) <> Nothing Then
            strDatensaetze(0).Item("NameErzBerech") = FlexGrid.Item(LastRow, intSchColNameErzBerech)
        End If
        If CStr(FlexGrid.Item(LastRow, intSchColNameErzBerech2)) <> Nothing Then
            strDatensaetze(0).Item("NameErzBerech2") = FlexGrid.Item(LastRow, intSchColNameErzBerech2)
        End If

        ' Schülerdaten Strasse usw. eintragen

        strSchuelerDaten = dsLehrerkalender.Tables("SchuelerDaten").Select(pString)
        ' A missing SchuelerDaten row for this pupil is created here.
        If strSchuelerDaten.Length <= 0 Then
            Dim rowSchuelerDatenNeu As DataRow = dsLehrerkalender.Tables("SchuelerDaten").NewRow()
            rowSchuelerDatenNeu.Item("schuelernummer") = intSchuelernr
            dsLehrerkalender.Tables("SchuelerDaten").Rows.Add(rowSchuelerDatenNeu)
            strSchuelerDaten = New DataRow() {rowSchuelerDatenNeu}
        End If
        ' Every SchuelerDaten column is replaced by the cell contents exactly as shown. The checks
        ' in AfterLeaveCell are the only validation these values get.
        strSchuelerDaten(0).Item("m_w") = FlexGrid.Item(LastRow, intSchColm_w)
        strSchuelerDaten(0).Item("Strasse") = FlexGrid.Item(LastRow, intSchColStrasse)
        strSchuelerDaten(0).Item("PLZ") = FlexGrid.Item(LastRow, intSchColPLZ)
        strSchuelerDaten(0).Item("Wohnort") = FlexGrid.Item(LastRow, intSchColOrt)
        strSchuelerDaten(0).Item("Telefon") = FlexGrid.Item(LastRow, intSchColTelNr)
        strSchuelerDaten(0).Item("Handy") = FlexGrid.Item(LastRow, intSchColHandy)
        strSchuelerDaten(0).Item("Fax") = FlexGrid.Item(LastRow, intSchColFax)
        strSchuelerDaten(0).Item("e-mail") = FlexGrid.Item(LastRow, intSchColemail)
        strSchuelerDaten(0).Item("geborenin") = FlexGrid.Item(LastRow, intSchColGeburtsort)

        strSchuelerDaten(0).Item("VornameErzBerech") = FlexGrid.Item(LastRow, intSchColVornameErzBerech)
        strSchuelerDaten(0).Item("AnredeErzBerech") = FlexGrid.Item(LastRow, intSchColAnredeErzBerech)
        strSchuelerDaten(0).Item("StrasseErzBerech") = FlexGrid.Item(LastRow, intSchColStrasseErzBerech)
        strSchuelerDaten(0).Item("PLZErzBerech") = FlexGrid.Item(LastRow, intSchColPLZErzBerech)
        strSchuelerDaten(0).Item("WohnortErzBerech") = FlexGrid.Item(LastRow, intSchColWohnortErzBerech)
        strSchuelerDaten(0).Item("TelefonErzBerech") = FlexGrid.Item(LastRow, intSchColTelefonErzBerech)

        strSchuelerDaten(0).Item("VornameErzBerech2") = FlexGrid.Item(LastRow, intSchColVornameErzBerech2)
        strSchuelerDaten(0).Item("AnredeErzBerech2") = FlexGrid.Item(LastRow, intSchColAnredeErzBerech2)
        strSchuelerDaten(0).Item("StrasseErzBerech2") = FlexGrid.Item(LastRow, intSchColStrasseErzBerech2)
        strSchuelerDaten(0).Item("PLZErzBerech2") = FlexGrid.Item(LastRow, intSchColPLZErzBerech2)
        strSchuelerDaten(0).Item("WohnortErzBerech2") = FlexGrid.Item(LastRow, intSchColWohnortErzBerech2)
        strSchuelerDaten(0).Item("TelefonErzBerech2") = FlexGrid.Item(LastRow, intSchColTelefonErzBerech2)
    End Sub

    ''' <summary>
    ''' If no Schueler row matches, the ByRef arguments are set to Nothing. The number is placed in
    ''' the filter unquoted.
    ''' </summary>
    Public Shared Sub Ident(ByVal strSchuelernummer As String, ByRef Name As String, ByRef Vorname As String, _
    ByRef Gebdat As String, ByRef NameErzBerech As String, ByRef NameErzBerech2 As String)
        Dim strSchueler As DataRow()
        Dim pString As String

        ' The pupil number is appended without quotes, so a number given as text must hold digits
        ' only for the filter to parse.
        pString = "schuelernummer=" & strSchuelernummer
        strSchueler = dsLehrerkalender.Tables("Schueler").Select(pString)
        If strSchueler.Length <= 0 Then
            Name = Nothing
            Vorname = Nothing
            Gebdat = Nothing
            NameErzBerech = Nothing
            NameErzBerech2 = Nothing
        Else

            If RaldeRix.DataRowNotNull(strSchueler(0), "Name", Nothing, Nothing, Nothing, Nothing) Then
                Name = CType(strSchueler(0).Item("Name"), String)
            Else
                Name = Nothing
            End If
            If RaldeRix.DataRowNotNull(strSchueler(0), "Vorname", Nothing, Nothing, Nothing, Nothing) Then
                Vorname = CType(strSchueler(0).Item("Vorname"), String)
            Else
                Vorname = Nothing
            End If
            ' "gebdat" finds the Gebdat column because DataRow name lookup ignores case when there
            ' is no exact match. The date is converted to a String by CType.
            If RaldeRix.DataRowNotNull(strSchueler(0), "gebdat", Nothing, Nothing, Nothing, Nothing) Then
                Gebdat = CType(strSchueler(0).Item("gebdat"), String)
            Else
                Gebdat = Nothing
            End If
            If RaldeRix.DataRowNotNull(strSchueler(0), "NameErzBerech", Nothing, Nothing, Nothing, Nothing) Then
                NameErzBerech = CType(strSchueler(0).Item("NameErzBerech"), String)
            Else
                NameErzBerech = Nothing
            End If
            If RaldeRix.DataRowNotNull(strSchueler(0), "NameErzBerech2", Nothing, Nothing, Nothing, Nothing) Then
                NameErzBerech2 = CType(strSchueler(0).Item("NameErzBerech2"), String)
            Else
                NameErzBerech2 = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Looks up only surname and first name, with the same rules as the longer overload: both
    ''' outputs are Nothing when no Schueler row matches, and each is Nothing when
    ''' RaldeRix.DataRowNotNull returns False for it.
    ''' </summary>
    Public Shared Sub Ident(ByVal strSchuelernummer As String, ByRef Name As String, ByRef Vorname As String)
        Dim strSchueler As DataRow()
        Dim pString As String

        pString = "schuelernummer=" & strSchuelernummer
        strSchueler = dsLehrerkalender.Tables("Schueler").Select(pString)
        If strSchueler.Length <= 0 Then
            Name = Nothing
            Vorname = Nothing
        Else
            If RaldeRix.DataRowNotNull(strSchueler(0), "Name", Nothing, Nothing, Nothing, Nothing) Then
                Name = CType(strSchueler(0).Item("Name"), String)
            Else
                Name = Nothing
            End If
            If RaldeRix.DataRowNotNull(strSchueler(0), "Vorname", Nothing, Nothing, Nothing, Nothing) Then
                Vorname = CType(strSchueler(0).Item("Vorname"), String)
            Else
                Vorname = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the pupil numbers of grid rows TopRow to BottomRow for a later Einfüegen. The list is
    ''' cleared first, so a rejected selection leaves nothing to paste. If BottomRow is less than
    ''' TopRow, nothing is added.
    ''' </summary>
    Public Shared Sub Kopieren(ByVal FlexGrid As C1FlexGrid, ByVal TopRow As Integer, _
    ByVal BottomRow As Integer)
        alstKopieren.Clear()
        If TopRow < intSchuelerTopRow Or CStr(TopRow) = Nothing Then
            Message.Schueler.Kopieren()
        Else
            Dim intKopieren As Integer
            For intKopieren = TopRow To BottomRow
                ' Reads the hidden pupil-number column, which is literal index 3 here.
                alstKopieren.Add(CInt(FlexGrid.Item(intKopieren, 3)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds each copied pupil to the given class. With no subject text, every subject of the year
    ''' is added through SchuelerFach; otherwise only the named subject. Doppel shows its message
    ''' for each pupil already assigned, and the copied list stays in place for further pastes.
    ''' </summary>
    Public Shared Sub Einfüegen(ByVal cbo2KlasseText As String, ByVal cbo2FachText As String)
        Dim intSchuelerNr As Integer

        For Each intSchuelerNr In alstKopieren
            If cbo2FachText = Nothing Then
                Call SchuelerFach(intSchuelerNr, cbo2KlasseText)
            Else
                Call SchuelerOneFach(intSchuelerNr, cbo2KlasseText, cbo2FachText)
            End If
        Next

    End Sub
    ''' <summary>
    ''' strFach is always Nothing, so every copied pupil goes through SchuelerFach and gets all
    ''' subjects of the current school year in the class.
    ''' </summary>
    Public Shared Sub Einfüegen(ByVal cbo2KlasseText As String)
        Dim strFach As String = Nothing
        Dim intSchuelerNr As Integer

        For Each intSchuelerNr In alstKopieren
            If strFach = Nothing Then
                Call SchuelerFach(intSchuelerNr, cbo2KlasseText)
            Else
                Call SchuelerOneFach(intSchuelerNr, cbo2KlasseText, strFach)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Deletes every NotenDaten row whose pupil number is 0, whatever its class or date. Such rows
    ''' can come from Neu when the surname search finds no pupil and SchuelerFach or SchuelerOneFach
    ''' still runs with number 0.
    ''' </summary>
    Public Shared Sub SchuelerZeroLoeschen()
        Dim QuerryString As String = "schuelernummer='0'"
        Dim strLoeschen As DataRow()
        Dim Index As Integer

        strLoeschen = dsLehrerkalender.Tables("NotenDaten").Select(QuerryString)

        For Index = 0 To strLoeschen.Length - 1
            strLoeschen(Index).Delete()
        Next
    End Sub
End Class
