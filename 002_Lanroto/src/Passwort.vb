Imports Lanroto.Message

''' <summary>
''' All state is shared, so one user name, password and path exist per process.
''' </summary>
Public Class Passwort
	Private Shared _strPasswort As String
	Private Shared _strPasswortNeu As String
	Private Shared _strBenutzer As String
	Private Shared strBenutzerNeu As String
	Private Shared _strBenutzerPfad As String = Nothing
	''' <summary>
	''' Suchen das Kennwort zum Benutzer
	''' </summary>
	''' <param name="txtBenutzerText"></param>
	''' <remarks></remarks>
	Public Shared Function Lesen(ByVal txtBenutzerText As String) As Boolean
		Dim drProgramm() As DataRow
		Dim strSelect As String
		' In VB an empty string equals vbNullString, so "" also returns False.
		If txtBenutzerText = vbNullString Then
			Return False
		Else
			' The name is kept even when no row matches.
			Benutzernamen = txtBenutzerText
			' Single quotes are doubled for the DataTable.Select filter, so a'b is searched as
			' 'a''b'.
			strSelect = "Benutzer='" & Replace(Benutzernamen, "'", "''") & "'"
			drProgramm = dsLehrerkalender.Tables("Grundeinstellungen").Select(strSelect)
			If drProgramm.Length > 0 Then
				' If no user row matches, the previous password and path stay unchanged; a null
				' password clears both.
				If RaldeRix.DataRowNotNull(drProgramm(0), "Passwort", Nothing, Nothing, Nothing, Nothing) Then
					Benutzerkennwort = CType(drProgramm(0).Item("Passwort"), String)
					' A DBNull value in Dateiname leaves the path empty.
					BenutzerPfad = If(IsDBNull(drProgramm(0).Item("Dateiname")), vbNullString, CType(drProgramm(0).Item("Dateiname"), String))
					Return True
				Else
					BenutzerPfad = vbNullString
					Benutzerkennwort = vbNullString
				End If
			End If
			Return False
		End If
	End Function
	''' <summary>
	''' Testen das Kennwort 
	''' </summary>
	''' <param name="Kennwort"></param>
	''' <remarks></remarks>
	Public Overloads Shared Function Proba(ByVal Kennwort As String) As Boolean
		If Kennwort = Benutzerkennwort Then
			Return True
		Else
			Message.Passwort.Proba()
			Return False
		End If
	End Function
	''' <summary>
	''' Kennwort speichern zum Benutzer
	''' </summary>
	''' <remarks></remarks>
	Public Shared Function Speichern() As Boolean
		Dim drProgramm() As DataRow
		Dim strSelect As String
		strSelect = "Benutzer='" & Replace(Benutzernamen, "'", "''") & "'"
		drProgramm = dsLehrerkalender.Tables("Grundeinstellungen").Select(strSelect)
		If Not strBenutzerNeu = vbNullString Then Benutzernamen = strBenutzerNeu
		If Not _strPasswortNeu = vbNullString Then Benutzerkennwort = _strPasswortNeu
		' Only an exactly unique row is updated, while the shared name and password change even
		' when no row is found.
		If drProgramm.Length = 1 Then
			If Not strBenutzerNeu = vbNullString Then drProgramm(0).Item("Benutzer") = Benutzernamen
			If Not _strPasswortNeu = vbNullString Then drProgramm(0).Item("Passwort") = Benutzerkennwort
		End If
		Return False
	End Function
	''' <summary>
	''' Kennwort speichern zum Benutzer
	''' </summary>
	''' <remarks></remarks>
	Public Shared Function Speichern2() As Boolean
		Dim drProgramm() As DataRow
		Dim strSelect As String
		strSelect = "Benutzer='" & Replace(Benutzernamen, "'", "''") & "'"
		' The row is found under Benutzernamen, so after Speichern has renamed the user this
		' searches for the new name.
		drProgramm = dsLehrerkalender.Tables("Rozpoznawcza").Select(strSelect)
		If drProgramm.Length = 1 Then
			If Not strBenutzerNeu = vbNullString Then drProgramm(0).Item("Benutzer") = strBenutzerNeu
			If Not _strPasswortNeu = vbNullString Then drProgramm(0).Item("Passwort") = _strPasswortNeu
		End If
		Return False
	End Function
	''' <summary>
	''' Benutzer testen bei Neu, ist er bereits vorhanden?
	''' </summary>
	''' <param name="txtBenutzerText"></param>
	''' <remarks></remarks>
	Public Shared Function BenutzernamenNeu(ByVal txtBenutzerText As String) As Boolean
		Dim drProgramm() As DataRow
		Dim strSelect As String
		If txtBenutzerText = vbNullString Then
			Return False
		Else
			strSelect = "Benutzer='" & Replace(txtBenutzerText, "'", "''") & "'"
			drProgramm = dsLehrerkalender.Tables("Grundeinstellungen").Select(strSelect)
			' An existing name shows a message and clears any pending new name, so Speichern will
			' not rename the user.
			If drProgramm.Length > 0 Then
				Message.Passwort.DoppelBenutzer(txtBenutzerText)
				strBenutzerNeu = vbNullString
				Return False
			Else
				' The new name is kept until Speichern or Speichern2 writes it.
				strBenutzerNeu = txtBenutzerText
				Return True
			End If
		End If
	End Function
	''' <summary>
	''' Der Benutzer kann in der Message für Fristen Datenbestätigung geändert werden, deshalb ist Property public!
	''' </summary>
	Public Shared Property Benutzerkennwort() As String
		Get
			Return _strPasswort
		End Get
		Set(ByVal Value As String)
			_strPasswort = Value
		End Set
	End Property
	''' <summary>
	''' Das neue zu änderende Kennwort zum Benutzer
	''' </summary>
	Public Shared Property BenutzerkennwortNeu() As String
		Get
			Return _strPasswortNeu
		End Get
		Set(ByVal Value As String)
			_strPasswortNeu = Value
		End Set
	End Property
	Public Shared Property Benutzernamen() As String
		Get
			Return _strBenutzer
		End Get
		Set(ByVal Value As String)
			_strBenutzer = Value
		End Set
	End Property
	''' <summary>
	''' Da der Module bei der Update geändert wird, MDB dazugehört, ist BenutzerPfad eine öffentliche Eigenschaft
	''' </summary>
	''' <value>vollständiger Pfad</value>
	''' <returns>Pfad von LKdaten.mdb</returns>
	''' <remarks></remarks>
	Public Shared Property BenutzerPfad() As String
		Get
			Return _strBenutzerPfad
		End Get
		Set(ByVal Value As String)
			_strBenutzerPfad = Value
		End Set
	End Property
End Class
