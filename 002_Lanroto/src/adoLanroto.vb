' Typed ADO.NET table, row and event classes are nested inside the adoLanroto DataSet, with
' string-named columns read and written through typed members. InitClass creates the seventeen
' columns of RozpoznawczaDataTable in a fixed order and makes Benutzer plus Bundesland its primary
' key. InitVars binds the column fields again by name after Clone. NewRowFromBuilder makes every
' row a RozpoznawczaRow, which the table's casts depend on; each row caches its table so its
' properties can reach the column objects. The overridden row-event hooks pass base notifications
' on as typed events, and SchuelerDataTable copies table-level settings from an existing table.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.io
Imports System.xml

Partial Public Class adoLanroto
	Inherits DataSet

   Partial Public Class RozpoznawczaDataTable
      Inherits DataTable
      Implements System.Collections.IEnumerable

      ''' <summary>
      ''' Column fields are assigned twice: in InitClass when the schema is first built, and in
      ''' InitVars when an existing schema has to be bound again. Every row accessor depends on them
      ''' being set.
      ''' </summary>
      Private columnAnrede As DataColumn
      Private columnBenutzer As DataColumn
      Private columnBesitzeremailadresse As DataColumn
      Private columnBesitzergeburtstag As DataColumn
      Private columnBesitzername As DataColumn
      Private columnBesitzervorname As DataColumn
      Private columnBundesland As DataColumn
      Private columnDateiname As DataColumn
      Private columnGebdatanzeigen As DataColumn
      Private columnKundenNummer As DataColumn
      Private columnletztesreorg As DataColumn
      Private columnmitSamstag As DataColumn
      Private columnNachschreibenanzeigen As Data.DataColumn
      Private columnnoteunter4 As Data.DataColumn
      Private columnPasswort As DataColumn
      Private columnPHN As DataColumn
      Private columnRegistrierNummer As DataColumn

      ''' <summary>
      ''' These read-only accessors hand the cached DataColumn objects to RozpoznawczaRow, so
      ''' indexing a row by column object avoids a name lookup on every read or write.
      ''' </summary>
      Friend ReadOnly Property BesitzernameColumn() As DataColumn
         Get
            Return Me.columnBesitzername
         End Get
      End Property
      Friend ReadOnly Property BesitzervornameColumn() As DataColumn
         Get
            Return Me.columnBesitzervorname
         End Get
      End Property
      Friend ReadOnly Property BundeslandColumn() As DataColumn
         Get
            Return Me.columnBundesland
         End Get
      End Property
      Friend ReadOnly Property DateinameColumn() As DataColumn
         Get
            Return Me.columnDateiname
         End Get
      End Property
      Friend ReadOnly Property GebdatanzeigenColumn() As DataColumn
         Get
            Return Me.columnGebdatanzeigen
         End Get
      End Property
      Friend ReadOnly Property KundenNummerColumn() As DataColumn
         Get
            Return Me.columnKundenNummer
         End Get
      End Property
      Friend ReadOnly Property letztesreorgColumn() As DataColumn
         Get
            Return Me.columnletztesreorg
         End Get
      End Property
      Friend ReadOnly Property mitSamstagColumn() As DataColumn
         Get
            Return Me.columnmitSamstag
         End Get
      End Property
      Friend ReadOnly Property NachschreibenanzeigenColumn() As DataColumn
         Get
            Return Me.columnNachschreibenanzeigen
         End Get
      End Property
      Friend ReadOnly Property noteunter4Column() As DataColumn
         Get
            Return Me.columnnoteunter4
         End Get
      End Property
      Friend ReadOnly Property PasswortColumn() As DataColumn
         Get
            Return Me.columnPasswort
         End Get
      End Property
      Friend ReadOnly Property PHNColumn() As DataColumn
         Get
            Return Me.columnPHN
         End Get
      End Property
      Friend ReadOnly Property RegistrierNummerColumn() As DataColumn
         Get
            Return Me.columnRegistrierNummer
         End Get
      End Property

      ''' <summary>
      ''' Casts the untyped row at the position to the typed row; the cast works because
      ''' NewRowFromBuilder makes the table create only RozpoznawczaRow instances, and an index
      ''' outside 0 to Count-1 fails inside the Rows collection.
      ''' </summary>
      Public Default ReadOnly Property Item(ByVal index As Integer) As RozpoznawczaRow
         Get
            Return CType(Me.Rows(index), RozpoznawczaRow)
         End Get
      End Property

      ''' <summary>
      ''' Adds a row made earlier by NewRozpoznawczaRow; Rows.Add checks the primary key, so a
      ''' Benutzer/Bundesland pair already in the table, or either key left DBNull, makes the add
      ''' fail and leaves the row detached.
      ''' </summary>
      Public Sub AddRozpoznawczaRow(ByVal row As RozpoznawczaRow)
         Me.Rows.Add(row)
      End Sub

      ''' <summary>
      ''' Builds, fills and adds a row in one call; the values must be in the same order as the
      ''' columns InitClass adds, because ItemArray is positional.
      ''' </summary>
      Public Function AddRozpoznawczaRow(ByVal Anrede As String, ByVal Benutzer As String, ByVal Besitzeremailadresse As String, ByVal Besitzergeburtstag As Date, ByVal Besitzername As String, ByVal Besitzervorname As String, ByVal Bundesland As String, ByVal Dateiname As String, ByVal Gebdatanzeigen As Boolean, ByVal KundenNummer As String, ByVal letztesreorg As Date, ByVal mitSamstag As Boolean, ByVal Nachschreibenanzeigen As Boolean, ByVal noteunter4 As Single, ByVal Passwort As String, ByVal PHN As String, ByVal RegistrierNummer As String) As RozpoznawczaRow
         Dim rowRozpoznawczaRow As RozpoznawczaRow = CType(Me.NewRow, RozpoznawczaRow)
         ' Position 0 is Anrede, 1 Benutzer, 6 Bundesland, 13 noteunter4 and 16 RegistrierNummer,
         ' 17 values in all; moving a column in InitClass without moving its argument here stores
         ' values in the wrong columns or fails the type conversion.
         rowRozpoznawczaRow.ItemArray = New Object() {Anrede, Benutzer, Besitzeremailadresse, Besitzergeburtstag, Besitzername, Besitzervorname, Bundesland, Dateiname, Gebdatanzeigen, KundenNummer, letztesreorg, mitSamstag, Nachschreibenanzeigen, noteunter4, Passwort, PHN, RegistrierNummer}
         ' Constraint checks happen here, not at ItemArray assignment: adding ("x","A") after an
         ' existing ("x","A") key is rejected, while ("x","B") is accepted.
         Me.Rows.Add(rowRozpoznawczaRow)
         Return rowRozpoznawczaRow
      End Function

      ''' <summary>
      ''' Looks the row up through the primary key set up in InitClass; the key values must be given
      ''' Benutzer first, then Bundesland, to match the key column order, and Nothing is returned
      ''' when no row matches.
      ''' </summary>
      Public Function FindByBenutzerBundesland(ByVal Benutzer As String, ByVal Bundesland As String) As RozpoznawczaRow
         Return CType(Me.Rows.Find(New Object() {Benutzer, Bundesland}), RozpoznawczaRow)
      End Function

      ''' <summary>
      ''' Enumerates the underlying Rows collection, so For Each over the table yields
      ''' RozpoznawczaRow objects typed as Object; changing Rows while enumerating invalidates the
      ''' enumerator.
      ''' </summary>
      Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
         Return Me.Rows.GetEnumerator
      End Function

      ''' <summary>
      ''' The base Clone copies the schema through CreateInstance, so the result is a
      ''' RozpoznawczaDataTable; its column fields must then be bound to the clone's own DataColumn
      ''' objects before any typed accessor is used.
      ''' </summary>
      Public Overrides Function Clone() As DataTable
         Dim cln As RozpoznawczaDataTable = CType(MyBase.Clone, RozpoznawczaDataTable)
         ' Without this call the clone's fields would not refer to its own columns, and every row
         ' property on rows of the clone would index with the wrong or an unset column.
         cln.InitVars()
         Return cln
      End Function

      ''' <summary>
      ''' Called by the base class whenever it needs a fresh table of the same kind, for example
      ''' during Clone, so copies keep the typed class instead of a plain DataTable.
      ''' </summary>
      Protected Overrides Function CreateInstance() As DataTable
         Return New RozpoznawczaDataTable
      End Function

      ''' <summary>
      ''' Looks each column up by name in the existing Columns collection; a name that is absent
      ''' leaves the field Nothing, which only shows up later when a row property using it is read
      ''' or written.
      ''' </summary>
      Friend Sub InitVars()
         Me.columnAnrede = Me.Columns("Anrede")
         Me.columnBenutzer = Me.Columns("Benutzer")
         Me.columnBesitzeremailadresse = Me.Columns("Besitzeremailadresse")
         Me.columnBesitzergeburtstag = Me.Columns("Besitzergeburtstag")
         Me.columnBesitzername = Me.Columns("Besitzername")
         Me.columnBesitzervorname = Me.Columns("Besitzervorname")
         Me.columnBundesland = Me.Columns("Bundesland")
         Me.columnDateiname = Me.Columns("Dateiname")
         Me.columnGebdatanzeigen = Me.Columns("Gebdatanzeigen")
         Me.columnKundenNummer = Me.Columns("KundenNummer")
         Me.columnletztesreorg = Me.Columns("letztesreorg")
         Me.columnmitSamstag = Me.Columns("mitSamstag")
         ' These two lookups leave out the Me qualifier but resolve to the same Columns collection
         ' of this table as the others.
         Me.columnNachschreibenanzeigen = Columns("Nachschreibenanzeigen")
         Me.columnnoteunter4 = Columns("noteunter4")
         Me.columnPasswort = Me.Columns("Passwort")
         Me.columnPHN = Me.Columns("PHN")
         Me.columnRegistrierNummer = Me.Columns("RegistrierNummer")
      End Sub

      ''' <summary>
      ''' The order of the Columns.Add calls fixes the column ordinals that AddRozpoznawczaRow's
      ''' ItemArray relies on; MappingType.Element makes each column an XML child element when the
      ''' DataSet is written or read as XML.
      ''' </summary>
      Private Sub InitClass()
         Me.columnAnrede = New DataColumn("Anrede", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnAnrede)
         Me.columnBenutzer = New DataColumn("Benutzer", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnBenutzer)
         Me.columnBesitzeremailadresse = New DataColumn("Besitzeremailadresse", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnBesitzeremailadresse)
         Me.columnBesitzergeburtstag = New DataColumn("Besitzergeburtstag", GetType(Date), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnBesitzergeburtstag)
         Me.columnBesitzername = New DataColumn("Besitzername", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnBesitzername)
         Me.columnBesitzervorname = New DataColumn("Besitzervorname", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnBesitzervorname)
         Me.columnBundesland = New DataColumn("Bundesland", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnBundesland)
         Me.columnDateiname = New DataColumn("Dateiname", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnDateiname)
         Me.columnGebdatanzeigen = New DataColumn("Gebdatanzeigen", GetType(Boolean), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnGebdatanzeigen)
         Me.columnKundenNummer = New DataColumn("KundenNummer", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnKundenNummer)
         Me.columnletztesreorg = New DataColumn("letztesreorg", GetType(Date), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnletztesreorg)
         Me.columnmitSamstag = New DataColumn("mitSamstag", GetType(Boolean), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnmitSamstag)
         columnNachschreibenanzeigen = New DataColumn("Nachschreibenanzeigen", GetType(Boolean), Nothing, _
MappingType.Element)
         MyBase.Columns.Add(columnNachschreibenanzeigen)
         columnnoteunter4 = New DataColumn("noteunter4", GetType(Single), Nothing, MappingType.Element)
         MyBase.Columns.Add(columnnoteunter4)
         Me.columnPasswort = New DataColumn("Passwort", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnPasswort)
         Me.columnPHN = New DataColumn("PHN", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnPHN)
         Me.columnRegistrierNummer = New DataColumn("RegistrierNummer", GetType(String), Nothing, MappingType.Element)
         Me.Columns.Add(Me.columnRegistrierNummer)
         ' The last argument True makes this unique constraint the table's primary key, which
         ' Rows.Find in FindByBenutzerBundesland requires and which rejects duplicate
         ' Benutzer/Bundesland pairs.
         Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnBenutzer, Me.columnBundesland}, True))
         ' Both key columns reject DBNull, so a row must have Benutzer and Bundesland set before
         ' it can be added to Rows.
         Me.columnBenutzer.AllowDBNull = False
         Me.columnBundesland.AllowDBNull = False
      End Sub

      ''' <summary>
      ''' Returns a detached row that already carries the schema; it takes part in lookups and
      ''' constraints only after AddRozpoznawczaRow(row) puts it in Rows.
      ''' </summary>
      Public Function NewRozpoznawczaRow() As RozpoznawczaRow
         Return CType(Me.NewRow, RozpoznawczaRow)
      End Function

      ''' <summary>
      ''' The base class calls this for every new row, including rows created by NewRow, by loading
      ''' and by cloning; returning the typed row here is what makes all the CType casts to
      ''' RozpoznawczaRow succeed.
      ''' </summary>
      Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
         Return New RozpoznawczaRow(builder)
      End Function

      ''' <summary>
      ''' Tells the base class which row type to use when it builds row arrays, so those arrays hold
      ''' RozpoznawczaRow elements.
      ''' </summary>
      Protected Overrides Function GetRowType() As System.Type
         Return GetType(RozpoznawczaRow)
      End Function

      ''' <summary>
      ''' The base call runs first, so handlers of the generic RowChanged event see the change
      ''' before handlers of the typed RozpoznawczaRowChanged event.
      ''' </summary>
      Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
         MyBase.OnRowChanged(e)
         RaiseEvent RozpoznawczaRowChanged(Me, New RozpoznawczaRowChangeEvent(CType(e.Row, RozpoznawczaRow), e.Action))
      End Sub

      ''' <summary>
      ''' Runs before the change is committed to the row; an exception thrown by a handler of either
      ''' the generic or the typed event propagates out of the change that triggered it.
      ''' </summary>
      Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
         MyBase.OnRowChanging(e)
         RaiseEvent RozpoznawczaRowChanging(Me, New RozpoznawczaRowChangeEvent(CType(e.Row, RozpoznawczaRow), e.Action))
      End Sub

      ''' <summary>
      ''' Fired after removal; the row passed on is already deleted or detached, so reading its
      ''' current column values through the typed properties can fail.
      ''' </summary>
      Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
         MyBase.OnRowDeleted(e)
         RaiseEvent RozpoznawczaRowDeleted(Me, New RozpoznawczaRowChangeEvent(CType(e.Row, RozpoznawczaRow), e.Action))
      End Sub

      ''' <summary>
      ''' Fired before deletion while the row still has its values, which is the last point at which
      ''' handlers can read them.
      ''' </summary>
      Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
         MyBase.OnRowDeleting(e)
         RaiseEvent RozpoznawczaRowDeleting(Me, New RozpoznawczaRowChangeEvent(CType(e.Row, RozpoznawczaRow), e.Action))
      End Sub

      ''' <summary>
      ''' Rows.Remove deletes and accepts at once, so the row leaves the table with no Deleted state
      ''' left behind for later change tracking, unlike calling Delete on the row.
      ''' </summary>
      Public Sub RemoveRozpoznawczaRow(ByVal row As RozpoznawczaRow)
         Me.Rows.Remove(row)
      End Sub

  End Class

   ''' <summary>
   ''' DebuggerStepThrough makes the debugger step over these accessors instead of into them.
   ''' </summary>
   <System.Diagnostics.DebuggerStepThrough()> _
   Public Class RozpoznawczaRow
      Inherits DataRow

      ''' <summary>
      ''' Typed reference to the owning table, cached once so every property can reach the column
      ''' objects without casting Me.Table each time.
      ''' </summary>
      Private tableRozpoznawcza As RozpoznawczaDataTable

      ''' <summary>
      ''' Only the table creates rows, through NewRowFromBuilder, so Me.Table is always a
      ''' RozpoznawczaDataTable and the cast cannot fail.
      ''' </summary>
      Friend Sub New(ByVal rb As DataRowBuilder)
         MyBase.New(rb)
         Me.tableRozpoznawcza = CType(Me.Table, RozpoznawczaDataTable)
      End Sub

      ''' <summary>
      ''' Getters of nullable columns share one pattern: CType on a DBNull value raises
      ''' InvalidCastException, which is wrapped in StrongTypingException; callers can check
      ''' IsAnredeNull first to avoid the exception.
      ''' </summary>
      Public Property Anrede() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.AnredeColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.AnredeColumn) = Value
         End Set
      End Property
      ''' <summary>
      ''' No Try here, because Benutzer is a key column that rejects DBNull once the row is in the
      ''' table; on a detached row not yet given a value, the cast exception reaches the caller
      ''' unwrapped.
      ''' </summary>
      Public Property Benutzer() As String
         Get
            Return CType(Me(Me.tableRozpoznawcza.BenutzerColumn), String)
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.BenutzerColumn) = Value
         End Set
      End Property
      Public Property Besitzeremailadresse() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.BesitzeremailadresseColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.BesitzeremailadresseColumn) = value
         End Set
      End Property
      ''' <summary>
      ''' Date is a value type, so a DBNull birth date cannot be returned as Nothing and goes
      ''' through the StrongTypingException path; IsBesitzergeburtstagNull tells the caller whether
      ''' a real value is stored.
      ''' </summary>
      Public Property Besitzergeburtstag() As Date
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.BesitzergeburtstagColumn), Date)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As Date)
            Me(Me.tableRozpoznawcza.BesitzergeburtstagColumn) = value
         End Set
      End Property
      Public Property Besitzername() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.BesitzernameColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.BesitzernameColumn) = Value
         End Set
      End Property
      Public Property Besitzervorname() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.BesitzervornameColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.BesitzervornameColumn) = value
         End Set
      End Property
      ''' <summary>
      ''' Like Benutzer, Bundesland is part of the primary key, so setting it on a row in the table
      ''' is checked against the other rows and fails if the pair already exists.
      ''' </summary>
      Public Property Bundesland() As String
         Get
            Return CType(Me(Me.tableRozpoznawcza.BundeslandColumn), String)
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.BundeslandColumn) = Value
         End Set
      End Property
      Public Property Dateiname() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.DateinameColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.DateinameColumn) = Value
         End Set
      End Property
      Public Property Gebdatanzeigen() As Boolean
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.GebdatanzeigenColumn), Boolean)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As Boolean)
            Me(Me.tableRozpoznawcza.GebdatanzeigenColumn) = Value
         End Set
      End Property
      Public Property KundenNummer() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.KundenNummerColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.KundenNummerColumn) = value
         End Set
      End Property
      ''' <summary>
      ''' Setting this or any other column on a row in the table raises the OnRowChanging and
      ''' OnRowChanged overrides above, which pass the change on as typed events.
      ''' </summary>
      Public Property letztesreorg() As Date
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.letztesreorgColumn), Date)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As Date)
            Me(Me.tableRozpoznawcza.letztesreorgColumn) = Value
         End Set
      End Property
      Public Property mitSamstag() As Boolean
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.mitSamstagColumn), Boolean)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As Boolean)
            Me(Me.tableRozpoznawcza.mitSamstagColumn) = Value
         End Set
      End Property
      Public Property Nachschreibenanzeigen() As Boolean
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.NachschreibenanzeigenColumn), Boolean)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As Boolean)
            Me(Me.tableRozpoznawcza.NachschreibenanzeigenColumn) = Value
         End Set
      End Property
      ''' <summary>
      ''' Stored as Single because InitClass creates the column with that type; CType converts the
      ''' boxed Single back without rounding.
      ''' </summary>
      Public Property noteunter4() As Single
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.noteunter4Column), Single)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As Single)
            Me(Me.tableRozpoznawcza.noteunter4Column) = Value
         End Set
      End Property
      Public Property Passwort() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.PasswortColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.PasswortColumn) = value
         End Set
      End Property
      Public Property PHN() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.PHNColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.PHNColumn) = value
         End Set
      End Property
      Public Property RegistrierNummer() As String
         Get
            Try
               Return CType(Me(Me.tableRozpoznawcza.RegistrierNummerColumn), String)
            Catch e As InvalidCastException
               Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
            End Try
         End Get
         Set(ByVal Value As String)
            Me(Me.tableRozpoznawcza.RegistrierNummerColumn) = value
         End Set
      End Property

      ''' <summary>
      ''' The Is...Null functions use DataRow.IsNull on the cached column and are the checked way to
      ''' test a nullable column before reading its typed property.
      ''' </summary>
      Public Function IsAnredeNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.AnredeColumn)
        End Function

      ''' <summary>
      ''' Writes DBNull into the column; after this the Anrede getter throws StrongTypingException
      ''' until a new value is set, and the write raises the row-change events like any other
      ''' assignment.
      ''' </summary>
      Public Sub SetAnredeNull()
         Me(Me.tableRozpoznawcza.AnredeColumn) = System.Convert.DBNull
      End Sub

      Public Function IsBesitzeremailadresseNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.BesitzeremailadresseColumn)
        End Function

      Public Sub SetBesitzeremailadresseNull()
         Me(Me.tableRozpoznawcza.BesitzeremailadresseColumn) = System.Convert.DBNull
      End Sub

      Public Function IsBesitzergeburtstagNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.BesitzergeburtstagColumn)
        End Function

      Public Sub SetBesitzergeburtstagNull()
         Me(Me.tableRozpoznawcza.BesitzergeburtstagColumn) = System.Convert.DBNull
      End Sub

       Public Function IsBesitzernameNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.BesitzernameColumn)
       End Function

       Public Sub SetBesitzernameNull()
            Me(Me.tableRozpoznawcza.BesitzernameColumn) = System.Convert.DBNull
       End Sub

        Public Function IsBesitzervornameNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.BesitzervornameColumn)
        End Function

        Public Sub SetBesitzervornameNull()
            Me(Me.tableRozpoznawcza.BesitzervornameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsDateinameNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.DateinameColumn)
        End Function

        Public Sub SetDateinameNull()
            Me(Me.tableRozpoznawcza.DateinameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsGebdatanzeigenNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.GebdatanzeigenColumn)
        End Function

        Public Sub SetGebdatanzeigenNull()
            Me(Me.tableRozpoznawcza.GebdatanzeigenColumn) = System.Convert.DBNull
        End Sub

       Public Function IsKundenNummerNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.KundenNummerColumn)
       End Function

       Public Sub SetKundenNummerNull()
            Me(Me.tableRozpoznawcza.KundenNummerColumn) = System.Convert.DBNull
       End Sub

       Public Function IsletztesreorgNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.letztesreorgColumn)
       End Function

       Public Sub SetletztesreorgNull()
            Me(Me.tableRozpoznawcza.letztesreorgColumn) = System.Convert.DBNull
       End Sub

        Public Function IsmitSamstagNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.mitSamstagColumn)
        End Function

        Public Sub SetmitSamstagNull()
            Me(Me.tableRozpoznawcza.mitSamstagColumn) = System.Convert.DBNull
        End Sub

        Public Function IsNachschreibenanzeigenNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.NachschreibenanzeigenColumn)
        End Function

        Public Sub SetNachschreibenanzeigenNull()
            Me(Me.tableRozpoznawcza.NachschreibenanzeigenColumn) = System.Convert.DBNull
        End Sub

        Public Function Isnoteunter4Null() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.noteunter4Column)
        End Function

        Public Sub Setnoteunter4Null()
            Me(Me.tableRozpoznawcza.noteunter4Column) = System.Convert.DBNull
        End Sub

        Public Function IsPasswortNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.PasswortColumn)
        End Function

        Public Sub SetPasswortNull()
            Me(Me.tableRozpoznawcza.PasswortColumn) = System.Convert.DBNull
        End Sub

        Public Function IsPHNNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.PHNColumn)
        End Function

        Public Sub SetPHNNull()
            Me(Me.tableRozpoznawcza.PHNColumn) = System.Convert.DBNull
        End Sub

        Public Function IsRegistrierNummerNull() As Boolean
            Return Me.IsNull(Me.tableRozpoznawcza.RegistrierNummerColumn)
        End Function

        Public Sub SetRegistrierNummerNull()
            Me(Me.tableRozpoznawcza.RegistrierNummerColumn) = System.Convert.DBNull
        End Sub
   End Class

   ''' <summary>
   ''' Immutable event data passed to the typed row events: the row affected and the DataRowAction
   ''' the base event reported, such as Add, Change or Delete.
   ''' </summary>
   <System.Diagnostics.DebuggerStepThrough()> _
   Public Class RozpoznawczaRowChangeEvent
      Inherits EventArgs

      Private eventRow As RozpoznawczaRow
      Private eventAction As DataRowAction

      ''' <summary>
      ''' Both values are taken as given; the table builds this object from the base event
      ''' arguments, so Row is the same object as the row the base event refers to.
      ''' </summary>
      Public Sub New(ByVal row As RozpoznawczaRow, ByVal action As DataRowAction)
         MyBase.New()
         Me.eventRow = row
         Me.eventAction = action
      End Sub

      Public ReadOnly Property Row() As RozpoznawczaRow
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
 Partial Public Class SchuelerDataTable
      Inherits DataTable
      Implements System.Collections.IEnumerable

      ''' <summary>
      ''' Column fields for the Schueler table; the row class accesses them through the Friend
      ''' properties further down.
      ''' </summary>
      Private columnGebdat As DataColumn
      Private columnName As DataColumn
      Private columnVorname As DataColumn
      Private columnschuelernummer As DataColumn
            Private columnNameErzBerech As DataColumn
            Private columnNameErzBerech2 As DataColumn


            ''' <summary>
            ''' Typed counterparts of the DataTable row events, declared for the Schueler table in
            ''' the same way as for RozpoznawczaDataTable.
            ''' </summary>
            Public Event SchuelerRowDeleting As SchuelerRowChangeEventHandler

            Public Event SchuelerRowChanged As SchuelerRowChangeEventHandler

            Public Event SchuelerRowDeleted As SchuelerRowChangeEventHandler

            Public Event SchuelerRowChanging As SchuelerRowChangeEventHandler

            ''' <summary>
            ''' Names the table "Schueler" and builds its schema at once through InitClass, so the
            ''' column fields are set before any row is created.
            ''' </summary>
            Friend Sub New()
                MyBase.New("Schueler")
                Me.InitClass()
            End Sub

   ''' <summary>
   ''' Copies table-level settings from an existing table; the table must belong to a DataSet,
   ''' because each comparison reads table.DataSet.
   ''' </summary>
   Friend Sub New(ByVal table As DataTable)
        MyBase.New(table.TableName)
        ' Case sensitivity, locale and namespace are copied only where the source table differs
        ' from its DataSet, so values the table would otherwise take from its DataSet are left
        ' alone.
        If table.CaseSensitive <> table.DataSet.CaseSensitive Then
            Me.CaseSensitive = table.CaseSensitive
        End If
        ' Locales are compared by their ToString culture names, so two distinct CultureInfo
        ' objects for the same culture count as equal.
        If table.Locale.ToString <> table.DataSet.Locale.ToString Then
            Me.Locale = table.Locale
        End If
        If table.Namespace <> table.DataSet.Namespace Then
            Me.Namespace = table.Namespace
        End If
        ' Prefix, capacity and display expression are copied whatever their value; columns and
        ' rows are not copied by this constructor.
        Me.Prefix = table.Prefix
        Me.MinimumCapacity = table.MinimumCapacity
        Me.DisplayExpression = table.DisplayExpression
   End Sub

        ''' <summary>
        ''' Browsable(False) hides Count from designer property grids; the value is the live size of
        ''' Rows, deleted-but-unaccepted rows included.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Friend column accessors for the Schueler table, matching those of RozpoznawczaDataTable,
        ''' so rows can index by column object.
        ''' </summary>
        Friend ReadOnly Property GebdatColumn() As DataColumn
            Get
                Return Me.columnGebdat
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        Friend ReadOnly Property VornameColumn() As DataColumn
            Get
                Return Me.columnVorname
            End Get
        End Property
        Friend ReadOnly Property schuelernummerColumn() As DataColumn
            Get
                Return Me.columnschuelernummer
            End Get
        End Property

    End Class
End Class
