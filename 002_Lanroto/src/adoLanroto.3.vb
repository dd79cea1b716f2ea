' The rest of the typed DataSet adoLanroto, whose generated pieces stand in adoLanroto.vb,
' adoLanroto.2.vb and adoLanroto.Designer.vb: the DataSet itself and the table, row and row-change
' event classes that the pieces lack. Columns and types follow frmAdoConnection's adapters (column
' mappings, OleDbType of the parameters); each key is the columns that head the adapter's DELETE.
' Stunden1 (links) and Stunden7 (notes) have the columns that Stunden reads and writes.
Option Strict Off
Option Explicit On

Partial Public Class adoLanroto
    Inherits DataSet

    ''' <summary>
    ''' Every table exists from the start, so Tables("...").Select works before the first fill.
    ''' DBAccess fills by the lower-cased name ("fach"); the table lookup ignores case when only
    ''' one table matches, so the rows land in the table of this name and merge by its key.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The tables exist only once InitClass has run, so it must stay inside the constructor: a
        ' lookup such as Tables("Fach") made before it returns Nothing, and calling Select on that
        ' throws NullReferenceException.
        Me.InitClass()
    End Sub

    ''' <summary>
    ''' Each table is added once, and the order of the Add calls fixes its index in Tables:
    ''' AnwesenheitsDaten is Tables(0) and Stunden7 is Tables(17). Code that reaches a table by
    ''' number depends on this order, and adding a table whose name is already in the collection
    ''' throws DuplicateNameException.
    ''' </summary>
    Private Sub InitClass()
        ' DataSetName becomes the root element name when the set is written with WriteXml or
        ' GetXml, and it replaces the default name that MyBase.New gave.
        Me.DataSetName = "adoLanroto"
        ' Tables take this culture unless they set their own, so text keys, sorting and Select
        ' filters on strings follow German comparison rules. CaseSensitive keeps its default
        ' False, so key values that differ only in case, such as "Mathe" and "mathe" in Fach for
        ' one year, count as one key.
        Me.Locale = New System.Globalization.CultureInfo("de-DE")
        ' Each table's constructor adds its columns and primary key, so the columns exist before
        ' any fill and the adapters' rows merge by key instead of being appended.
        Me.Tables.Add(New AnwesenheitsDatenDataTable)
        Me.Tables.Add(New AufsichtRaumDataTable)
        Me.Tables.Add(New BeurteilungenDataTable)
        Me.Tables.Add(New DarstellungschemaDataTable)
        Me.Tables.Add(New FachDataTable)
        Me.Tables.Add(New FerienDataTable)
        Me.Tables.Add(New FreieTageDataTable)
        Me.Tables.Add(New GrundeinstellungenDataTable)
        Me.Tables.Add(New HalbjahrDataTable)
        Me.Tables.Add(New KlasseDataTable)
        Me.Tables.Add(New NotenDatenDataTable)
        Me.Tables.Add(New RaumDataTable)
        Me.Tables.Add(New RozpoznawczaDataTable)
        Me.Tables.Add(New SchuelerDataTable)
        Me.Tables.Add(New SchuelerDatenDataTable)
        Me.Tables.Add(New StundenDataTable)
        Me.Tables.Add(New Stunden1DataTable)
        Me.Tables.Add(New Stunden7DataTable)
    End Sub

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members instead of into them;
    ''' every table and row class below carries it for the same reason.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AnwesenheitsDatenDataTable
        Inherits DataTable

        ''' <summary>
        ''' Friend, so only this assembly can create the table; the DataSet's InitClass does so
        ''' once. The name given to MyBase.New is the one that Tables("AnwesenheitsDaten") and the
        ''' adapters' table mappings look up.
        ''' </summary>
        Friend Sub New()
            MyBase.New("AnwesenheitsDaten")
            Me.Columns.Add("Bemerkung", GetType(String))
            Me.Columns.Add("Datum", GetType(Date))
            Me.Columns.Add("Entschuldigt", GetType(Boolean))
            Me.Columns.Add("Fach", GetType(String))
            Me.Columns.Add("Fehlt", GetType(Boolean))
            Me.Columns.Add("FehltBis", GetType(String))
            Me.Columns.Add("FehltVon", GetType(String))
            Me.Columns.Add("Klasse", GetType(String))
            ' schuelernummer is a Short here, as in NotenDaten, but an Integer in Schueler and
            ' SchuelerDaten, so a pupil number above 32767 fits those tables but cannot be stored
            ' in this one.
            Me.Columns.Add("schuelernummer", GetType(Short))
            ' Stunde is a Byte, so only periods 0 to 255 can be stored; assigning a larger number
            ' throws instead of wrapping around.
            Me.Columns.Add("Stunde", GetType(Byte))
            ' Rows.Find expects its values in this key order, e.g. Find(New Object() {datum, 3,
            ' nummer}) for period 3. Fach and Klasse are not in the key, so a pupil has at most
            ' one attendance row per date and period, whatever the subject. Setting the key also
            ' makes these three columns reject DBNull.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Datum"), Me.Columns("Stunde"), Me.Columns("schuelernummer")}
        End Sub

        ''' <summary>
        ''' Fill, NewRow and Rows.Add with a value array all create rows through this override, so
        ''' every row in the table is an AnwesenheitsDatenRow and casting Rows(i) to that type
        ''' holds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AnwesenheitsDatenRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AnwesenheitsDatenRow
        Inherits DataRow
        ''' <summary>
        ''' Rows are created only by NewRowFromBuilder; the builder carries the table and record
        ''' that the base constructor attaches the row to.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AnwesenheitsDatenRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Row and action are set once by the constructor and never change, so a handler sees
        ''' exactly the row and the action of the change that raised the event.
        ''' </summary>
        Private eventRow As AnwesenheitsDatenRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As AnwesenheitsDatenRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As AnwesenheitsDatenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        ''' <summary>
        ''' The action is the base class's DataRowAction, e.g. Add for a newly added row, Change for
        ''' an edited one, Delete for a removed one and Commit after AcceptChanges.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AufsichtRaumDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("AufsichtRaum")
            Me.Columns.Add("aufsichtraum", GetType(String))
            Me.Columns.Add("jahr", GetType(String))
            ' A room name is stored once per year; the same name in another jahr is a separate
            ' row. jahr is text here as in Fach, Halbjahr, Klasse and Raum, whereas Ferien keeps
            ' its Jahr as a Short.
            Me.PrimaryKey = New DataColumn() {Me.Columns("aufsichtraum"), Me.Columns("jahr")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AufsichtRaumRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AufsichtRaumRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AufsichtRaumRowChangeEvent
        Inherits EventArgs
        Private eventRow As AufsichtRaumRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As AufsichtRaumRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As AufsichtRaumRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BeurteilungenDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Beurteilungen")
            Me.Columns.Add("Datum", GetType(Date))
            Me.Columns.Add("Fach", GetType(String))
            ' Gewichtung is a Double, so fractional weights such as 0.5 are stored exactly as
            ' given; every other numeric column of this table is a Short.
            Me.Columns.Add("Gewichtung", GetType(Double))
            Me.Columns.Add("Klasse", GetType(String))
            Me.Columns.Add("Kommentar", GetType(String))
            Me.Columns.Add("Kuerzel", GetType(String))
            Me.Columns.Add("Notenart", GetType(String))
            ' NotenNr is a Short here but an Integer in NotenDaten, so numbers above 32767 fit a
            ' grade row but not an assessment row.
            Me.Columns.Add("NotenNr", GetType(Short))
            Me.Columns.Add("Korrekturmethode", GetType(String))
            Me.Columns.Add("MaxPunkteFehler", GetType(Short))
            Me.Columns.Add("Notenschluessel", GetType(String))
            ' Datum is not in the key: Fach, Klasse and NotenNr alone identify an assessment. Two
            ' rows with the same subject, class and number but different dates therefore make
            ' Rows.Add throw ConstraintException, and a fill refreshes the existing row instead of
            ' adding a second one.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Fach"), Me.Columns("Klasse"), Me.Columns("NotenNr")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BeurteilungenRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BeurteilungenRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BeurteilungenRowChangeEvent
        Inherits EventArgs
        Private eventRow As BeurteilungenRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As BeurteilungenRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As BeurteilungenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DarstellungschemaDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Darstellungschema")
            ' Every colour in this table is stored as a plain Integer, one column per kind of day
            ' or cell.
            Me.Columns.Add("Aufsichtfarbe", GetType(Integer))
            Me.Columns.Add("Feiertagfarbe", GetType(Integer))
            Me.Columns.Add("Ferienfarbe", GetType(Integer))
            Me.Columns.Add("FixedRightBackFarbe", GetType(Integer))
            Me.Columns.Add("FixedRightFarbe", GetType(Integer))
            Me.Columns.Add("FreieTageBackfarbe", GetType(Integer))
            Me.Columns.Add("JahresplanBackfarbe", GetType(Integer))
            Me.Columns.Add("KalenderBlattFarbe", GetType(Integer))
            Me.Columns.Add("Klassenfahrtfarbe", GetType(Integer))
            Me.Columns.Add("Krankheitfarbe", GetType(Integer))
            Me.Columns.Add("SonntagFarbe", GetType(Integer))
            Me.Columns.Add("SonntagFerienFarbe", GetType(Integer))
            Me.Columns.Add("SonntagFixedFarbe", GetType(Integer))
            Me.Columns.Add("SpaltenhintergrundFarbe", GetType(Integer))
            Me.Columns.Add("Weiterbildungfarbe", GetType(Integer))
            Me.Columns.Add("ZweiteZeileHintergrundFarbe", GetType(Integer))
            ' The key is the single column Krankheitfarbe, so the table holds at most one row per
            ' value of that colour. A fill whose row carries the same value refreshes the existing
            ' row, and a row without a value in that column cannot be added.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Krankheitfarbe")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DarstellungschemaRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DarstellungschemaRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DarstellungschemaRowChangeEvent
        Inherits EventArgs
        Private eventRow As DarstellungschemaRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As DarstellungschemaRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As DarstellungschemaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FachDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Fach")
            ' The lower-case column names match the adapter's mappings; the column lookup ignores
            ' case when only one column matches, so Fach and fach reach the same column.
            Me.Columns.Add("fach", GetType(String))
            Me.Columns.Add("jahr", GetType(String))
            ' Find takes the values in key order, as Find(New Object() {fach, jahr}). Because the
            ' comparison ignores case, a subject written in two spellings of case in one year is
            ' rejected as a duplicate key.
            Me.PrimaryKey = New DataColumn() {Me.Columns("fach"), Me.Columns("jahr")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FachRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FachRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FachRowChangeEvent
        Inherits EventArgs
        Private eventRow As FachRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As FachRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As FachRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FerienDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Ferien")
            ' Halbjahr here is a Date, not a year: it holds one day, while the year of the row is
            ' the Short column Jahr.
            Me.Columns.Add("Halbjahr", GetType(Date))
            Me.Columns.Add("Herbstbis", GetType(Date))
            Me.Columns.Add("Herbstvon", GetType(Date))
            Me.Columns.Add("Himmelfahrtbis", GetType(Date))
            Me.Columns.Add("Himmelfahrtvon", GetType(Date))
            Me.Columns.Add("Jahr", GetType(Short))
            Me.Columns.Add("Land", GetType(String))
            Me.Columns.Add("Osternbis", GetType(Date))
            Me.Columns.Add("Osternvon", GetType(Date))
            Me.Columns.Add("Pfingstenbis", GetType(Date))
            Me.Columns.Add("Pfingstenvon", GetType(Date))
            Me.Columns.Add("Sommerbis", GetType(Date))
            Me.Columns.Add("Sommervon", GetType(Date))
            Me.Columns.Add("Weihnachtenbis", GetType(Date))
            Me.Columns.Add("Weihnachtenvon", GetType(Date))
            Me.Columns.Add("Winterbis", GetType(Date))
            Me.Columns.Add("Wintervon", GetType(Date))
            Me.Columns.Add("Bundesland", GetType(String))
            ' Find expects Bundesland, Jahr, Land in this order. Only these three columns reject
            ' DBNull; any of the holiday von/bis dates may stay empty for a row.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Bundesland"), Me.Columns("Jahr"), Me.Columns("Land")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FerienRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FerienRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FerienRowChangeEvent
        Inherits EventArgs
        Private eventRow As FerienRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As FerienRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As FerienRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FreieTageDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("FreieTage")
            ' Datum is a Date with a time part, so a value carrying a time of day, say 08:00, is a
            ' different key from midnight of the same day and would create a second row for that
            ' date.
            Me.Columns.Add("Datum", GetType(Date))
            Me.Columns.Add("Klassenfahrt", GetType(Short))
            Me.Columns.Add("Krankheit", GetType(Short))
            Me.Columns.Add("Weiterbildung", GetType(Short))
            ' Datum alone is the key, so there is one row per day and the three Short columns hold
            ' that day's values side by side; adding a second row for the same Datum throws
            ' ConstraintException.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Datum")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FreieTageRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FreieTageRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class FreieTageRowChangeEvent
        Inherits EventArgs
        Private eventRow As FreieTageRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As FreieTageRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As FreieTageRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class GrundeinstellungenDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Grundeinstellungen")
            Me.Columns.Add("Passwort", GetType(String))
            Me.Columns.Add("Benutzer", GetType(String))
            Me.Columns.Add("Dateiname", GetType(String))
            ' Benutzer alone is the key, so each user has one settings row; because comparison
            ' ignores case, two names that differ only in capitals count as the same user.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Benutzer")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GrundeinstellungenRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class GrundeinstellungenRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class GrundeinstellungenRowChangeEvent
        Inherits EventArgs
        Private eventRow As GrundeinstellungenRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As GrundeinstellungenRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As GrundeinstellungenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class HalbjahrDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Halbjahr")
            Me.Columns.Add("datum", GetType(Date))
            Me.Columns.Add("jahr", GetType(String))
            ' A row is identified by both datum and jahr, so the same day may be stored once for
            ' each jahr; as in FreieTage, the time part of datum is part of the key.
            Me.PrimaryKey = New DataColumn() {Me.Columns("datum"), Me.Columns("jahr")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New HalbjahrRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class HalbjahrRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class HalbjahrRowChangeEvent
        Inherits EventArgs
        Private eventRow As HalbjahrRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As HalbjahrRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As HalbjahrRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class KlasseDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Klasse")
            ' roberstufe is outside the key, so changing it edits the row in place, while changing
            ' klasse or jahr changes the row's identity.
            Me.Columns.Add("klasse", GetType(String))
            Me.Columns.Add("roberstufe", GetType(String))
            Me.Columns.Add("jahr", GetType(String))
            ' The key order, jahr before klasse, is the reverse of the column order, so Find takes
            ' New Object() {jahr, klasse}; passing them the other way round finds nothing or the
            ' wrong class.
            Me.PrimaryKey = New DataColumn() {Me.Columns("jahr"), Me.Columns("klasse")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New KlasseRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class KlasseRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class KlasseRowChangeEvent
        Inherits EventArgs
        Private eventRow As KlasseRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As KlasseRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As KlasseRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class NotenDatenDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("NotenDaten")
            Me.Columns.Add("schuelernummer", GetType(Short))
            Me.Columns.Add("NotenNr", GetType(Integer))
            ' Note and Punkte are text, so comparisons on them in a Select filter or a sort are
            ' string comparisons: "10" sorts before "9".
            Me.Columns.Add("Note", GetType(String))
            ' A Yes/No field is never Null in the database (the adapters' WHERE compares it with =), so
            ' a new row starts as the False that the database stores.
            Me.Columns.Add("Nachschreiber", GetType(Boolean)).DefaultValue = False
            Me.Columns.Add("letztesZeugnis", GetType(String))
            Me.Columns.Add("Klasse", GetType(String))
            Me.Columns.Add("Fach", GetType(String))
            Me.Columns.Add("Datum", GetType(Date))
            Me.Columns.Add("Bemerkung", GetType(String))
            Me.Columns.Add("Bezeichnung", GetType(String))
            Me.Columns.Add("Punkte", GetType(String))
            ' Five columns form the key, and Find expects them in this order. A pupil thus has at
            ' most one grade per date, subject, class and assessment number, and all five must be
            ' set before the row can be added.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Datum"), Me.Columns("Fach"), Me.Columns("Klasse"), Me.Columns("NotenNr"), Me.Columns("schuelernummer")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New NotenDatenRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class NotenDatenRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class NotenDatenRowChangeEvent
        Inherits EventArgs
        Private eventRow As NotenDatenRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As NotenDatenRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As NotenDatenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class RaumDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Raum")
            Me.Columns.Add("raum", GetType(String))
            Me.Columns.Add("jahr", GetType(String))
            ' Find takes New Object() {jahr, raum}, with the year first although raum is the first
            ' column.
            Me.PrimaryKey = New DataColumn() {Me.Columns("jahr"), Me.Columns("raum")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RaumRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class RaumRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class RaumRowChangeEvent
        Inherits EventArgs
        Private eventRow As RaumRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As RaumRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As RaumRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class RozpoznawczaDataTable

        Public Event RozpoznawczaRowChanged As RozpoznawczaRowChangeEventHandler
        Public Event RozpoznawczaRowChanging As RozpoznawczaRowChangeEventHandler
        Public Event RozpoznawczaRowDeleted As RozpoznawczaRowChangeEventHandler
        Public Event RozpoznawczaRowDeleting As RozpoznawczaRowChangeEventHandler

        ''' <summary>
        ''' The base constructor names the table before InitClass runs, so InitClass already works
        ''' on a table named Rozpoznawcza, the name the DataSet and its lookups use.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Rozpoznawcza")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' These properties return the column objects held in fields rather than looking them up by
        ''' name as SchuelerDatenDataTable does, so a reference stays valid even if a column is
        ''' renamed.
        ''' </summary>
        Friend ReadOnly Property AnredeColumn() As DataColumn
            Get
                Return Me.columnAnrede
            End Get
        End Property

        Friend ReadOnly Property BenutzerColumn() As DataColumn
            Get
                Return Me.columnBenutzer
            End Get
        End Property

        Friend ReadOnly Property BesitzeremailadresseColumn() As DataColumn
            Get
                Return Me.columnBesitzeremailadresse
            End Get
        End Property

        Friend ReadOnly Property BesitzergeburtstagColumn() As DataColumn
            Get
                Return Me.columnBesitzergeburtstag
            End Get
        End Property
    End Class

    Partial Public Class SchuelerDataTable

        ''' <summary>
        ''' For Each over the table walks Rows in order, deleted rows included until AcceptChanges.
        ''' Reading a current field of such a row throws DeletedRowInaccessibleException, and adding
        ''' or removing rows during the loop invalidates the enumerator.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' schuelernummer is the database's AutoNumber, left out of the insert. A new row counts on
        ''' from the highest number read, as the database does, so the next fill meets that row.
        ''' </summary>
        Private Sub InitClass()
            ' Each column is created with no expression, so it stores values rather than computing
            ' them, and MappingType.Element makes WriteXml write it as a child element of the row.
            Me.columnGebdat = New DataColumn("Gebdat", GetType(Date), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnGebdat)
            Me.columnName = New DataColumn("Name", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnName)
            Me.columnVorname = New DataColumn("Vorname", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnVorname)
            ' schuelernummer is an Integer here; the related tables NotenDaten and
            ' AnwesenheitsDaten keep it as a Short.
            Me.columnschuelernummer = New DataColumn("schuelernummer", GetType(Integer), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnschuelernummer)
            Me.columnNameErzBerech = New DataColumn("NameErzBerech", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnNameErzBerech)
            Me.columnNameErzBerech2 = New DataColumn("NameErzBerech2", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnNameErzBerech2)
            ' The number is assigned when NewRow creates the row, before Rows.Add. Example: in an
            ' empty table with step 1 the first new row gets 1; after a fill whose highest number
            ' is 40, the next new row gets 41.
            Me.columnschuelernummer.AutoIncrement = True
            Me.columnschuelernummer.AutoIncrementSeed = 1
            ' Find takes New Object() {name, nummer}. Name is part of the key, so it cannot be
            ' DBNull and must be set before the row is added; renaming a pupil changes that row's
            ' key.
            Me.PrimaryKey = New DataColumn() {Me.columnName, Me.columnschuelernummer}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SchuelerRow(builder)
        End Function

        ''' <summary>
        ''' The base call comes first, so handlers of the untyped RowChanged event run before the
        ''' typed event. The cast holds because NewRowFromBuilder makes every row a SchuelerRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SchuelerRowChanged(Me, New SchuelerRowChangeEvent(CType(e.Row, SchuelerRow), e.Action))
        End Sub

        ''' <summary>
        ''' This runs before the change takes effect; an exception thrown by a handler reaches the
        ''' code that changed the row, and the change is not applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SchuelerRowChanging(Me, New SchuelerRowChangeEvent(CType(e.Row, SchuelerRow), e.Action))
        End Sub

        ''' <summary>
        ''' By now the row is Deleted, or Detached if it had only been added and never accepted, so
        ''' a handler can read its values only with DataRowVersion.Original, and only in the Deleted
        ''' case.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SchuelerRowDeleted(Me, New SchuelerRowChangeEvent(CType(e.Row, SchuelerRow), e.Action))
        End Sub

        ''' <summary>
        ''' Deleting runs before the row's state changes, so handlers can still read its current
        ''' values here.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SchuelerRowDeleting(Me, New SchuelerRowChangeEvent(CType(e.Row, SchuelerRow), e.Action))
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SchuelerRow
        Inherits DataRow
        ''' <summary>
        ''' As with the other typed rows, only NewRowFromBuilder calls this constructor.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SchuelerRowChangeEvent
        Inherits EventArgs
        Private eventRow As SchuelerRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As SchuelerRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As SchuelerRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SchuelerDatenDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("SchuelerDaten")
            Me.Columns.Add("AnredeErzBerech", GetType(String))
            Me.Columns.Add("AnredeErzBerech2", GetType(String))
            ' The hyphen in e-mail is not allowed in a Visual Basic identifier, which is why its
            ' property is _e_mailColumn. In a Select filter the name must be bracketed as
            ' [e-mail], since a bare hyphen is parsed as minus.
            Me.Columns.Add("e-mail", GetType(String))
            Me.Columns.Add("Fax", GetType(String))
            Me.Columns.Add("geborenin", GetType(String))
            Me.Columns.Add("Handy", GetType(String))
            Me.Columns.Add("m_w", GetType(String))
            Me.Columns.Add("PLZ", GetType(String))
            Me.Columns.Add("PLZErzBerech", GetType(String))
            Me.Columns.Add("PLZErzBerech2", GetType(String))
            Me.Columns.Add("schuelernummer", GetType(Integer))
            Me.Columns.Add("Strasse", GetType(String))
            Me.Columns.Add("StrasseErzBerech", GetType(String))
            Me.Columns.Add("StrasseErzBerech2", GetType(String))
            Me.Columns.Add("Telefon", GetType(String))
            Me.Columns.Add("TelefonErzBerech", GetType(String))
            Me.Columns.Add("TelefonErzBerech2", GetType(String))
            Me.Columns.Add("VornameErzBerech", GetType(String))
            Me.Columns.Add("VornameErzBerech2", GetType(String))
            Me.Columns.Add("Wohnort", GetType(String))
            Me.Columns.Add("WohnortErzBerech", GetType(String))
            Me.Columns.Add("WohnortErzBerech2", GetType(String))
            Me.Columns.Add("Bemerkung", GetType(String))
            ' schuelernummer alone is the key, so each pupil has at most one details row, while
            ' Schueler identifies a pupil by Name and number together.
            Me.PrimaryKey = New DataColumn() {Me.Columns("schuelernummer")}
        End Sub

        ''' <summary>
        ''' Each of these properties looks its column up by name on every call; the lookup ignores
        ''' case when only one column matches and returns Nothing if no column has that name.
        ''' </summary>
        Friend ReadOnly Property AnredeErzBerechColumn() As DataColumn
            Get
                Return Me.Columns("AnredeErzBerech")
            End Get
        End Property

        Friend ReadOnly Property AnredeErzBerech2Column() As DataColumn
            Get
                Return Me.Columns("AnredeErzBerech2")
            End Get
        End Property

        ''' <summary>
        ''' The name differs from the column name because of the hyphen; the lookup still uses the
        ''' real column name "e-mail".
        ''' </summary>
        Friend ReadOnly Property _e_mailColumn() As DataColumn
            Get
                Return Me.Columns("e-mail")
            End Get
        End Property

        Friend ReadOnly Property FaxColumn() As DataColumn
            Get
                Return Me.Columns("Fax")
            End Get
        End Property

        Friend ReadOnly Property geboreninColumn() As DataColumn
            Get
                Return Me.Columns("geborenin")
            End Get
        End Property

        Friend ReadOnly Property HandyColumn() As DataColumn
            Get
                Return Me.Columns("Handy")
            End Get
        End Property

        Friend ReadOnly Property m_wColumn() As DataColumn
            Get
                Return Me.Columns("m_w")
            End Get
        End Property

        Friend ReadOnly Property PLZColumn() As DataColumn
            Get
                Return Me.Columns("PLZ")
            End Get
        End Property

        Friend ReadOnly Property PLZErzBerechColumn() As DataColumn
            Get
                Return Me.Columns("PLZErzBerech")
            End Get
        End Property

        Friend ReadOnly Property PLZErzBerech2Column() As DataColumn
            Get
                Return Me.Columns("PLZErzBerech2")
            End Get
        End Property

        Friend ReadOnly Property schuelernummerColumn() As DataColumn
            Get
                Return Me.Columns("schuelernummer")
            End Get
        End Property

        Friend ReadOnly Property StrasseColumn() As DataColumn
            Get
                Return Me.Columns("Strasse")
            End Get
        End Property

        Friend ReadOnly Property StrasseErzBerechColumn() As DataColumn
            Get
                Return Me.Columns("StrasseErzBerech")
            End Get
        End Property

        Friend ReadOnly Property StrasseErzBerech2Column() As DataColumn
            Get
                Return Me.Columns("StrasseErzBerech2")
            End Get
        End Property

        Friend ReadOnly Property TelefonColumn() As DataColumn
            Get
                Return Me.Columns("Telefon")
            End Get
        End Property

        Friend ReadOnly Property TelefonErzBerechColumn() As DataColumn
            Get
                Return Me.Columns("TelefonErzBerech")
            End Get
        End Property

        Friend ReadOnly Property TelefonErzBerech2Column() As DataColumn
            Get
                Return Me.Columns("TelefonErzBerech2")
            End Get
        End Property

        Friend ReadOnly Property VornameErzBerechColumn() As DataColumn
            Get
                Return Me.Columns("VornameErzBerech")
            End Get
        End Property

        Friend ReadOnly Property VornameErzBerech2Column() As DataColumn
            Get
                Return Me.Columns("VornameErzBerech2")
            End Get
        End Property

        Friend ReadOnly Property WohnortColumn() As DataColumn
            Get
                Return Me.Columns("Wohnort")
            End Get
        End Property

        Friend ReadOnly Property WohnortErzBerechColumn() As DataColumn
            Get
                Return Me.Columns("WohnortErzBerech")
            End Get
        End Property

        Friend ReadOnly Property WohnortErzBerech2Column() As DataColumn
            Get
                Return Me.Columns("WohnortErzBerech2")
            End Get
        End Property

        Friend ReadOnly Property BemerkungColumn() As DataColumn
            Get
                Return Me.Columns("Bemerkung")
            End Get
        End Property

        ''' <summary>
        ''' Every row in the table is a SchuelerDatenRow, which is what the row's own constructor
        ''' relies on when it casts its table.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SchuelerDatenRow(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class SchuelerDatenRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Table is available once MyBase.New has attached the row, and the cast holds because
            ' only SchuelerDatenDataTable.NewRowFromBuilder creates these rows; the field gives
            ' the row's members the typed table and its column properties.
            Me.tableSchuelerDaten = CType(Me.Table, SchuelerDatenDataTable)
        End Sub
    End Class

    Partial Public Class StundenDataTable

        Private Sub InitClass()
            ' The columns are kept in fields as well as added to Columns, so the table's members
            ' use the field objects directly instead of looking them up by name.
            Me.columnAufsichtsbereich = New DataColumn("Aufsichtsbereich", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnAufsichtsbereich)
            Me.columnBemerkung = New DataColumn("Bemerkung", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnBemerkung)
            Me.columnDatum = New DataColumn("Datum", GetType(Date), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnDatum)
            Me.columnDurchgefuehrt = New DataColumn("Durchgefuehrt", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnDurchgefuehrt)
            Me.columnFach = New DataColumn("Fach", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnFach)
            Me.columnFarbe = New DataColumn("Farbe", GetType(Integer), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnFarbe)
            Me.columnKlasse = New DataColumn("Klasse", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnKlasse)
            Me.columnNotiz = New DataColumn("Notiz", GetType(Boolean), Nothing, MappingType.Element)
            Me.columnNotiz.DefaultValue = False ' as NotenDaten.Nachschreiber
            Me.Columns.Add(Me.columnNotiz)
            Me.columnPlan = New DataColumn("Plan", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnPlan)
            Me.columnRaum = New DataColumn("Raum", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnRaum)
            ' Stunde is a Byte, as in AnwesenheitsDaten, Stunden1 and Stunden7, so the same period
            ' number matches across these tables; values above 255 cannot be stored.
            Me.columnStunde = New DataColumn("Stunde", GetType(Byte), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnStunde)
            Me.columnVorhaben = New DataColumn("Vorhaben", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnVorhaben)
            Me.columnWoche = New DataColumn("Woche", GetType(String), Nothing, MappingType.Element)
            Me.Columns.Add(Me.columnWoche)
            ' Datum and Stunde form the key, so there is one lesson row per date and period; Fach,
            ' Klasse and Raum are ordinary values of that row, and Find takes New Object() {datum,
            ' stunde}.
            Me.PrimaryKey = New DataColumn() {Me.columnDatum, Me.columnStunde}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New StundenRow(builder)
        End Function

        ''' <summary>
        ''' As in SchuelerDataTable, the untyped event runs first, then the typed one, with the row
        ''' cast to StundenRow.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent StundenRowChanged(Me, New StundenRowChangeEvent(CType(e.Row, StundenRow), e.Action))
        End Sub

        ''' <summary>
        ''' An exception from a handler here stops the change to the lesson row and reaches the
        ''' caller.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent StundenRowChanging(Me, New StundenRowChangeEvent(CType(e.Row, StundenRow), e.Action))
        End Sub

        ''' <summary>
        ''' The deleted row's current values are no longer readable here; handlers need
        ''' DataRowVersion.Original.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent StundenRowDeleted(Me, New StundenRowChangeEvent(CType(e.Row, StundenRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent StundenRowDeleting(Me, New StundenRowChangeEvent(CType(e.Row, StundenRow), e.Action))
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class StundenRow
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class StundenRowChangeEvent
        Inherits EventArgs
        Private eventRow As StundenRow
        Private eventAction As DataRowAction
        ''' <summary>
        ''' As with the other event classes, row and action are fixed at construction.
        ''' </summary>
        Public Sub New(ByVal row As StundenRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As StundenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Stunden1DataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Stunden1")
            Me.Columns.Add("Datum", GetType(Date))
            Me.Columns.Add("Stunde", GetType(Byte))
            ' HyperLink4 is the only value column; the row carries one link text per date and
            ' period.
            Me.Columns.Add("HyperLink4", GetType(String))
            ' The key is the same as in Stunden, so a link row belongs to the lesson whose Datum
            ' and Stunde values are equal. The two tables are paired only by these values:
            ' deleting the lesson row leaves the link row in place.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Datum"), Me.Columns("Stunde")}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Stunden1Row(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Stunden1Row
        Inherits DataRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Stunden1RowChangeEvent
        Inherits EventArgs
        Private eventRow As Stunden1Row
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As Stunden1Row, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As Stunden1Row
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Stunden7DataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("Stunden7")
            Me.Columns.Add("Datum", GetType(Date))
            Me.Columns.Add("Stunde", GetType(Byte))
            ' Vorhaben, Durchgefuehrt, Plan and Bemerkung each come as four numbered columns, 1 to
            ' 4, beside the single columns of the same names in Stunden.
            Me.Columns.Add("Vorhaben1", GetType(String))
            Me.Columns.Add("Vorhaben2", GetType(String))
            Me.Columns.Add("Vorhaben3", GetType(String))
            Me.Columns.Add("Vorhaben4", GetType(String))
            Me.Columns.Add("Durchgefuehrt1", GetType(String))
            Me.Columns.Add("Durchgefuehrt2", GetType(String))
            Me.Columns.Add("Durchgefuehrt3", GetType(String))
            Me.Columns.Add("Durchgefuehrt4", GetType(String))
            Me.Columns.Add("Plan1", GetType(String))
            Me.Columns.Add("Plan2", GetType(String))
            Me.Columns.Add("Plan3", GetType(String))
            Me.Columns.Add("Plan4", GetType(String))
            Me.Columns.Add("Bemerkung1", GetType(String))
            Me.Columns.Add("Bemerkung2", GetType(String))
            Me.Columns.Add("Bemerkung3", GetType(String))
            Me.Columns.Add("Bemerkung4", GetType(String))
            ' One notes row per date and period, keyed exactly like Stunden and Stunden1, so the
            ' three tables line up by equal Datum and Stunde values.
            Me.PrimaryKey = New DataColumn() {Me.Columns("Datum"), Me.Columns("Stunde")}
        End Sub

        ''' <summary>
        ''' Like the SchuelerDaten properties, this looks the column up by name on every call.
        ''' </summary>
        Friend ReadOnly Property Bemerkung4Column() As DataColumn
            Get
                Return Me.Columns("Bemerkung4")
            End Get
        End Property

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Stunden7Row(builder)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class Stunden7Row
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because Stunden7DataTable.NewRowFromBuilder is the only place that
            ' creates these rows; the field keeps the typed table for the row's members.
            Me.tableStunden7 = CType(Me.Table, Stunden7DataTable)
        End Sub
    End Class

    ''' <summary>
    ''' Named by the Stunden2 row-change delegate. No adapter maps a table Stunden2, so the row is
    ''' an untyped DataRow.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Stunden2RowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' The row is typed only as DataRow, so any table's row fits; a handler that needs
        ''' particular columns must read them by name.
        ''' </summary>
        Private eventRow As DataRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As DataRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
