' Sets up a new owner account in the in-memory dataset and on disk. It finds the placeholder user
' rows, derives a folder name from the owner name, and creates that folder under the program's
' Daten directory from template files. It then fills owner, path and password into the
' Rozpoznawcza table. State passes through the static fields here and through Passwort's shared
' Benutzernamen, BenutzerPfad and Benutzerkennwort. PfadErstellen and DateiProbe read the
' BenutzerPfad that NeueBenutzerPfad sets, and table edits stay in the dataset until DBSpeichern
' writes them back.
Option Explicit On

Public Class NeuerBenutzer

    ''' <summary>
    ''' Starts as a single space, the same value that Besitzer and Speichern2 write as the first
    ''' name, while the surname field starts as Nothing.
    ''' </summary>
    Private Shared strBesitzervorname As String = " "
    Private Shared strBesitzername As String = Nothing
    Private Shared strUrheberrecht As String

    ''' <summary>
    ''' Pushes the dataset changes made by NeueBenutzerPfad (Grundeinstellungen) and Speichern2
    ''' (Rozpoznawcza) to the database; until this runs, those edits exist only in memory.
    ''' </summary>
    Public Shared Sub DBSpeichern()
        DBAccess.AdoAdapterUpdate("Grundeinstellungen")
        DBAccess.AdoAdapterUpdate("Rozpoznawcza")
    End Sub

    Public Shared Property Besitzername() As String
        Get
            Return Lanroto.NeuerBenutzer.strBesitzername
        End Get
        Set(ByVal Value As String)
            Lanroto.NeuerBenutzer.strBesitzername = Value
        End Set
    End Property
    Public Shared Property Besitzervorname() As String
        Get
            Return Lanroto.NeuerBenutzer.strBesitzervorname
        End Get
        Set(ByVal Value As String)
            Lanroto.NeuerBenutzer.strBesitzervorname = Value
        End Set
    End Property
    Public Shared Property Urheberrecht() As String
        Get
            Return Lanroto.NeuerBenutzer.strUrheberrecht
        End Get
        Set(ByVal Value As String)
            Lanroto.NeuerBenutzer.strUrheberrecht = Value
        End Set
    End Property
    Public Shared Function LeerDatei() As Boolean
        Lanroto.NeuerBenutzer.Urheberrecht = "ACHTUNG: Dieses Programm ist durch deutsche Urheberrechtsgesetze und Bestimmungen internationaler Vertr" & _
            "äge geschützt. Unbefugte Vervielfältigung oder unbefugter Vertrieb dieses Progra" & _
            "mms oder eines Teils davon sind strafbar. Dies wird sowohl straf- als auch zivilr" & _
            "echtlich verfolgt und kann schwere Strafen und Schadenersatzforderungen zur Fol" & _
            "ge haben."
        Dim strBenutzer As String = "NeuerBenutzer".ToLower
        Dim strFilter As String = "Benutzer='" & strBenutzer & "'"
        Dim rowS() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables.Item("Grundeinstellungen").Select(strFilter)
        If rowS.Length = 1 Then
            Passwort.Benutzernamen = strBenutzer
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function NeueBenutzerPfad() As Boolean
        ' Doubling single quotes keeps the name a valid literal in the Select filter, e.g. O'Neil
        ' becomes 'O''Neil'.
        Dim strFilter As String = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        Dim rowS() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables.Item("Grundeinstellungen").Select(strFilter)
        If rowS.Length = 1 Then
            ' In Visual Basic a Nothing comparison also treats an empty string as Nothing, so an
            ' empty owner name leaves the path unchanged.
            If Besitzername <> Nothing Then
                ' String.Replace with Nothing removes the spaces, so "Anna Maier" becomes the
                ' folder name "AnnaMaier", which is also stored in the row's Dateiname.
                Passwort.BenutzerPfad = Besitzername.Replace(" ", Nothing)
                rowS(0).Item("Dateiname") = Passwort.BenutzerPfad
            End If
        End If
    End Function
    Public Shared Function PfadErstellen() As Boolean

        ' The directory name is joined to "Daten" without a separator, so it must already end with
        ' one.
        Dim strPfadvorlage As String = Lanroto.Verwaltung.ExecutableVerzeichnisname & "Daten"
        ' Depends on BenutzerPfad from NeueBenutzerPfad; if it is still empty, the path is just
        ' the Daten folder.
        Dim StrPfad As String = strPfadvorlage & "\" & Passwort.BenutzerPfad
        Dim strPfadbeispiel As String = strPfadvorlage & "\Beispiel"
        Dim strPfadimport As String = strPfadvorlage & "\Import"

        ' An existing folder is reported as a duplicate owner, and nothing is copied.
        If System.IO.Directory.Exists(StrPfad) Then
            Message.Passwort.DoppelBesitzer(Besitzername)
            Return False
        Else

            System.IO.Directory.CreateDirectory(StrPfad)
            ' The .llnk templates become the owner's .mdb files.
            System.IO.File.Copy(strPfadvorlage & "\Lanroto01.llnk", StrPfad & "\Lanroto01.mdb", True)
            System.IO.File.Copy(strPfadvorlage & "\Lanroto02.llnk", StrPfad & "\Lanroto02.mdb", True)
            System.IO.File.Copy(strPfadvorlage & "\Lanroto04.llnk", StrPfad & "\Lanroto04.mdb", True)
            System.IO.File.Copy(strPfadvorlage & "\Lanroto07.llnk", StrPfad & "\Lanroto07.mdb", True)

            If System.IO.Directory.Exists(strPfadbeispiel) = False Then System.IO.Directory.CreateDirectory(strPfadbeispiel)
            ' The example set counts as present when Lanroto02.mdb exists. Otherwise all four files
            ' are copied again, overwriting.
            If System.IO.File.Exists(strPfadbeispiel & "\Lanroto02.mdb") = False Then
                ' The example files are staged as .wlnk copies first and then copied on to .mdb,
                ' so both forms remain in the Beispiel folder.
                System.IO.File.Copy(strPfadvorlage & "\Lanroto01.blnk", strPfadbeispiel & "\Lanroto01.wlnk", True)
                System.IO.File.Copy(strPfadvorlage & "\Lanroto02.blnk", strPfadbeispiel & "\Lanroto02.wlnk", True)
                System.IO.File.Copy(strPfadvorlage & "\Lanroto04.blnk", strPfadbeispiel & "\Lanroto04.wlnk", True)
                System.IO.File.Copy(strPfadvorlage & "\Lanroto07.blnk", strPfadbeispiel & "\Lanroto07.wlnk", True)

                System.IO.File.Copy(strPfadbeispiel & "\Lanroto01.wlnk", strPfadbeispiel & "\Lanroto01.mdb", True)
                System.IO.File.Copy(strPfadbeispiel & "\Lanroto02.wlnk", strPfadbeispiel & "\Lanroto02.mdb", True)
                System.IO.File.Copy(strPfadbeispiel & "\Lanroto04.wlnk", strPfadbeispiel & "\Lanroto04.mdb", True)
                System.IO.File.Copy(strPfadbeispiel & "\Lanroto07.wlnk", strPfadbeispiel & "\Lanroto07.mdb", True)
            End If

            If System.IO.Directory.Exists(strPfadimport) = False Then System.IO.Directory.CreateDirectory(strPfadimport)
            ' Copied only when missing, so an existing import sheet keeps its edits.
            If System.IO.File.Exists(strPfadimport & "\SchuelerDaten.xls") = False Then System.IO.File.Copy(strPfadvorlage & "\Lanroto01.xlnk", strPfadimport & "\SchuelerDaten.xls", True)
            Return True
        End If
    End Function
    Public Shared Function Besitzer() As Boolean
        Dim strFilter As String = "Benutzer='" & Replace(Passwort.Benutzernamen, "'", "''") & "'"
        Dim rowS() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        Dim i As Integer
        If rowS.Length = 1 Then
            ' With i still zero, this reads the single matching row, and Besitzername is taken
            ' only when RaldeRix.DataRowNotNull accepts that column.
            If RaldeRix.DataRowNotNull(rowS(i), "Besitzername", Nothing, Nothing, Nothing, Nothing) Then
                Besitzername = rowS(i).Item("Besitzername")
                Besitzervorname = " "
                Return True
            End If
        End If
        Return False
    End Function
    Public Shared Function Speichern2() As Boolean
        ' Claims the first row whose Benutzer is 'leer' as the new user's row, writing each field
        ' only when its shared value is neither Nothing nor empty.
        Dim strFilter As String = "Benutzer=" & "'leer'"
        Dim RowS() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If RowS.Length > 0 Then
            If Passwort.BenutzerPfad <> Nothing Then
                RowS(0).Item("Dateiname") = Passwort.BenutzerPfad
            End If
            If Passwort.Benutzernamen <> Nothing Then
                RowS(0).Item("Benutzer") = Passwort.Benutzernamen
            End If
            If Besitzername <> Nothing Then
                RowS(0).Item("Besitzername") = Besitzername
                RowS(0).Item("Besitzervorname") = " "
            End If
            If Passwort.Benutzerkennwort <> Nothing Then
                RowS(0).Item("Passwort") = Passwort.Benutzerkennwort
            End If
        End If
        Return False
    End Function
    Public Shared Function DateiProbe() As Boolean
        ' All three values must match in one row; zero or duplicate matches both give False.
        Dim strFilter As String = "Benutzer=" & "'" & Replace(Passwort.Benutzernamen, "'", "''") & "'" & " AND " & "Dateiname=" & "'" & _
            Replace(Passwort.BenutzerPfad, "'", "''") & "'" & " AND " & "Passwort=" & "'" & Replace(Passwort.Benutzerkennwort, "'", "''") & "'"
        Dim rowS() As DataRow = modLehrerkalenderIni.dsLehrerkalender.Tables("Rozpoznawcza").Select(strFilter)
        If rowS.Length = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Sub Neu()
        Dim Pfad As String = Lanroto.Verwaltung.ExecutableVerzeichnisname & "Daten"
        ' Copies only when Lanroto06.mdb is missing, so existing data is never overwritten.
        If System.IO.File.Exists(Pfad & "\Lanroto06.mdb") = False Then
            System.IO.File.Copy(Pfad & "\Lanroto06.wlnk", Pfad & "\Lanroto06.mdb", True)
        End If
    End Sub

End Class
