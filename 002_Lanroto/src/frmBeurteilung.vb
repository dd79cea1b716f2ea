''' <summary>
''' Edits the settings of one assessment in a dialog window. On load, the fields and
''' strBeurteilungsart are handed to Beurteilung.DefHolen, and the correction method then decides
''' which controls stay editable. While the user edits, the two radio buttons and the method combo
''' enable, fill or clear the dependent maximum and grading-key fields. The weight check switches
''' the OK button on or off. OK passes every field plus strBeurteilungsart to
''' Beurteilung.Uebernehmen and hides the form.
''' </summary>
Public Class frmBeurteilung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Name of the chosen radio button, radbEinzelnoten or radbKorrekturhilfe, and is the
    ''' value passed to DefHolen and Uebernehmen.
    ''' </summary>
    Dim strBeurteilungsart As String

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region


    Private Sub frmBeurteilung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window title is the program name followed by the assessment suffix.
        Me.Text = strProgrammName & " / Beurteilung"

        'Feldinhalte holen
        Beurteilung.DefHolen(txtBezeichnung.Text, _
                              txtGewichtung.Text, _
                              cboKategorie.Text, _
                              strBeurteilungsart, _
                              txtKommentar.Text, _
                              cboKorrekturmethode.Text, _
                              txtMaxPunkteFehler.Text, _
                              cboNotenschluessel.Text)
        txtKlasse.Text = strKlasseAktuelleStunde
        txtFach.Text = strFachAktuelleStunde
        ' Method "Punkte" with an empty maximum is treated as single grades: method and key are
        ' cleared, but the radio buttons keep their state.
        If cboKorrekturmethode.Text.ToLower = "Punkte".ToLower And txtMaxPunkteFehler.Text = Nothing Then
            cboKorrekturmethode.Text = Nothing
            cboNotenschluessel.Text = Nothing
            strBeurteilungsart = radbEinzelnoten.Name
        ElseIf txtKommentar.Text = "Notendurchschnitt" Then
            ' Here everything except the weight and the method combo is locked. strBeurteilungsart
            ' keeps whatever it held after DefHolen.
            radbEinzelnoten.Checked = False
            radbKorrekturhilfe.Checked = False
            radbEinzelnoten.Enabled = False
            radbKorrekturhilfe.Enabled = False
            txtMaxPunkteFehler.Enabled = False
            cboNotenschluessel.Enabled = False
            txtBezeichnung.Enabled = False
            txtKommentar.Enabled = False
            cboKategorie.Enabled = False
        ElseIf cboKorrekturmethode.Text = Nothing Then
            ' An empty method means single grades. The radio buttons are locked, so the assessment
            ' type cannot be switched afterwards.
            radbEinzelnoten.Checked = True
            radbEinzelnoten.Enabled = False
            radbKorrekturhilfe.Enabled = False
            txtMaxPunkteFehler.Enabled = False
            cboNotenschluessel.Enabled = False
            strBeurteilungsart = radbEinzelnoten.Name
        ElseIf cboKorrekturmethode.Text.ToLower = "Noten".ToLower Then
            ' Grading by "Noten" needs neither a maximum nor a grading key, so both stay disabled.
            radbKorrekturhilfe.Checked = True
            radbEinzelnoten.Enabled = False
            radbKorrekturhilfe.Enabled = False
            txtMaxPunkteFehler.Enabled = False
            cboNotenschluessel.Enabled = False
            strBeurteilungsart = radbKorrekturhilfe.Name
        ElseIf cboKorrekturmethode.Text.ToLower = "Punkte".ToLower Or _
                cboKorrekturmethode.Text.ToLower = "Fehler".ToLower Then
            ' For "Punkte" or "Fehler" only the grading key stays changeable. The maximum is
            ' locked. Comparisons are case-insensitive, so "punkte" matches too.
            radbKorrekturhilfe.Checked = True
            radbEinzelnoten.Enabled = False
            radbKorrekturhilfe.Enabled = False
            txtMaxPunkteFehler.Enabled = False
            cboNotenschluessel.Enabled = True
            strBeurteilungsart = radbKorrekturhilfe.Name
        End If

    End Sub

    Private Sub txtBezeichnung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBezeichnung.TextChanged

    End Sub

    Private Sub txtGewichtung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGewichtung.TextChanged
        ' Checks run in order: integer, then non-empty, then the range 1 to 200. CInt only runs
        ' once the integer check has passed. Each failure disables OK, shows the message and puts
        ' focus back. For example, "0" fails the range check, while "150" enables OK.
        If Not IsInteger(txtGewichtung.Text) Then
            cmdOK.Enabled = False
            Message.Noten.Beurteilung()
            txtGewichtung.Select()
        ElseIf txtGewichtung.Text = Nothing Then
            cmdOK.Enabled = False
            Message.Noten.Beurteilung()
            txtGewichtung.Select()
        ElseIf Not ((CInt(txtGewichtung.Text) >= 1) And (CInt(txtGewichtung.Text) <= 200)) Then
            cmdOK.Enabled = False
            Message.Noten.Beurteilung()
            txtGewichtung.Select()
        Else
            cmdOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Hands all current field values to Beurteilung.Uebernehmen before reporting OK to the caller.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Beurteilung.Uebernehmen(txtBezeichnung.Text, _
                                txtGewichtung.Text, _
                                cboKategorie.Text, _
                                strBeurteilungsart, _
                                txtKommentar.Text, _
                                cboKorrekturmethode.Text, _
                                txtMaxPunkteFehler.Text, _
                                cboNotenschluessel.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        ' Hides without calling Uebernehmen, so edits are not passed on.
        Me.Hide()
    End Sub

    Private Sub radbKorrekturhilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radbKorrekturhilfe.Click
        strBeurteilungsart = radbKorrekturhilfe.Name
        cboKorrekturmethode.Enabled = True
        lblKorrekturmethode.Enabled = True
        ' Preselects the first method, which needs at least one item in the list. Setting Text
        ' raises TextChanged, so "Punkte" or "Fehler" brings the default maximum and key with it.
        cboKorrekturmethode.Text = CStr(cboKorrekturmethode.Items(0))
    End Sub

    Private Sub radbEinzelnoten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radbEinzelnoten.Click
        ' Switching to single grades disables and empties the method, maximum and key fields.
        strBeurteilungsart = radbEinzelnoten.Name
        cboKorrekturmethode.Enabled = False
        lblKorrekturmethode.Enabled = False
        cboKorrekturmethode.Text = Nothing
        lblMaxPunkteFehler.Enabled = False
        txtMaxPunkteFehler.Enabled = False
        txtMaxPunkteFehler.Text = Nothing
        lblNotenschluessel.Enabled = False
        cboNotenschluessel.Enabled = False
        cboNotenschluessel.Text = Nothing
    End Sub

    Private Sub cboKorrekturmethode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKorrekturmethode.TextChanged
        ' Unlike the load logic, these comparisons are case-sensitive. Empty or other text matches
        ' no branch and leaves the controls as they are.
        If cboKorrekturmethode.Text = "Punkte" Or cboKorrekturmethode.Text = "Fehler" Then
            lblMaxPunkteFehler.Enabled = True
            txtMaxPunkteFehler.Enabled = True
            ' Defaults: a maximum of 60 and the "Linear" key.
            txtMaxPunkteFehler.Text = "60"
            lblNotenschluessel.Enabled = True
            cboNotenschluessel.Enabled = True
            cboNotenschluessel.Text = "Linear"
        ElseIf cboKorrekturmethode.Text = "Noten" Then
            lblMaxPunkteFehler.Enabled = False
            txtMaxPunkteFehler.Enabled = False
            txtMaxPunkteFehler.Text = Nothing
            lblNotenschluessel.Enabled = False
            cboNotenschluessel.Enabled = False
            cboNotenschluessel.Text = Nothing
        End If
    End Sub

    Private Sub cmdUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmenAllgemein.Click

    End Sub

End Class
