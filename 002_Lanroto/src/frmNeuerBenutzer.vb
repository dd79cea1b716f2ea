' Collects a new user's name, owner name and password, and on OK passes them to Passwort and
' NeuerBenutzer to create the user's path and save the databases. Load pre-fills the user name
' from the Windows registered user, falling back to "Lanroto01", and the owner name from that plus
' the organisation. On leaving txtPasswortNeu the password is stored in
' Passwort.BenutzerkennwortNeu and the box shows a fixed mask. The confirmation in txtPasswortBis
' is therefore checked against the stored value, not the box. Typing a confirmation enables OK;
' closing the form ends the program, so OK only hides it.
Option Strict On
Option Explicit On 
Public Class frmNeuerBenutzer
    ''' <summary>
    ''' Snapshot of the confirmation box, taken on leaving it and then compared with the stored
    ''' password.
    ''' </summary>
    Dim txtPasswortBisText As String
    Dim strOrganisation As String
    ''' <summary>
    ''' Kept after Load so that txtBenutzer_Leave can restore the same default when the field is
    ''' emptied.
    ''' </summary>
    Dim strRegisteredUser As String
    '*** Programm Name
    Private Sub frmNeuerBenutzer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Text = strProgrammName
        Me.Text = strProgrammName

        lblLanrotoSoftware.Text = LanrotoSoftwareText

        '*** Lbl Achtung
        lblAchtung.Text = NeuerBenutzer.Urheberrecht

        lblAnmeldeIfno.Text = "Willkommen bei " & strProgrammName & Environment.NewLine & Environment.NewLine
        lblAnmeldeIfno.Text = "Willkommen bei " & strProgrammName & Environment.NewLine & Environment.NewLine & _
           "Sie möchten L-N-K testen, ohne erst eigene Daten eintragen zu müssen?" & Environment.NewLine & _
           "Dann sehen Sie sich bitte die Beispiel-Datenbank an, die Sie schon von der Präsentation her kennen." & Environment.NewLine & _
           Space(15) & "Melden Sie sich dafür wie folgt an:" & Environment.NewLine & Space(60) & _
           "Benutzer:  Beispiel" & Environment.NewLine & Space(60) & _
           "Kennwort: beispiel" & Environment.NewLine & Space(15) & _
           "Wie in der Online-Präsentation, blättern Sie zu dem Schuljahr 2003/2004."
        ' Registrierter Name
        strRegisteredUser = HardwareAndSystemWin32(Verwaltung.ExecutableVerzeichnisname, "Win32_OperatingSystem", "RegisteredUser")
        ' In VB, comparing a string with Nothing treats an empty string as Nothing, so an empty
        ' result also falls back to "Lanroto01".
        If strRegisteredUser <> Nothing Then
            txtBenutzer.Text = strRegisteredUser
        Else
            txtBenutzer.Text = "Lanroto01"
        End If
        ' The organisation is read once here and reused by txtName_Leave when the owner name is
        ' blanked.
        strOrganisation = HardwareAndSystemWin32(Verwaltung.ExecutableVerzeichnisname, "Win32_OperatingSystem", "Organization")
        If strOrganisation <> Nothing Then
            ' Example: user "Lanroto01" and organisation "Schule" give the owner name "Lanroto01-Schule".
            txtBesitzer.Text = txtBenutzer.Text & "-" & strOrganisation
        Else
            txtBesitzer.Text = txtBenutzer.Text
        End If

        ' OK stays off until something is typed into the confirmation box.
        cmdOKNeuerBenutzer.Enabled = False
        txtPasswortNeu.Select()
        txtPasswortNeu.Focus()


    End Sub

    ''' <summary>
    ''' End stops the whole process, so any path that should keep the program running must hide the
    ''' form rather than close it.
    ''' </summary>
    Private Sub frmNeuerBenutzer_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        End
    End Sub

    '*** Wenn Text geändert wird
    Private Sub txtPasswortNeu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPasswortNeu.TextChanged
        ' This also runs when the Leave handlers set a mask or clear the box, so the confirmation
        ' box is re-enabled each time.
        txtPasswortBis.Enabled = True
        '*** cmdOK Prüfung ob Enabled werden darf
        If txtBenutzer.Text <> Passwort.Benutzernamen Then
            cmdOKNeuerBenutzer.Enabled = False
        End If


    End Sub
    Private Sub txtPasswortNeu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswortNeu.Leave
        '*** Wenn Text kleiner als 3 Zeichen ist
        If txtPasswortNeu.Text <> Nothing And Not IsBlank(txtPasswortNeu.Text) And txtPasswortNeu.Text.Length < 3 And txtPasswortNeu.Text.Length >= 0 Then
            ' Texts of one or two characters are rejected; empty or blank input skips both
            ' branches and keeps nothing.
            Message.Passwort.ZuKurz()
            txtPasswortNeu.Text = Nothing
            txtPasswortNeu.Enabled = True
            txtPasswortBis.Enabled = False
            txtPasswortNeu.Select()
        ElseIf txtPasswortNeu.Text <> Nothing Then
            ' The real password is kept here before the box text is replaced, because the mask
            ' below overwrites it.
            Passwort.BenutzerkennwortNeu = txtPasswortNeu.Text
            If txtPasswortNeu.Text <> Nothing Then
                txtPasswortNeu.Text = "Geheim Passpoword"
            End If
            txtPasswortNeu.Enabled = False
        End If
    End Sub

    Private Sub txtPasswortBis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPasswortBis.TextChanged
        cmdOKNeuerBenutzer.Enabled = True
    End Sub
    ''' <summary>
    ''' Disabling the box first means focus cannot return to it until the new-password branch
    ''' re-enables it.
    ''' </summary>
    Private Sub txtPasswortBis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswortBis.Leave
        txtPasswortBis.Enabled = False
        txtPasswortBisText = txtPasswortBis.Text
        '*** Falls Passwort und Bestätigung nicht übereinstimmen
        If (txtPasswortNeu.Text = Nothing And txtPasswortBisText <> Nothing) Or (txtPasswortNeu.Text <> Nothing And Passwort.BenutzerkennwortNeu <> txtPasswortBisText) Then
            Message.Passwort.NichtUeberein()
            txtPasswortBis.Text = Nothing
            ' Clearing this box fires its TextChanged handler, which re-enables txtPasswortBis;
            ' the next lines must run after it to set the final state.
            txtPasswortNeu.Text = Nothing
            If txtBenutzer.Text <> Passwort.Benutzernamen Then cmdOKNeuerBenutzer.Enabled = False
            txtPasswortNeu.Enabled = True
            txtPasswortBis.Enabled = False
            txtPasswortNeu.Select()
        ElseIf txtPasswortBis.Text <> Nothing Then
            ' Setting the mask fires txtPasswortBis_TextChanged, which enables OK.
            txtPasswortBis.Text = "Geheim Passpoword"
            txtPasswortNeu.Enabled = False
            txtPasswortBis.Enabled = False
        End If

    End Sub

    Private Sub cmdOKNeuerBenutzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKNeuerBenutzer.Click
        '*** Speicher Pfade und Datenbanken in Tabelle 
        If Passwort.BenutzernamenNeu(txtBenutzer.Text) = True Then
            NeuerBenutzer.Besitzername = txtBesitzer.Text
            NeuerBenutzer.NeueBenutzerPfad()
            ' If the path cannot be created, the owner name is cleared and nothing is saved, so
            ' the user can enter a different owner.
            If NeuerBenutzer.PfadErstellen() = False Then
                txtBesitzer.Text = Nothing
                txtBesitzer.Select()
                txtBesitzer.Focus()
                Exit Sub
            End If
            Passwort.Speichern()
            ' DBSpeichern runs both before and after the connection form is shown and Speichern2
            ' runs.
            NeuerBenutzer.DBSpeichern()
            Dim frmAdo As System.Windows.Forms.Form = New frmAdoConnection()
            frmAdo.Show()
            NeuerBenutzer.Speichern2()
            NeuerBenutzer.DBSpeichern()
        Else
            txtBenutzer.Select()
            txtBenutzer.Focus()
            Exit Sub
        End If
        ' Hide rather than Close, since the Closed handler would end the program.
        Me.Hide()
    End Sub

    Private Sub txtBenutzer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenutzer.Leave
        ' A cleared or blank user name is replaced by the same default chosen at Load.
        If txtBenutzer.Text = Nothing Or IsBlank(txtBenutzer.Text) Then
            Message.NeuerBenutzer.BenutzerPflichteingabe()
            If strRegisteredUser <> Nothing Then
                txtBenutzer.Text = strRegisteredUser
            Else
                txtBenutzer.Text = "Lanroto01"
            End If
            txtBenutzer.Select()
            txtBenutzer.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the owner name from the current user name, which may differ from the one used at
    ''' Load.
    ''' </summary>
    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBesitzer.Leave
        If txtBesitzer.Text = Nothing Or IsBlank(txtBesitzer.Text) Then
            Message.NeuerBenutzer.NamePflichteingabe()
            If strOrganisation <> Nothing Then
                txtBesitzer.Text = txtBenutzer.Text & "-" & strOrganisation
            Else
                txtBesitzer.Text = txtBenutzer.Text
            End If
            txtBesitzer.Select()
            txtBesitzer.Focus()
        End If
    End Sub
End Class
