' Keeps one set of shared OleDb data adapters and a database password for the whole program, and
' moves table data between Jet database files and one in-memory DataSet. Verbindungen supplies the
' adapters and DBKennwort supplies the password. ConnectionAll and ConnectionUser then put that
' password into the connection strings for the shared files and the per-user files. AdoAdapterFill
' loads one table or all of them through Lesen, which points each adapter's query at the whole
' table. AdoAdapterUpdate maps a table name to its adapter and writes the changes back through
' Speichern; errors during a read or write go to a message box instead of to the caller.
Option Strict On
Option Explicit On 
Imports System.Data.OleDb
''' <summary>
'''  Verbindung zur Datenbank herstellen 
''' </summary>
Public Class DBAccess

    ''' <summary>
    ''' Read by ConnectionAll and ConnectionUser when they build connection strings, so it must be
    ''' set before either runs; changing it later does not touch strings already built.
    ''' </summary>
    Private Shared _DBKennwort As String
    ''' <summary>
    ''' These eighteen adapter fields stay Nothing until Verbindungen assigns them, and only the
    ''' Fill and Update dispatchers below read them.
    ''' </summary>
    Private Shared adoAdapterDarstellungschema As OleDbDataAdapter
    Private Shared adoAdapterGrundeinstellungen As OleDbDataAdapter
    Private Shared adoAdapterStunden As OleDbDataAdapter
    Private Shared adoAdapterSchueler As OleDbDataAdapter
    Private Shared adoAdapterFach As OleDbDataAdapter
    Private Shared adoAdapterKlasse As OleDbDataAdapter
    Private Shared adoAdapterRaum As OleDbDataAdapter
    Private Shared adoAdapterFerien As OleDbDataAdapter
    Private Shared adoAdapterFreieTage As OleDbDataAdapter
    Private Shared adoAdapterBeurteilungen As OleDbDataAdapter
    Private Shared adoAdapterAufsichtRaum As OleDbDataAdapter
    Private Shared adoAdapterNotenDaten As OleDbDataAdapter
    Private Shared adoAdapterSchuelerDaten As OleDbDataAdapter
    Private Shared OleDbDataAdapterAnwesenheitsDaten As OleDbDataAdapter
    Private Shared OleDbDataAdapterHalbjahr As OleDbDataAdapter
    Private Shared OleDbDataAdapterRozpoznawcza As OleDbDataAdapter
    Private Shared OleDbDataAdapterStunden1 As OleDbDataAdapter
    Private Shared OleDbDataAdapterStunden7 As OleDbDataAdapter

    ''' <summary>
    ''' Reads the whole database table strDataSetTabelle into the DataSet table of the same name,
    ''' opening adoConnection around the read and closing it in every case.
    ''' </summary>
    Public Shared Sub Lesen(ByVal adoAdapter As OleDbDataAdapter, ByVal adoConnection As OleDbConnection, ByVal dsLehrerkalenderConnection As DataSet, ByVal strDataSetTabelle As String)
        ' The name goes straight into the SQL text, so "Stunden" gives "SELECT * from Stunden";
        ' any query the adapter had before is replaced.
        Dim strSQLCommand As String = "SELECT * from " & strDataSetTabelle
        Try
            adoAdapter.SelectCommand.CommandText = strSQLCommand
            adoConnection.Open()
            ' With constraints off, rows can load even when a related table has not been filled
            ' yet, such as child rows read before their parent rows.
            dsLehrerkalenderConnection.EnforceConstraints = False
            ' Liest automatisch Schema und Daten
            adoAdapter.Fill(dsLehrerkalenderConnection, strDataSetTabelle)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            ' Constraints are switched back on only after a failure; after a successful read they
            ' stay off for the DataSet.
            dsLehrerkalenderConnection.EnforceConstraints = True
            adoConnection.Close()
        Finally
            ' Closing again after the Catch branch is harmless, since closing an already closed
            ' OleDbConnection does nothing.
            adoConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Update sends the added, changed and deleted rows of the named DataSet table through the
    ''' adapter's insert, update and delete commands, which must already be set on the adapter; a
    ''' table with no pending changes causes no database commands.
    ''' </summary>
    Public Shared Sub Speichern(ByVal adoAdapter As OleDbDataAdapter, ByVal adoConnection As OleDbConnection, ByVal dsLehrerkalenderConnection As DataSet, ByVal strDataSetTabelle As String)
        Try
            adoConnection.Open()
            adoAdapter.Update(dsLehrerkalenderConnection, strDataSetTabelle)
        Catch ex As Exception
            ' A failed Update shows its error to the user. Finally closes the connection in every
            ' case.
            MessageBox.Show(ex.ToString)
            adoConnection.Close()
        Finally
            adoConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Picks the adapter by a case-insensitive name match, so "NOTENDATEN" and "NotenDaten" both
    ''' select adoAdapterNotenDaten. An unknown name returns without reading anything and without a
    ''' message.
    ''' </summary>
    Public Shared Sub AdoAdapterFill(ByVal strConnTable As String)
        Dim Adapter As OleDbDataAdapter
        If strConnTable.ToLower = ("Darstellungschema").ToLower Then
            Adapter = adoAdapterDarstellungschema
        ElseIf strConnTable.ToLower = ("Grundeinstellungen").ToLower Then
            Adapter = adoAdapterGrundeinstellungen
        ElseIf strConnTable.ToLower = ("Stunden").ToLower Then
            Adapter = adoAdapterStunden
        ElseIf strConnTable.ToLower = ("Schueler").ToLower Then
            Adapter = adoAdapterSchueler
        ElseIf strConnTable.ToLower = ("Fach").ToLower Then
            Adapter = adoAdapterFach
        ElseIf strConnTable.ToLower = ("Klasse").ToLower Then
            Adapter = adoAdapterKlasse
        ElseIf strConnTable.ToLower = ("Raum").ToLower Then
            Adapter = adoAdapterRaum
        ElseIf strConnTable.ToLower = ("Ferien").ToLower Then
            Adapter = adoAdapterFerien
        ElseIf strConnTable.ToLower = ("freieTage").ToLower Then
            Adapter = adoAdapterFreieTage
        ElseIf strConnTable.ToLower = ("Beurteilungen").ToLower Then
            Adapter = adoAdapterBeurteilungen
        ElseIf strConnTable.ToLower = ("AufsichtRaum").ToLower Then
            Adapter = adoAdapterAufsichtRaum
        ElseIf strConnTable.ToLower = ("NotenDaten").ToLower Then
            Adapter = adoAdapterNotenDaten
        ElseIf strConnTable.ToLower = ("SchuelerDaten").ToLower Then
            Adapter = adoAdapterSchuelerDaten
        ElseIf strConnTable.ToLower = ("AnwesenheitsDaten").ToLower Then
            Adapter = OleDbDataAdapterAnwesenheitsDaten
        ElseIf strConnTable.ToLower = ("Halbjahr").ToLower Then
            Adapter = OleDbDataAdapterHalbjahr
        ElseIf strConnTable.ToLower = ("Rozpoznawcza").ToLower Then
            Adapter = OleDbDataAdapterRozpoznawcza
        ElseIf strConnTable.ToLower = ("Stunden1").ToLower Then
            Adapter = OleDbDataAdapterStunden1
        ElseIf strConnTable.ToLower = ("Stunden7").ToLower Then
            Adapter = OleDbDataAdapterStunden7
        Else : Return
        End If
        ' The lowercased name is what Lesen uses for both the SQL and the DataSet table, so
        ' "NotenDaten" is filled as "notendaten".
        Lesen(Adapter, cmdLehrerNotenKalender.Connection, dsLehrerkalender, strConnTable.ToLower)
    End Sub
    ''' <summary>
    ''' Loads all eighteen tables in this fixed order, using the names exactly as written. Each call
    ''' opens and closes the connection on its own, so a failure in one table shows its message and
    ''' the remaining tables are still read.
    ''' </summary>
    Public Shared Sub AdoAdapterFill()
        Lesen(adoAdapterDarstellungschema, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Darstellungschema")
        Lesen(adoAdapterGrundeinstellungen, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Grundeinstellungen")
        Lesen(adoAdapterStunden, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Stunden")
        Lesen(adoAdapterSchueler, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Schueler")
        Lesen(adoAdapterFach, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Fach")
        Lesen(adoAdapterKlasse, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Klasse")
        Lesen(adoAdapterRaum, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Raum")
        Lesen(adoAdapterFerien, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Ferien")
        Lesen(adoAdapterFreieTage, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "freieTage")
        Lesen(adoAdapterBeurteilungen, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Beurteilungen")
        Lesen(adoAdapterAufsichtRaum, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "AufsichtRaum")
        Lesen(adoAdapterNotenDaten, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "NotenDaten")
        Lesen(adoAdapterSchuelerDaten, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "SchuelerDaten")
        Lesen(OleDbDataAdapterAnwesenheitsDaten, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "AnwesenheitsDaten")
        Lesen(OleDbDataAdapterHalbjahr, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Halbjahr")
        Lesen(OleDbDataAdapterRozpoznawcza, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Rozpoznawcza")
        Lesen(OleDbDataAdapterStunden1, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Stunden1")
        Lesen(OleDbDataAdapterStunden7, cmdLehrerNotenKalender.Connection, dsLehrerkalender, "Stunden7")
    End Sub
    ''' <summary>
    ''' Works like AdoAdapterFill(String) but handles sixteen names: Darstellungschema and Ferien
    ''' have no branch, so saving them ends in the warning below.
    ''' </summary>
    Public Shared Sub AdoAdapterUpdate(ByVal strConnTable As String)
        Dim Adapter As OleDbDataAdapter
        If strConnTable.ToLower = ("Grundeinstellungen").ToLower Then
            Adapter = adoAdapterGrundeinstellungen
        ElseIf strConnTable.ToLower = ("Stunden").ToLower Then
            Adapter = adoAdapterStunden
        ElseIf strConnTable.ToLower = ("Schueler").ToLower Then
            Adapter = adoAdapterSchueler
        ElseIf strConnTable.ToLower = ("Fach").ToLower Then
            Adapter = adoAdapterFach
        ElseIf strConnTable.ToLower = ("Klasse").ToLower Then
            Adapter = adoAdapterKlasse
        ElseIf strConnTable.ToLower = ("Raum").ToLower Then
            Adapter = adoAdapterRaum
        ElseIf strConnTable.ToLower = ("freieTage").ToLower Then
            Adapter = adoAdapterFreieTage
        ElseIf strConnTable.ToLower = ("Beurteilungen").ToLower Then
            Adapter = adoAdapterBeurteilungen
        ElseIf strConnTable.ToLower = ("AufsichtRaum").ToLower Then
            Adapter = adoAdapterAufsichtRaum
        ElseIf strConnTable.ToLower = ("NotenDaten").ToLower Then
            Adapter = adoAdapterNotenDaten
        ElseIf strConnTable.ToLower = ("SchuelerDaten").ToLower Then
            Adapter = adoAdapterSchuelerDaten
        ElseIf strConnTable.ToLower = ("AnwesenheitsDaten").ToLower Then
            Adapter = OleDbDataAdapterAnwesenheitsDaten
        ElseIf strConnTable.ToLower = ("Halbjahr").ToLower Then
            Adapter = OleDbDataAdapterHalbjahr
        ElseIf strConnTable.ToLower = ("Rozpoznawcza").ToLower Then
            Adapter = OleDbDataAdapterRozpoznawcza
        ElseIf strConnTable.ToLower = ("Stunden1").ToLower Then
            Adapter = OleDbDataAdapterStunden1
        ElseIf strConnTable.ToLower = ("Stunden7").ToLower Then
            Adapter = OleDbDataAdapterStunden7
        Else
            ' Unlike the fill dispatcher, an unknown name here is reported to the user before
            ' returning.
            MessageBox.Show("Für die Tabelle: """ & strConnTable.ToLower & """ ist keine Connection zum Schreiben vorhanden", "LehrerNotenKalender AdoAdapterUpdate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Saving also uses the lowercased name, so the DataSet table is looked up as for example
        ' "stunden" instead of "Stunden".
        Speichern(Adapter, cmdLehrerNotenKalender.Connection, dsLehrerkalender, strConnTable.ToLower)
    End Sub

    ''' <summary>
    ''' Only sets connection strings and does not open anything. Files 03, 05 and 06 lie directly in
    ''' the Daten folder, while ConnectionUser places 01, 02, 04 and 07 one level deeper.
    ''' </summary>
    Public Shared Sub ConnectionAll(ByVal OleDbConnection3 As OleDbConnection, ByVal OleDbConnection5 As OleDbConnection, ByVal OleDbConnection6 As OleDbConnection)
        ' ExecutableVerzeichnisname is joined without a separator, so it must end with one. For
        ' example, "C:\Prog\" gives "C:\Prog\Daten\Lanroto03.mdb". These three files are the same for
        ' every user.
        Dim strDBPfad As String = Verwaltung.ExecutableVerzeichnisname & "Daten"
        ' The password is read once here, so DBKennwort must be assigned before this call.
        Dim strKennwort As String = DBAccess.DBKennwort
        ' All three strings differ only in the file name; the password is inserted as it stands
        ' into the Jet OLE DB "Database Password" part.
        OleDbConnection3.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto03.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
        OleDbConnection5.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto05.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
        OleDbConnection6.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto06.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
    End Sub
    ''' <summary>
    ''' Builds the strings for the four per-user database files, again without opening the
    ''' connections.
    ''' </summary>
    Public Shared Sub ConnectionUser(ByVal OleDbConnection1 As OleDbConnection, _
                    ByVal OleDbConnection2 As OleDbConnection, ByVal OleDbConnection4 As OleDbConnection, ByVal OleDbConnection7 As OleDbConnection)
        Dim strKennwort As String = DBAccess.DBKennwort
        ' Passwort.BenutzerPfad is joined after "Daten\" and before the file name, so with
        ' "C:\Prog\" the path becomes "C:\Prog\Daten\" followed by BenutzerPfad and then
        ' "\Lanroto01.mdb".
        Dim strDBPfad As String = Verwaltung.ExecutableVerzeichnisname & "Daten\" & Passwort.BenutzerPfad
        OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto01.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
        OleDbConnection2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto02.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
        OleDbConnection4.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto04.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
        OleDbConnection7.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBPfad & "\Lanroto07.mdb;Jet OLEDB:Database Password=" & strKennwort & ";"
    End Sub

    ''' <summary>
    ''' This must run before any AdoAdapterFill or AdoAdapterUpdate. An adapter left as Nothing ends
    ''' in an error message when read or saved.
    ''' </summary>
    Public Shared Sub Verbindungen(ByVal OleDbDataAdapterDarstellungschema As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterGrundeinstellungen As System.Data.OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterStunden As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterSchueler As System.Data.OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterFach As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterKlasse As System.Data.OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterRaum As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterFerien As System.Data.OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterFreieTage As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterBeurteilungen As System.Data.OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterAufsichtRaum As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterNotenDaten As System.Data.OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterSchuelerDaten As System.Data.OleDb.OleDbDataAdapter, _
        ByVal adoAdapterAnwesenheitsDaten As OleDbDataAdapter, ByVal adoAdapterHalbjahr As OleDbDataAdapter, ByVal adoAdapterRozpoznawcza As System.Data.OleDb.OleDbDataAdapter, _
        ByVal OleDbDataAdapterStunden1_ As OleDb.OleDbDataAdapter, ByVal OleDbDataAdapterStunden7_ As OleDb.OleDbDataAdapter)
        ' Each field receives a reference to the caller's adapter object, so changes the caller
        ' makes to that adapter later also affect reads and saves here; a second call replaces all
        ' eighteen references.
        adoAdapterDarstellungschema = OleDbDataAdapterDarstellungschema
        adoAdapterGrundeinstellungen = OleDbDataAdapterGrundeinstellungen
        adoAdapterStunden = OleDbDataAdapterStunden
        adoAdapterSchueler = OleDbDataAdapterSchueler
        adoAdapterFach = OleDbDataAdapterFach
        adoAdapterKlasse = OleDbDataAdapterKlasse
        adoAdapterRaum = OleDbDataAdapterRaum
        adoAdapterFerien = OleDbDataAdapterFerien
        adoAdapterFreieTage = OleDbDataAdapterFreieTage
        adoAdapterBeurteilungen = OleDbDataAdapterBeurteilungen
        adoAdapterAufsichtRaum = OleDbDataAdapterAufsichtRaum
        adoAdapterNotenDaten = OleDbDataAdapterNotenDaten
        adoAdapterSchuelerDaten = OleDbDataAdapterSchuelerDaten
        ' Parameter and field prefixes are swapped for these three tables; because the names
        ' differ, each assignment reaches the shared field rather than the parameter.
        OleDbDataAdapterAnwesenheitsDaten = adoAdapterAnwesenheitsDaten
        OleDbDataAdapterHalbjahr = adoAdapterHalbjahr
        OleDbDataAdapterRozpoznawcza = adoAdapterRozpoznawcza
        ' The trailing underscore matters: Visual Basic names ignore case, so a parameter named
        ' exactly like the field would hide it and this line would assign the parameter to itself.
        OleDbDataAdapterStunden1 = OleDbDataAdapterStunden1_
        OleDbDataAdapterStunden7 = OleDbDataAdapterStunden7_
    End Sub

    ''' <summary>
    ''' A plain shared property with no checks; whatever is stored becomes the password in every
    ''' connection string built afterwards.
    ''' </summary>
    Public Shared Property DBKennwort() As String
        Get
            Return _DBKennwort
        End Get
        Set(ByVal Value As String)
            _DBKennwort = Value
        End Set
    End Property

End Class
