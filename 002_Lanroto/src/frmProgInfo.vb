' Info dialog that shows program, licence and customer details, all read once in Load. The version
' code from Verwaltung.LanrotoVersionPor selects extra title or label text. Owner name, customer
' number and PHN each fall back to strTest30Dni when none is stored. The PHN button passes the
' customer number label and the PHN box to Verwaltung.PHNErstrellen. OK closes the dialog by
' setting DialogResult.
Option Strict Off
Option Explicit On 
Partial Public Class frmProgInfo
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
	'----------------------------------------------------
#Region "frmProgInfo_Load - Laden der Form "
	Private Sub frmProgInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

           ' The value read by LanrotoVersionLesen is mapped to a number; 4 adds the freeware
           ' text, 0 adds the trial text to the title, and 2 disables the PHN box.
           Dim VersionNr As Integer = Verwaltung.LanrotoVersionPor(Verwaltung.LanrotoVersionLesen)

           Me.Text = strProgrammName & " / Info"
           lblLanrotoSoftware.Text = LanrotoSoftwareText

           If VersionNr = 4 Then
               lblLanrotoSoftware.Text &= "  Freeware Version"
           ElseIf VersionNr = 0 Then
               Me.Text = Me.Text & "   -  " & strTest30Dni
           End If

           lblCopyright.Text = CopyRight

           lblAchtung.Text = NeuerBenutzer.Urheberrecht
           lblLizenz.Text = "Dieses Produkt wurde  lizenziert für :"

           If VersionNr = 2 Then
               ' The PHN block at the end of Load sets Enabled again from whether a PHN was read.
               txtPHN.Enabled = False
           End If


           ' VB compares a Nothing String as equal to an empty one, so an empty owner name also
           ' shows the trial text.
           If NeuerBenutzer.Besitzername <> Nothing Then
               lblBesitzer.Text = NeuerBenutzer.Besitzername
           Else
               lblBesitzer.Text = strTest30Dni
           End If

           ' Re-read on every load and stored in the shared Verwaltung.KundenNummer, so other code
           ' sees the value shown here.
           Verwaltung.KundenNummer = Verwaltung.KundenNummerLesen()

           If Verwaltung.KundenNummer <> Nothing Then
               lblKundenNrErstellt.Text = Verwaltung.KundenNummer
           Else
               lblKundenNrErstellt.Text = strTest30Dni

           End If

           ' ---------------
           Dim v_PHN As String
           v_PHN = Verwaltung.PHNLesen
           ' With a stored PHN the box shows it and is enabled; without one it shows the trial
           ' text and is disabled.
           If v_PHN <> Nothing Then
               txtPHN.Text = v_PHN
               txtPHN.Enabled = True
           Else
               txtPHN.Text = strTest30Dni
               txtPHN.Enabled = False
           End If

	End Sub
#End Region
	'----------------------------------------------------------------------------
#Region " cmdPHNerstellen_click - PHN erstellen"
	Private Sub cmdPHNerstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPHNerstellen.Click
		' The box's Enabled state follows the Boolean returned by PHNErstrellen, which also
		' receives the label and the text box.
		txtPHN.Enabled = Verwaltung.PHNErstrellen(lblKundenNrErstellt, txtPHN)
	End Sub
#End Region
	'----------------------------------------------------------------------------
#Region " cmdOKInfo  - Schliessen"
	Private Sub cmdOKInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKInfo.Click
		' Ends the dialog without disposing it (a plain Hide leaves the main window disabled under
		' Mono). Load runs once per instance, so reopening the same instance shows the values read at
		' first show.
		Me.DialogResult = DialogResult.OK
	End Sub
#End Region

End Class
