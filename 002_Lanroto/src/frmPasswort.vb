' Login form that prepares the program's data on load and, after a successful login, starts the
' main windows. Load sets the title and position, runs the directory and new-user setup, shows a
' connection form, and opens the new-user dialog if NeuerBenutzer.LeerDatei is set. OK first
' checks the user name with Passwort.Lesen and then the password with Passwort.Proba. Only when
' both pass does it run the start-up steps in order: update, hardware, owner check, trial test,
' backup and date. It then opens the year plan and day info and hides and disposes itself. Cancel
' and closing the window both end through Verwaltung.Ende.
Option Strict Off
Option Explicit On 
Partial Public Class frmPasswort
	Inherits System.Windows.Forms.Form

	'------------------------------------------------------
#Region " Windows Form Designer generierter Code "
	Public Sub New()
		MyBase.New()

		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()

		'Hinzufügen von Code nach dem Aufruf von InitializeComponent
		
	End Sub
#End Region

#Region "frmPasswort_Load - Laden der Form"
	Private Sub frmPasswort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'			Anzeigen in der Mitte des Bildschirmes 
		Me.Text = strProgrammName & " / Anmeldung"
		' Centres the form horizontally and puts its top edge 8 pixels above the screen's middle,
		' so on a 1080 pixel high screen the top is at 532; Option Strict Off lets the Double
		' results convert to Integer.
		Me.Location = New System.Drawing.Point(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 2 - 8)
		
		'---- Lesen der einzelnen Tabellen aus Backend
		Verwaltung.PathExecutableVerzeichnisname()
		' Runs before NeuerBenutzer.LeerDatei is tested further down in this handler.
		NeuerBenutzer.Neu()
		
		'---- Passwort für öffnen der DB
		DBKennwort = "<DB_PASSWORD>"

		' Shown non-modally, so loading continues at once without waiting for this form.
		Dim frm As Form = New frmAdoConnection
		frm.Show()
		'----
		'Passwort lösch
		Me.txtPasswort.Text = Nothing
		
		'Oeffnen Formular um Benutzer speichern
		If NeuerBenutzer.LeerDatei = True Then
			Dim frm3 As New frmNeuerBenutzer
			' Modal, so loading resumes only after the new-user form is closed or hidden.
			frm3.ShowDialog()
			' The new-user form ends by Hide, after which Mono leaves this form disabled.
			Me.Enabled = True
		End If
		
		' Puts the caret in the user name field so typing starts there.
		txtBenutzer.Select()
		txtBenutzer.Focus()
	End Sub
#End Region
	'----------------------------------------------------------------------------
#Region "cmdOK_Click - Beendet die frmPasswort und startet das Programm"
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		
		'  Prüft ob vorgehendes Benutzer existiert
		If Passwort.Lesen(txtBenutzer.Text) = False Then
			' Unknown user: a message is shown and the password is cleared, but the name is
			' cleared only when IsBlank says it is blank, so a typed name stays for correcting.
			Message.Passwort.Anmeldung()
			Me.txtPasswort.Focus()
			Me.txtPasswort.Text = Nothing
			If IsBlank(Me.txtBenutzer.Text) Then
				Me.txtBenutzer.Text = Nothing
			End If
			
			' Leaves the login form open for another try.
			Exit Sub
		End If
		
		'  Prüft ob Passwort übereinstimmt
		If Passwort.Proba(txtPasswort.Text) = False Then
			' Wrong password: fields are reset as in the unknown-user branch, but no message is
			' shown here.
			Me.txtPasswort.Focus()
			Me.txtPasswort.Text = Nothing
			If IsBlank(Me.txtBenutzer.Text) Then
				Me.txtBenutzer.Text = Nothing
			End If
			Exit Sub
		End If
		
		If Me.txtBenutzer.Text.ToLower = "NeuerBenutzer".ToLower Then
		End If
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Dim frm As Form = New frmAdoConnection
		frm.Show()
		
		'Update-Routine F_Zeugniss in UpdateFehler
		UpdateFehler.F_Zeugniss()
		
		Verwaltung.Hardware()
		
		' Drops TopMost so the windows opened below can appear above this form.
		Me.TopMost = False
		' With a known owner name Speichern2 runs; otherwise Besitzer runs and a failed DateiProbe
		' shows a message and End stops the process at once.
		If NeuerBenutzer.Besitzername <> Nothing Then
			NeuerBenutzer.Speichern2()
		Else
			NeuerBenutzer.Besitzer()
			If NeuerBenutzer.DateiProbe() = False Then
				Message.NeuerBenutzer.DBBeschaedigt()
				End
			End If
		End If
		
		Dim Einlegen As Windows.Forms.DialogResult
		' Abort hides and disposes this form before Ende, Cancel only calls Ende, and any other
		' result continues to the backup.
		Einlegen = Verwaltung.Test30TageDatei
		If Einlegen = DialogResult.Abort Then
			Me.Hide()
			Me.Dispose()
			Verwaltung.Ende()
		ElseIf Einlegen = DialogResult.Cancel Then
			Verwaltung.Ende()
		End If
		Verwaltung.BackupSafe()
		Verwaltung.LanrotoDatum()
		'Fenster nur neue Öffnen bei Start
		Dim frm1 As Form = New frmJahresplan
		frm1.Show()
		
		Dim frm2 As Form = New frmTagesInfo
		' Modal with the year plan as owner, so the cursor reset and the hiding below wait until
		' the day info closes.
		frm2.ShowDialog(frm1)
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		Me.Hide()
		Me.Dispose()
		
	End Sub
#End Region
	'----------------------------------------------------------------------------
#Region " cmdAbbrechen_Click - Programmende  ( vbHidden )"
	Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
		' Cancel and closing the window (below) both end through Verwaltung.Ende.
		Verwaltung.Ende()
	End Sub
#End Region
	'----------------------------------------------------------------------------
#Region " frmPasswort_Closing - Beenden  ( vbHidden )"
	Private Sub frmPasswort_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Verwaltung.Ende()
	End Sub
#End Region
	'----------------------------------------------------------------------------
#Region " cmdHilfe Klick - Info  "
	Private Sub cmdHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHilfe.Click
		Message.Hilfe.f()
	End Sub
#End Region
End Class
