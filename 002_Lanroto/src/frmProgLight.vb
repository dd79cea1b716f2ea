''' <summary>
''' A registration dialog that shows the owner, the customer number and a PHN read at load time,
''' lets the user generate a new PHN, and checks an entered registration ID when OK is clicked. The
''' load handler enables the ID box and the OK button only when a stored PHN exists. Generating a
''' PHN enables OK. Closing reports Cancel unless OK was set.
''' </summary>
Public Class frmProgLight

	Private Sub frmProgLight_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
		Handles MyBase.Load

		Me.Text = strProgrammName & " / " & InitializeLanroto.Freeware
		lblLanrotoSoftware.Text = LanrotoSoftwareText
		Dim strMainFormularname As String

		' Centres horizontally, one pixel right. Vertically it sits one form height above the
		' screen centre plus 60; a 1080-pixel screen and a 300-pixel form give 540 - 300 + 60 =
		' 300.
		Me.Location = New System.Drawing.Point((Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2) + 1, (Screen.PrimaryScreen.Bounds.Height / 2 - Me.Height) + 60)
		lblBesitzer.Text = NeuerBenutzer.Besitzername
		KundenNummer = KundenNummerLesen()
		' In VB string comparison an empty string equals Nothing, so an empty customer number also
		' shows the strTest30Dni placeholder that the OK handler tests for.
		If KundenNummer <> Nothing Then
			lblKundenNrErstellt.Text = KundenNummer
		Else
			lblKundenNrErstellt.Text = strTest30Dni
		End If


		strMainFormularname = PHNLesen()

		If strMainFormularname <> Nothing Then
			txtPHN.Text = strMainFormularname
			txtProgrammregistrierungID.Enabled = True
		Else
			txtPHN.Text = strTest30Dni
			' With no stored PHN, OK stays disabled until cmdPHNerstellen generates one.
			txtProgrammregistrierungID.Enabled = False
			cmdOKLightVersion.Enabled = False
		End If


	End Sub

	'Neue PHN generieren
	Private Sub cmdPHNerstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPHNerstellen.Click
		PHNErstrellen(lblKundenNrErstellt, txtPHN)
		cmdOKLightVersion.Enabled = True
	End Sub

	Private Sub cmdOKLightVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKLightVersion.Click
		'PHN überprüfen
		If lblKundenNrErstellt.Text = strTest30Dni Or txtPHN.Text = strTest30Dni Then
			Me.DialogResult = DialogResult.Cancel
			Ende()
			'Überprügung der Programmregistrierungsnummer
		ElseIf ProgRegPor(txtProgrammregistrierungID.Text) = False Then
			Me.DialogResult = DialogResult.Cancel
			Ende()
		End If

		Me.DialogResult = DialogResult.OK
		Me.Hide()



		Me.Dispose()
	End Sub

	Private Sub cmdAbbrechenLightVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechenLightVersion.Click
		Me.DialogResult = DialogResult.Cancel

	End Sub
	Private Sub frmProgLight_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		' A close by any other route, such as the window's close box, reports Cancel to the
		' caller.
		If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		End If

	End Sub
End Class
