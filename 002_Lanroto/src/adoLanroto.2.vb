' Provides strongly typed access to a DataSet: a row type for the SchuelerDaten table, an
' event-argument type for its row changes, and a Stunden table type with cached columns, a typed
' indexer, add and find helpers. Every row property reads or writes through the DataRow indexer,
' keyed by a DataColumn object that the owning table exposes, so those column references must be
' bound before any accessor runs. String getters turn a DBNull read into a StrongTypingException,
' so callers test the matching IsXxxNull first. Clone, CreateInstance and InitVars work together
' so that copies stay StundenDataTable with column fields pointing at their own columns.
Partial Public Class adoLanroto
    Inherits DataSet

    Partial Public Class SchuelerDatenRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table whose column properties key every accessor below; if it is Nothing, each
        ''' property and null helper fails with a NullReferenceException before touching the row.
        ''' </summary>
        Private tableSchuelerDaten As SchuelerDatenDataTable

        ''' <summary>
        ''' Each string property follows one pattern: the getter casts the stored object with CType,
        ''' and a DBNull value makes that cast raise InvalidCastException, which is rethrown as
        ''' StrongTypingException with the original as inner exception; the setter writes straight
        ''' into the row, so column constraints and change events apply as for any DataRow
        ''' assignment.
        ''' </summary>
        Public Property _e_mail() As String
            Get
                ' The Try only wraps the cast, so a missing column object surfaces as its own
                ' exception rather than StrongTypingException.
                Try
                    Return CType(Me(Me.tableSchuelerDaten._e_mailColumn), String)
                Catch e As InvalidCastException
                    ' The German message says the value cannot be determined because it is DBNull;
                    ' callers that must handle empty fields should check Is_e_mailNull instead of
                    ' catching this.
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                ' Writing a value replaces any DBNull; to clear the field again use
                ' Set_e_mailNull, which stores Convert.DBNull.
                Me(Me.tableSchuelerDaten._e_mailColumn) = Value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.FaxColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.FaxColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull-to-StrongTypingException pattern; a row whose geborenin is DBNull throws on
        ''' read, for example right after NewRow when no value has been set.
        ''' </summary>
        Public Property geborenin() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.geboreninColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.geboreninColumn) = Value
            End Set
        End Property

        Public Property Handy() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.HandyColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.HandyColumn) = Value
            End Set
        End Property

        Public Property m_w() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.m_wColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.m_wColumn) = Value
            End Set
        End Property

        Public Property PLZ() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.PLZColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.PLZColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The ErzBerech and ErzBerech2 properties are independent columns; setting one never fills
        ''' the other, and each has its own Is/Set null pair below.
        ''' </summary>
        Public Property PLZErzBerech() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.PLZErzBerechColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.PLZErzBerechColumn) = Value
            End Set
        End Property

        Public Property PLZErzBerech2() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.PLZErzBerech2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.PLZErzBerech2Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the string properties, this getter has no Try block, so a DBNull or non-numeric
        ''' value surfaces directly as InvalidCastException from CType.
        ''' </summary>
        Public Property schuelernummer() As Integer
            Get
                ' CType to Integer converts compatible numeric storage, e.g. a stored Int16 value
                ' 42 returns 42; DBNull cannot convert and throws.
                Return CType(Me(Me.tableSchuelerDaten.schuelernummerColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableSchuelerDaten.schuelernummerColumn) = Value
            End Set
        End Property

        Public Property Strasse() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.StrasseColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.StrasseColumn) = Value
            End Set
        End Property

        Public Property StrasseErzBerech() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.StrasseErzBerechColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.StrasseErzBerechColumn) = Value
            End Set
        End Property

        Public Property StrasseErzBerech2() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.StrasseErzBerech2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.StrasseErzBerech2Column) = Value
            End Set
        End Property

        Public Property Telefon() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.TelefonColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.TelefonColumn) = Value
            End Set
        End Property

        Public Property TelefonErzBerech() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.TelefonErzBerechColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.TelefonErzBerechColumn) = Value
            End Set
        End Property

        Public Property TelefonErzBerech2() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.TelefonErzBerech2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.TelefonErzBerech2Column) = Value
            End Set
        End Property

        Public Property VornameErzBerech() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.VornameErzBerechColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.VornameErzBerechColumn) = Value
            End Set
        End Property

        Public Property VornameErzBerech2() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.VornameErzBerech2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.VornameErzBerech2Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as the other string columns: read Wohnort only after IsWohnortNull returns
        ''' False.
        ''' </summary>
        Public Property Wohnort() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.WohnortColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.WohnortColumn) = Value
            End Set
        End Property

        Public Property WohnortErzBerech() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.WohnortErzBerechColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.WohnortErzBerechColumn) = Value
            End Set
        End Property

        Public Property WohnortErzBerech2() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.WohnortErzBerech2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.WohnortErzBerech2Column) = Value
            End Set
        End Property

        ''' <summary>
        ''' Last typed property; follows the same DBNull handling, so an empty remark must be tested
        ''' with IsBemerkungNull before reading.
        ''' </summary>
        Public Property Bemerkung() As String
            Get
                Try
                    Return CType(Me(Me.tableSchuelerDaten.BemerkungColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Der Wert kann nicht ermittelt werden, da er DBNull ist.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSchuelerDaten.BemerkungColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The Is/Set null pairs all follow one pattern: the test uses DataRow.IsNull on the column
        ''' object, and the setter assigns Convert.DBNull through the indexer, which raises the
        ''' usual column-change events and fails if the column disallows DBNull.
        ''' </summary>
        Public Function IsAnredeErzBerechNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.AnredeErzBerechColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull so that a later IsAnredeErzBerechNull returns True; there is no typed
        ''' property for this column among the members here, so it is only reachable through these
        ''' helpers or the raw indexer.
        ''' </summary>
        Public Sub SetAnredeErzBerechNull()
            Me(Me.tableSchuelerDaten.AnredeErzBerechColumn) = Convert.DBNull
        End Sub

        Public Function IsAnredeErzBerech2Null() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.AnredeErzBerech2Column)
        End Function

        Public Sub SetAnredeErzBerech2Null()
            Me(Me.tableSchuelerDaten.AnredeErzBerech2Column) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' IsNull reports True only for DBNull; an empty string counts as a value and reads back
        ''' without an exception.
        ''' </summary>
        Public Function Is_e_mailNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten._e_mailColumn)
        End Function

        Public Sub Set_e_mailNull()
            Me(Me.tableSchuelerDaten._e_mailColumn) = Convert.DBNull
        End Sub

        Public Function IsFaxNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.FaxColumn)
        End Function

        Public Sub SetFaxNull()
            Me(Me.tableSchuelerDaten.FaxColumn) = Convert.DBNull
        End Sub

        Public Function IsgeboreninNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.geboreninColumn)
        End Function

        Public Sub SetgeboreninNull()
            Me(Me.tableSchuelerDaten.geboreninColumn) = Convert.DBNull
        End Sub

        Public Function IsHandyNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.HandyColumn)
        End Function

        Public Sub SetHandyNull()
            Me(Me.tableSchuelerDaten.HandyColumn) = Convert.DBNull
        End Sub

        Public Function Ism_wNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.m_wColumn)
        End Function

        Public Sub Setm_wNull()
            Me(Me.tableSchuelerDaten.m_wColumn) = Convert.DBNull
        End Sub

        Public Function IsPLZNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.PLZColumn)
        End Function

        Public Sub SetPLZNull()
            Me(Me.tableSchuelerDaten.PLZColumn) = Convert.DBNull
        End Sub

        Public Function IsPLZErzBerechNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.PLZErzBerechColumn)
        End Function

        Public Sub SetPLZErzBerechNull()
            Me(Me.tableSchuelerDaten.PLZErzBerechColumn) = Convert.DBNull
        End Sub

        Public Function IsPLZErzBerech2Null() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.PLZErzBerech2Column)
        End Function

        Public Sub SetPLZErzBerech2Null()
            Me(Me.tableSchuelerDaten.PLZErzBerech2Column) = Convert.DBNull
        End Sub

        Public Function IsStrasseNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.StrasseColumn)
        End Function

        Public Sub SetStrasseNull()
            Me(Me.tableSchuelerDaten.StrasseColumn) = Convert.DBNull
        End Sub

        Public Function IsStrasseErzBerechNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.StrasseErzBerechColumn)
        End Function

        Public Sub SetStrasseErzBerechNull()
            Me(Me.tableSchuelerDaten.StrasseErzBerechColumn) = Convert.DBNull
        End Sub

        Public Function IsStrasseErzBerech2Null() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.StrasseErzBerech2Column)
        End Function

        Public Sub SetStrasseErzBerech2Null()
            Me(Me.tableSchuelerDaten.StrasseErzBerech2Column) = Convert.DBNull
        End Sub

        Public Function IsTelefonNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.TelefonColumn)
        End Function

        Public Sub SetTelefonNull()
            Me(Me.tableSchuelerDaten.TelefonColumn) = Convert.DBNull
        End Sub

        Public Function IsTelefonErzBerechNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.TelefonErzBerechColumn)
        End Function

        Public Sub SetTelefonErzBerechNull()
            Me(Me.tableSchuelerDaten.TelefonErzBerechColumn) = Convert.DBNull
        End Sub

        Public Function IsTelefonErzBerech2Null() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.TelefonErzBerech2Column)
        End Function

        Public Sub SetTelefonErzBerech2Null()
            Me(Me.tableSchuelerDaten.TelefonErzBerech2Column) = Convert.DBNull
        End Sub

        Public Function IsVornameErzBerechNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.VornameErzBerechColumn)
        End Function

        Public Sub SetVornameErzBerechNull()
            Me(Me.tableSchuelerDaten.VornameErzBerechColumn) = Convert.DBNull
        End Sub

        Public Function IsVornameErzBerech2Null() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.VornameErzBerech2Column)
        End Function

        Public Sub SetVornameErzBerech2Null()
            Me(Me.tableSchuelerDaten.VornameErzBerech2Column) = Convert.DBNull
        End Sub

        Public Function IsWohnortNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.WohnortColumn)
        End Function

        Public Sub SetWohnortNull()
            Me(Me.tableSchuelerDaten.WohnortColumn) = Convert.DBNull
        End Sub

        Public Function IsWohnortErzBerechNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.WohnortErzBerechColumn)
        End Function

        Public Sub SetWohnortErzBerechNull()
            Me(Me.tableSchuelerDaten.WohnortErzBerechColumn) = Convert.DBNull
        End Sub

        Public Function IsWohnortErzBerech2Null() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.WohnortErzBerech2Column)
        End Function

        Public Sub SetWohnortErzBerech2Null()
            Me(Me.tableSchuelerDaten.WohnortErzBerech2Column) = Convert.DBNull
        End Sub

        Public Function IsBemerkungNull() As Boolean
            Return Me.IsNull(Me.tableSchuelerDaten.BemerkungColumn)
        End Function

        Public Sub SetBemerkungNull()
            Me(Me.tableSchuelerDaten.BemerkungColumn) = Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' DebuggerStepThrough keeps the debugger from stepping into these trivial members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SchuelerDatenRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Row and action are fixed at construction and exposed read-only, so a handler sees
        ''' exactly what the raiser passed.
        ''' </summary>
        Private eventRow As SchuelerDatenRow

        Private eventAction As DataRowAction

        ''' <summary>
        ''' Packs the changed row with the DataRowAction (e.g. Add, Change, Delete) so handlers can
        ''' branch on the kind of change.
        ''' </summary>
        Public Sub New(ByVal row As SchuelerDatenRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SchuelerDatenRow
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
    Partial Public Class StundenDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The four events pair a before/after notification for changes and for deletions; each
        ''' uses StundenRowChangeEventHandler, so handlers receive the typed row rather than a plain
        ''' DataRow.
        ''' </summary>
        Public Event StundenRowDeleted As StundenRowChangeEventHandler

        Public Event StundenRowChanging As StundenRowChangeEventHandler

        Public Event StundenRowChanged As StundenRowChangeEventHandler

        Public Event StundenRowDeleting As StundenRowChangeEventHandler

        ''' <summary>
        ''' Cached column references filled by InitVars; they stay Nothing until InitVars runs on a
        ''' table whose Columns collection contains the matching names.
        ''' </summary>
        Private columnAufsichtsbereich As DataColumn

        Private columnBemerkung As DataColumn

        Private columnDatum As DataColumn

        Private columnDurchgefuehrt As DataColumn

        Private columnFach As DataColumn

        Private columnFarbe As DataColumn

        Private columnKlasse As DataColumn

        Private columnNotiz As DataColumn

        Private columnPlan As DataColumn

        Private columnRaum As DataColumn

        Private columnStunde As DataColumn

        Private columnVorhaben As DataColumn

        Private columnWoche As DataColumn

        ''' <summary>
        ''' Creates the table named Stunden and builds its structure through InitClass before
        ''' returning.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Stunden")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing table; table.DataSet must not be Nothing,
        ''' because CaseSensitive, Locale and Namespace are each compared against it.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' The setting is copied only when it differs from the DataSet's, leaving the value to
            ' follow the DataSet otherwise.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names, e.g. de-DE versus en-US differ and
            ' trigger the copy.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix, MinimumCapacity and DisplayExpression are copied unconditionally; no columns
            ' or rows are copied and the cached column fields are not bound here.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Browsable(False) hides this from designer property grids; the value is simply
        ''' Rows.Count, so 0 for an empty table.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Friend column accessors return the cached fields; they return Nothing if InitVars has
        ''' not bound them.
        ''' </summary>
        Friend ReadOnly Property AufsichtsbereichColumn() As DataColumn
            Get
                Return Me.columnAufsichtsbereich
            End Get
        End Property

        Friend ReadOnly Property BemerkungColumn() As DataColumn
            Get
                Return Me.columnBemerkung
            End Get
        End Property

        Friend ReadOnly Property DatumColumn() As DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        Friend ReadOnly Property DurchgefuehrtColumn() As DataColumn
            Get
                Return Me.columnDurchgefuehrt
            End Get
        End Property

        Friend ReadOnly Property FachColumn() As DataColumn
            Get
                Return Me.columnFach
            End Get
        End Property

        Friend ReadOnly Property FarbeColumn() As DataColumn
            Get
                Return Me.columnFarbe
            End Get
        End Property

        Friend ReadOnly Property KlasseColumn() As DataColumn
            Get
                Return Me.columnKlasse
            End Get
        End Property

        Friend ReadOnly Property NotizColumn() As DataColumn
            Get
                Return Me.columnNotiz
            End Get
        End Property

        Friend ReadOnly Property PlanColumn() As DataColumn
            Get
                Return Me.columnPlan
            End Get
        End Property

        Friend ReadOnly Property RaumColumn() As DataColumn
            Get
                Return Me.columnRaum
            End Get
        End Property

        Friend ReadOnly Property StundeColumn() As DataColumn
            Get
                Return Me.columnStunde
            End Get
        End Property

        Friend ReadOnly Property VorhabenColumn() As DataColumn
            Get
                Return Me.columnVorhaben
            End Get
        End Property

        Friend ReadOnly Property WocheColumn() As DataColumn
            Get
                Return Me.columnWoche
            End Get
        End Property

        ''' <summary>
        ''' The cast fails with InvalidCastException if the row at that index is not a StundenRow,
        ''' and Rows raises IndexOutOfRangeException for an index outside 0 to Count minus 1.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As StundenRow
            Get
                Return CType(Me.Rows(index), StundenRow)
            End Get
        End Property

        ''' <summary>
        ''' Adds an already created row; it must come from this table's NewRow, since
        ''' DataRowCollection rejects rows that belong to another table.
        ''' </summary>
        Public Sub AddStundenRow(ByVal row As StundenRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds and adds a row in one call; the parameter order must match the table's column
        ''' order, because the values are assigned positionally via ItemArray.
        ''' </summary>
        Public Function AddStundenRow(ByVal Aufsichtsbereich As String, ByVal Bemerkung As String, ByVal Datum As Date, ByVal Durchgefuehrt As String, ByVal Fach As String, ByVal Farbe As Integer, ByVal Klasse As String, ByVal Notiz As Boolean, ByVal Plan As String, ByVal Raum As String, ByVal Stunde As Byte, ByVal Vorhaben As String, ByVal Woche As String) As StundenRow
            Dim rowStundenRow As StundenRow = CType(Me.NewRow, StundenRow)
            ' The 13 values map to columns by position, e.g. Stunde 3 lands in the eleventh
            ' column; if the table's column order differs, values go into the wrong columns or
            ' fail type conversion.
            rowStundenRow.ItemArray = New Object() {Aufsichtsbereich, Bemerkung, Datum, Durchgefuehrt, Fach, Farbe, Klasse, Notiz, Plan, Raum, Stunde, Vorhaben, Woche}
            ' Adding can raise a ConstraintException if another row already has the same key
            ' values, for example the same Datum and Stunde when those form the primary key.
            Me.Rows.Add(rowStundenRow)
            Return rowStundenRow
        End Function

        ''' <summary>
        ''' Looks up a row by the composite key, returning Nothing when no row matches.
        ''' </summary>
        Public Function FindByDatumStunde(ByVal Datum As Date, ByVal Stunde As Byte) As StundenRow
            ' Rows.Find matches the key values in primary-key column order, so the table's primary
            ' key must be Datum then Stunde; without a primary key Find throws
            ' MissingPrimaryKeyException.
            Return CType(Me.Rows.Find(New Object() {Datum, Stunde}), StundenRow)
        End Function

        ''' <summary>
        ''' Enumerates Rows, so For Each over this table yields row objects; changing Rows during
        ''' the loop invalidates the enumerator.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Copies structure only; InitVars is needed afterwards because the clone's cached column
        ''' fields must point at the clone's own columns rather than at this table's.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone obtains its new instance from CreateInstance, which is why this CType
            ' succeeds.
            Dim cln As StundenDataTable = CType(MyBase.Clone, StundenDataTable)
            ' Rebinding by name makes the clone's column properties refer to columns in its own
            ' Columns collection.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Overridden so that DataTable.Clone and Copy create a StundenDataTable; with the base
        ''' behaviour the cast in Clone would fail.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New StundenDataTable
        End Function

        ''' <summary>
        ''' Binds each cached field by looking the column up by name; a name absent from Columns
        ''' leaves that field Nothing, so renaming a column requires changing the string here as
        ''' well.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAufsichtsbereich = MyBase.Columns("Aufsichtsbereich")
            Me.columnBemerkung = MyBase.Columns("Bemerkung")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnDurchgefuehrt = MyBase.Columns("Durchgefuehrt")
            Me.columnFach = MyBase.Columns("Fach")
            Me.columnFarbe = MyBase.Columns("Farbe")
            Me.columnKlasse = MyBase.Columns("Klasse")
            Me.columnNotiz = MyBase.Columns("Notiz")
            Me.columnPlan = MyBase.Columns("Plan")
            Me.columnRaum = MyBase.Columns("Raum")
            Me.columnStunde = MyBase.Columns("Stunde")
            Me.columnVorhaben = MyBase.Columns("Vorhaben")
            ' Run this after any operation that replaces the column set, such as cloning, so that
            ' the Friend column properties stay in step with Columns.
            Me.columnWoche = MyBase.Columns("Woche")
        End Sub
    End Class

End Class
