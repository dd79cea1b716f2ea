' Stand-in for System.Data.OleDb with the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which
' this machine does not have (Mono's System.Data.OleDb throws NotImplementedException). Built on
' System.Data.Common's Db* classes; the SQL goes as written to Mono.Data.Sqlite, and
' "Data Source=...\LanrotoNN.mdb" opens that file as an SQLite database. "?" parameters are bound
' by position, as OLE DB does. The Jet database password is accepted and not applied.

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Holds only eight members, with the same numbers as in System.Data.OleDb, whose OleDbType has
    ''' many more, such as BigInt, Decimal and DBTimeStamp.
    ''' </summary>
    Public Enum OleDbType
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        [Boolean] = 11
        UnsignedTinyInt = 17
        DBDate = 133
        VarWChar = 202
    End Enum

    Public NotInheritable Class OleDbConnection
        Inherits Common.DbConnection

        Private mConnectionString As String = ""
        Private mSqlite As Mono.Data.Sqlite.SqliteConnection

        Public Overrides Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                mConnectionString = If(value, "")
            End Set
        End Property

        ''' <summary>The Data Source of the connection string, as the file system spells it.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim builder As New Common.DbConnectionStringBuilder()
                builder.ConnectionString = mConnectionString
                If Not builder.ContainsKey("Data Source") Then Return ""
                Return DateiPfad(CStr(builder("Data Source")))
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Mono.Data.Sqlite.SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(mSqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Friend ReadOnly Property Sqlite As Mono.Data.Sqlite.SqliteConnection
            Get
                If mSqlite Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
                Return mSqlite
            End Get
        End Property

        ''' <summary>Like Jet, a missing file is an error and is not created.</summary>
        Public Overrides Sub Open()
            ' A missing file throws IO.FileNotFoundException here, while OleDbConnection.Open with
            ' the Jet provider reports a missing database as an OleDbException.
            If mSqlite IsNot Nothing Then Throw New InvalidOperationException("Die Verbindung ist bereits geöffnet.")
            Dim datei As String = DataSource
            If Not IO.File.Exists(datei) Then Throw New IO.FileNotFoundException("Die Datei '" & datei & "' konnte nicht gefunden werden.", datei)
            Dim einstellung As New Common.DbConnectionStringBuilder()
            einstellung("Data Source") = datei
            einstellung("FailIfMissing") = "True"
            Dim verbindung As New Mono.Data.Sqlite.SqliteConnection(einstellung.ConnectionString)
            verbindung.Open()
            mSqlite = verbindung
        End Sub

        Public Overrides Sub Close()
            If mSqlite Is Nothing Then Return
            mSqlite.Dispose()
            mSqlite = Nothing
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' The isolation level is ignored and the result is Mono.Data.Sqlite's transaction, not an
        ''' OleDbTransaction as OleDbConnection.BeginTransaction gives.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As Common.DbTransaction
            Return Sqlite.BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Return New OleDbCommand() With {.Connection = Me}
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' The program writes Windows paths ("\") and may lower-case its own folder
        ''' (Verwaltung.PathExecutableVerzeichnisname); its managed file calls find such paths under
        ''' MONO_IOMAP=all, the native SQLite library does not. So each part of the path is looked up
        ''' in its folder, the exact spelling first, otherwise ignoring case, and a relative path is
        ''' taken from the current folder, as Jet takes it.
        ''' </summary>
        Private Shared Function DateiPfad(ByVal pfad As String) As String
            Dim voll As String = IO.Path.GetFullPath(pfad.Replace("\"c, "/"c))
            Dim ergebnis As String = "/"
            For Each teil As String In voll.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim gefunden As String = Nothing
                If IO.Directory.Exists(ergebnis) Then
                    For Each eintrag As String In IO.Directory.GetFileSystemEntries(ergebnis)
                        Dim name As String = IO.Path.GetFileName(eintrag)
                        If name = teil Then gefunden = name : Exit For
                        If gefunden Is Nothing AndAlso String.Equals(name, teil, StringComparison.OrdinalIgnoreCase) Then gefunden = name
                    Next
                End If
                ergebnis = IO.Path.Combine(ergebnis, If(gefunden, teil))
            Next
            Return ergebnis
        End Function
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits Common.DbCommand

        Private mConnection As OleDbConnection
        Private ReadOnly mParameters As New OleDbParameterCollection()

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' CommandType and CommandTimeout are never read when executing, so StoredProcedure or
        ''' TableDirect still send CommandText as plain SQL, unlike OleDbCommand.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        ''' <summary>Jet returns no rows from INSERT or UPDATE, so the adapter reads nothing back.</summary>
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As OleDbConnection)
                mConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As Common.DbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As Common.DbConnection)
                mConnection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        ''' <summary>
        ''' This transaction is stored but never passed to SQLite, so a command without one still
        ''' runs during a pending transaction, where OleDbCommand throws InvalidOperationException.
        ''' </summary>
        Protected Overrides Property DbTransaction As Common.DbTransaction

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As Common.DbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        ''' <summary>
        ''' Does nothing, while OleDbCommand.Cancel tries to stop the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New OleDbParameter()
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(SqliteBefehl().ExecuteReader())
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As Common.DbDataReader
            Return New OleDbDataReader(SqliteBefehl().ExecuteReader(behavior))
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using befehl As Mono.Data.Sqlite.SqliteCommand = SqliteBefehl()
                Return befehl.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using befehl As Mono.Data.Sqlite.SqliteCommand = SqliteBefehl()
                Return befehl.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' The SQL as written, with the parameters in order and without names, so that SQLite binds
        ''' them to the "?" marks by position. Dates go in as text "yyyy-MM-dd", the form the
        ''' database files hold (OLE DB's DBDate carries no time), so that "Datum = ?" finds the row;
        ''' a Single goes in as the decimal number it shows, so that "noteunter4 = ?" finds the value
        ''' it was read from.
        ''' </summary>
        Private Function SqliteBefehl() As Mono.Data.Sqlite.SqliteCommand
            If mConnection Is Nothing Then Throw New InvalidOperationException("Der Befehl hat keine Verbindung.")
            Dim befehl As Mono.Data.Sqlite.SqliteCommand = mConnection.Sqlite.CreateCommand()
            befehl.CommandText = CommandText
            ' Only Value and OleDbType reach SQLite: Direction, Size, Precision and Scale are
            ' ignored, so output parameters never get a value back, unlike OleDb.
            For Each parameter As OleDbParameter In mParameters
                Dim wert As Object = If(parameter.Value, DBNull.Value)
                If TypeOf wert Is String AndAlso parameter.OleDbType = OleDbType.DBDate AndAlso CStr(wert) <> "" Then wert = Date.Parse(CStr(wert), Globalization.CultureInfo.CurrentCulture)
                If TypeOf wert Is Date Then wert = CDate(wert).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                If TypeOf wert Is Single Then wert = Double.Parse(CSng(wert).ToString("R", Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture)
                befehl.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = wert})
            Next
            Return befehl
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits Common.DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal srcColumn As String)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
            SourceColumn = srcColumn
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection,
                       ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String,
                       ByVal srcVersion As DataRowVersion, ByVal value As Object)
            Me.New(parameterName, dbType, size, srcColumn)
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.Precision = precision
            Me.Scale = scale
            SourceVersion = srcVersion
            Me.Value = value
        End Sub

        ''' <summary>
        ''' The type stays VarWChar until it is set and is never inferred from Value, while
        ''' OleDbParameter infers it from the value when none was set.
        ''' </summary>
        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Property DbType As DbType
            Get
                Select Case OleDbType
                    Case OleDbType.SmallInt : Return DbType.Int16
                    Case OleDbType.Integer : Return DbType.Int32
                    Case OleDbType.Single : Return DbType.Single
                    Case OleDbType.Double : Return DbType.Double
                    Case OleDbType.Boolean : Return DbType.Boolean
                    Case OleDbType.UnsignedTinyInt : Return DbType.Byte
                    Case OleDbType.DBDate : Return DbType.Date
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
                Select Case value
                    Case DbType.Int16 : OleDbType = OleDbType.SmallInt
                    Case DbType.Int32 : OleDbType = OleDbType.Integer
                    Case DbType.Single : OleDbType = OleDbType.Single
                    Case DbType.Double : OleDbType = OleDbType.Double
                    Case DbType.Boolean : OleDbType = OleDbType.Boolean
                    Case DbType.Byte : OleDbType = OleDbType.UnsignedTinyInt
                    ' DbType.DateTime becomes DBDate here, while OleDbParameter maps it to
                    ' DBTimeStamp; other DbTypes such as Int64 or Decimal become VarWChar rather
                    ' than BigInt or Decimal.
                    Case DbType.Date, DbType.DateTime : OleDbType = OleDbType.DBDate
                    Case Else : OleDbType = OleDbType.VarWChar
                End Select
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            OleDbType = OleDbType.VarWChar
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits Common.DbParameterCollection

        Private ReadOnly mListe As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            mListe.Add(value)
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter() With {.ParameterName = parameterName, .Value = value})
        End Function

        ''' <summary>
        ''' Takes Nothing and duplicates without checks, while OleDbParameterCollection throws
        ''' ArgumentNullException for Nothing and ArgumentException for a parameter already in a
        ''' collection.
        ''' </summary>
        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            mListe.Add(DirectCast(value, OleDbParameter))
            Return mListe.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            mListe.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(mListe, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mListe.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mListe
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mListe.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return mListe.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return mListe.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            mListe.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            mListe.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            mListe.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            ' An unknown name gives IndexOf's -1, so List.RemoveAt throws
            ' ArgumentOutOfRangeException here, where OleDbParameterCollection throws
            ' IndexOutOfRangeException.
            mListe.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As Common.DbParameter
            Return mListe(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As Common.DbParameter
            Return mListe(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As Common.DbParameter)
            mListe(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As Common.DbParameter)
            mListe(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub
    End Class

    ''' <summary>
    ''' Has only the parameterless constructor and DbDataAdapter's members; OleDbDataAdapter also
    ''' has constructors that take a select command or its text, and typed command properties.
    ''' </summary>
    Public NotInheritable Class OleDbDataAdapter
        Inherits Common.DbDataAdapter
    End Class

    ''' <summary>The rows of one command, read through SQLite's reader.</summary>
    Public NotInheritable Class OleDbDataReader
        Inherits Common.DbDataReader

        Private ReadOnly mReader As Common.DbDataReader

        Friend Sub New(ByVal reader As Common.DbDataReader)
            mReader = reader
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mReader.Depth
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mReader.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mReader.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mReader.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mReader.RecordsAffected
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return mReader(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mReader(name)
            End Get
        End Property

        Public Overrides Sub Close()
            mReader.Close()
        End Sub
        Public Overrides Function Read() As Boolean
            Return mReader.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return mReader.NextResult()
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return mReader.GetSchemaTable()
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New Common.DbEnumerator(Me)
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return mReader.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return mReader.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return mReader.GetDataTypeName(ordinal)
        End Function
        ''' <summary>
        ''' Field types and values are the ones Mono.Data.Sqlite reports for the file's contents,
        ''' not the types Jet would give.
        ''' </summary>
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return mReader.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return mReader.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(ByVal values As Object()) As Integer
            Return mReader.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return mReader.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return mReader.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return mReader.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mReader.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return mReader.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mReader.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return mReader.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return mReader.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return mReader.GetDouble(ordinal)
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return mReader.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return mReader.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return mReader.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return mReader.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return mReader.GetInt64(ordinal)
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return mReader.GetString(ordinal)
        End Function
    End Class

End Namespace
