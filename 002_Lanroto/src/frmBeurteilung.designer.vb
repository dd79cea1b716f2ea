Partial Class frmBeurteilung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdUebernehmenAllgemein As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents txtKlasse As System.Windows.Forms.TextBox
    Friend WithEvents txtFach As System.Windows.Forms.TextBox
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents txtGewichtung As System.Windows.Forms.TextBox
    Friend WithEvents lblKlasse As System.Windows.Forms.Label
    Friend WithEvents lblFach As System.Windows.Forms.Label
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents lblGewichtung As System.Windows.Forms.Label
    Friend WithEvents lblKategorie As System.Windows.Forms.Label
    Friend WithEvents cboKategorie As System.Windows.Forms.ComboBox
    Friend WithEvents lblKommentar As System.Windows.Forms.Label
    Friend WithEvents txtKommentar As System.Windows.Forms.TextBox
    Friend WithEvents lblBeurteilungsart As System.Windows.Forms.Label
    Friend WithEvents radbEinzelnoten As System.Windows.Forms.RadioButton
    Friend WithEvents radbKorrekturhilfe As System.Windows.Forms.RadioButton
    Friend WithEvents lblKorrekturmethode As System.Windows.Forms.Label
    Friend WithEvents cboKorrekturmethode As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaxPunkteFehler As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxPunkteFehler As System.Windows.Forms.Label
    Friend WithEvents cboNotenschluessel As System.Windows.Forms.ComboBox
    Friend WithEvents lblNotenschluessel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBeurteilung))
        Me.cmdUebernehmenAllgemein = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblKlasse = New System.Windows.Forms.Label()
        Me.txtKlasse = New System.Windows.Forms.TextBox()
        Me.txtFach = New System.Windows.Forms.TextBox()
        Me.lblFach = New System.Windows.Forms.Label()
        Me.txtBezeichnung = New System.Windows.Forms.TextBox()
        Me.lblBezeichnung = New System.Windows.Forms.Label()
        Me.txtGewichtung = New System.Windows.Forms.TextBox()
        Me.lblGewichtung = New System.Windows.Forms.Label()
        Me.lblKategorie = New System.Windows.Forms.Label()
        Me.cboKategorie = New System.Windows.Forms.ComboBox()
        Me.lblKommentar = New System.Windows.Forms.Label()
        Me.txtKommentar = New System.Windows.Forms.TextBox()
        Me.lblBeurteilungsart = New System.Windows.Forms.Label()
        Me.radbEinzelnoten = New System.Windows.Forms.RadioButton()
        Me.radbKorrekturhilfe = New System.Windows.Forms.RadioButton()
        Me.lblKorrekturmethode = New System.Windows.Forms.Label()
        Me.cboKorrekturmethode = New System.Windows.Forms.ComboBox()
        Me.txtMaxPunkteFehler = New System.Windows.Forms.TextBox()
        Me.lblMaxPunkteFehler = New System.Windows.Forms.Label()
        Me.cboNotenschluessel = New System.Windows.Forms.ComboBox()
        Me.lblNotenschluessel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdUebernehmenAllgemein
        '
        Me.cmdUebernehmenAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUebernehmenAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenAllgemein.Location = New System.Drawing.Point(216, 460)
        Me.cmdUebernehmenAllgemein.Name = "cmdUebernehmenAllgemein"
        Me.cmdUebernehmenAllgemein.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenAllgemein.TabIndex = 6
        Me.cmdUebernehmenAllgemein.Text = "Übernehmen"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbrechen.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechen.Location = New System.Drawing.Point(112, 460)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.TabIndex = 5
        Me.cmdAbbrechen.Text = "Abbrechen"
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.Location = New System.Drawing.Point(16, 460)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        '
        'lblKlasse
        '
        Me.lblKlasse.Location = New System.Drawing.Point(24, 50)
        Me.lblKlasse.Name = "lblKlasse"
        Me.lblKlasse.Size = New System.Drawing.Size(104, 24)
        Me.lblKlasse.TabIndex = 7
        Me.lblKlasse.Text = "Klasse"
        '
        'txtKlasse
        '
        Me.txtKlasse.Enabled = False
        Me.txtKlasse.Location = New System.Drawing.Point(152, 50)
        Me.txtKlasse.Name = "txtKlasse"
        Me.txtKlasse.Size = New System.Drawing.Size(96, 20)
        Me.txtKlasse.TabIndex = 8
        Me.txtKlasse.Text = "txtKlasse"
        '
        'txtFach
        '
        Me.txtFach.Enabled = False
        Me.txtFach.Location = New System.Drawing.Point(152, 90)
        Me.txtFach.Name = "txtFach"
        Me.txtFach.Size = New System.Drawing.Size(96, 20)
        Me.txtFach.TabIndex = 10
        Me.txtFach.Text = "txtFach"
        '
        'lblFach
        '
        Me.lblFach.Location = New System.Drawing.Point(24, 90)
        Me.lblFach.Name = "lblFach"
        Me.lblFach.Size = New System.Drawing.Size(104, 24)
        Me.lblFach.TabIndex = 9
        Me.lblFach.Text = "Fach"
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Location = New System.Drawing.Point(152, 130)
        Me.txtBezeichnung.MaxLength = 5
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(96, 20)
        Me.txtBezeichnung.TabIndex = 12
        Me.txtBezeichnung.Text = "sch1"
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.Location = New System.Drawing.Point(24, 130)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(104, 24)
        Me.lblBezeichnung.TabIndex = 11
        Me.lblBezeichnung.Text = "Bezeichnung"
        '
        'txtGewichtung
        '
        Me.txtGewichtung.Location = New System.Drawing.Point(152, 170)
        Me.txtGewichtung.MaxLength = 3
        Me.txtGewichtung.Name = "txtGewichtung"
        Me.txtGewichtung.Size = New System.Drawing.Size(96, 20)
        Me.txtGewichtung.TabIndex = 14
        Me.txtGewichtung.Text = "100"
        '
        'lblGewichtung
        '
        Me.lblGewichtung.Location = New System.Drawing.Point(24, 170)
        Me.lblGewichtung.Name = "lblGewichtung"
        Me.lblGewichtung.Size = New System.Drawing.Size(104, 24)
        Me.lblGewichtung.TabIndex = 13
        Me.lblGewichtung.Text = "Gewichtung"
        '
        'lblKategorie
        '
        Me.lblKategorie.Location = New System.Drawing.Point(24, 210)
        Me.lblKategorie.Name = "lblKategorie"
        Me.lblKategorie.Size = New System.Drawing.Size(104, 24)
        Me.lblKategorie.TabIndex = 15
        Me.lblKategorie.Text = "Kategorie"
        '
        'cboKategorie
        '
        Me.cboKategorie.Items.AddRange(New Object() {"schriftlich", "mündlich"})
        Me.cboKategorie.Location = New System.Drawing.Point(152, 210)
        Me.cboKategorie.Name = "cboKategorie"
        Me.cboKategorie.Size = New System.Drawing.Size(96, 21)
        Me.cboKategorie.TabIndex = 16
        Me.cboKategorie.Text = "schriftlich"
        '
        'lblKommentar
        '
        Me.lblKommentar.Location = New System.Drawing.Point(24, 250)
        Me.lblKommentar.Name = "lblKommentar"
        Me.lblKommentar.Size = New System.Drawing.Size(104, 24)
        Me.lblKommentar.TabIndex = 17
        Me.lblKommentar.Text = "Kommentar"
        '
        'txtKommentar
        '
        Me.txtKommentar.Location = New System.Drawing.Point(152, 250)
        Me.txtKommentar.MaxLength = 255
        Me.txtKommentar.Name = "txtKommentar"
        Me.txtKommentar.Size = New System.Drawing.Size(96, 20)
        Me.txtKommentar.TabIndex = 18
        Me.txtKommentar.Text = "Kommentar"
        '
        'lblBeurteilungsart
        '
        Me.lblBeurteilungsart.Location = New System.Drawing.Point(24, 290)
        Me.lblBeurteilungsart.Name = "lblBeurteilungsart"
        Me.lblBeurteilungsart.Size = New System.Drawing.Size(104, 24)
        Me.lblBeurteilungsart.TabIndex = 19
        Me.lblBeurteilungsart.Text = "Beurteilungsart"
        '
        'radbEinzelnoten
        '
        Me.radbEinzelnoten.Checked = True
        Me.radbEinzelnoten.Location = New System.Drawing.Point(152, 280)
        Me.radbEinzelnoten.Name = "radbEinzelnoten"
        Me.radbEinzelnoten.TabIndex = 20
        Me.radbEinzelnoten.TabStop = True
        Me.radbEinzelnoten.Text = "Einzelnoten"
        '
        'radbKorrekturhilfe
        '
        Me.radbKorrekturhilfe.Location = New System.Drawing.Point(152, 304)
        Me.radbKorrekturhilfe.Name = "radbKorrekturhilfe"
        Me.radbKorrekturhilfe.TabIndex = 21
        Me.radbKorrekturhilfe.Text = "Korrekturhilfe"
        '
        'lblKorrekturmethode
        '
        Me.lblKorrekturmethode.Enabled = False
        Me.lblKorrekturmethode.Location = New System.Drawing.Point(24, 330)
        Me.lblKorrekturmethode.Name = "lblKorrekturmethode"
        Me.lblKorrekturmethode.Size = New System.Drawing.Size(104, 24)
        Me.lblKorrekturmethode.TabIndex = 22
        Me.lblKorrekturmethode.Text = "Korrekturmethode"
        '
        'cboKorrekturmethode
        '
        Me.cboKorrekturmethode.Enabled = False
        Me.cboKorrekturmethode.Items.AddRange(New Object() {"Noten", "Punkte", "Fehler"})
        Me.cboKorrekturmethode.Location = New System.Drawing.Point(152, 330)
        Me.cboKorrekturmethode.Name = "cboKorrekturmethode"
        Me.cboKorrekturmethode.Size = New System.Drawing.Size(96, 21)
        Me.cboKorrekturmethode.TabIndex = 23
        Me.cboKorrekturmethode.Text = "Punkte"
        '
        'txtMaxPunkteFehler
        '
        Me.txtMaxPunkteFehler.Enabled = False
        Me.txtMaxPunkteFehler.Location = New System.Drawing.Point(152, 370)
        Me.txtMaxPunkteFehler.MaxLength = 255
        Me.txtMaxPunkteFehler.Name = "txtMaxPunkteFehler"
        Me.txtMaxPunkteFehler.Size = New System.Drawing.Size(96, 20)
        Me.txtMaxPunkteFehler.TabIndex = 25
        Me.txtMaxPunkteFehler.Text = ""
        '
        'lblMaxPunkteFehler
        '
        Me.lblMaxPunkteFehler.Enabled = False
        Me.lblMaxPunkteFehler.Location = New System.Drawing.Point(24, 370)
        Me.lblMaxPunkteFehler.Name = "lblMaxPunkteFehler"
        Me.lblMaxPunkteFehler.Size = New System.Drawing.Size(104, 24)
        Me.lblMaxPunkteFehler.TabIndex = 24
        Me.lblMaxPunkteFehler.Text = "Max. Punkte/Fehler"
        '
        'cboNotenschluessel
        '
        Me.cboNotenschluessel.Enabled = False
        Me.cboNotenschluessel.Items.AddRange(New Object() {"Linear"})
        Me.cboNotenschluessel.Location = New System.Drawing.Point(152, 416)
        Me.cboNotenschluessel.Name = "cboNotenschluessel"
        Me.cboNotenschluessel.Size = New System.Drawing.Size(96, 21)
        Me.cboNotenschluessel.TabIndex = 27
        '
        'lblNotenschluessel
        '
        Me.lblNotenschluessel.Enabled = False
        Me.lblNotenschluessel.Location = New System.Drawing.Point(24, 416)
        Me.lblNotenschluessel.Name = "lblNotenschluessel"
        Me.lblNotenschluessel.Size = New System.Drawing.Size(104, 24)
        Me.lblNotenschluessel.TabIndex = 26
        Me.lblNotenschluessel.Text = "Notenschlüssel"
        '
        'frmBeurteilung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(304, 495)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboNotenschluessel, Me.lblNotenschluessel, Me.txtMaxPunkteFehler, Me.lblMaxPunkteFehler, Me.cboKorrekturmethode, Me.lblKorrekturmethode, Me.radbKorrekturhilfe, Me.radbEinzelnoten, Me.lblBeurteilungsart, Me.txtKommentar, Me.lblKommentar, Me.cboKategorie, Me.lblKategorie, Me.txtGewichtung, Me.lblGewichtung, Me.txtBezeichnung, Me.lblBezeichnung, Me.txtFach, Me.lblFach, Me.txtKlasse, Me.lblKlasse, Me.cmdUebernehmenAllgemein, Me.cmdAbbrechen, Me.cmdOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBeurteilung"
        Me.ShowInTaskbar = False
        Me.Text = "LehrerNotenKalender - Beurteilung"
        Me.ResumeLayout(False)

    End Sub

End Class
