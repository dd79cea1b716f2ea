Option Strict Off
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Math
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.IO.File
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.Management


Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()


        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJahresplan))

        '
        'TabPagePunktenschlüssel
        '
        Me.TabPagePunktenschlüssel.Size = New System.Drawing.Size(665, 297)
        Me.TabPagePunktenschlüssel.TabIndex = 4
        Me.TabPagePunktenschlüssel.Text = "Punkteschlüssel"
        Me.TabPagePunktenschlüssel.Visible = False
        '
        'cmdUebernehmenPunktenschluessel
        '
        Me.cmdUebernehmenPunktenschluessel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenPunktenschluessel.Enabled = False
        Me.cmdUebernehmenPunktenschluessel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdUebernehmenPunktenschluessel.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenPunktenschluessel.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenPunktenschluessel.Name = "cmdUebernehmenPunktenschluessel"
        Me.cmdUebernehmenPunktenschluessel.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenPunktenschluessel.TabIndex = 13
        Me.cmdUebernehmenPunktenschluessel.Text = "Übernehmen"
        '
        'cmdAbbrechenPunktenschluessel
        '
        Me.cmdAbbrechenPunktenschluessel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenPunktenschluessel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdAbbrechenPunktenschluessel.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenPunktenschluessel.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenPunktenschluessel.Name = "cmdAbbrechenPunktenschluessel"
        Me.cmdAbbrechenPunktenschluessel.TabIndex = 12
        Me.cmdAbbrechenPunktenschluessel.Text = "Abbrechen"
        '
        'cmdOKPunktenschluessel
        '
        Me.cmdOKPunktenschluessel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKPunktenschluessel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKPunktenschluessel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdOKPunktenschluessel.ForeColor = System.Drawing.Color.Black
        Me.cmdOKPunktenschluessel.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKPunktenschluessel.Name = "cmdOKPunktenschluessel"
        Me.cmdOKPunktenschluessel.TabIndex = 11
        Me.cmdOKPunktenschluessel.Text = "OK"
        '
        'flgrPunktenschluessel
        '
        Me.flgrPunktenschluessel.AllowEditing = False
        Me.flgrPunktenschluessel.BackColor = System.Drawing.SystemColors.Window
        Me.flgrPunktenschluessel.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "")
        Me.flgrPunktenschluessel.Location = New System.Drawing.Point(40, 24)
        Me.flgrPunktenschluessel.Name = "flgrPunktenschluessel"
        Me.flgrPunktenschluessel.Rows.Count = 10
        Me.flgrPunktenschluessel.ShowSort = False
        Me.flgrPunktenschluessel.Size = New System.Drawing.Size(170, 250)
        Me.flgrPunktenschluessel.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1," & _
            "ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Searc" & _
            "h{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorksp" & _
            "ace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{Ba" & _
            "ckColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
            "otal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrPunktenschluessel.TabIndex = 8
        '
        'cmdLoeschenPunktenschluessel
        '
        Me.cmdLoeschenPunktenschluessel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoeschenPunktenschluessel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdLoeschenPunktenschluessel.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenPunktenschluessel.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenPunktenschluessel.Name = "cmdLoeschenPunktenschluessel"
        Me.cmdLoeschenPunktenschluessel.TabIndex = 7
        Me.cmdLoeschenPunktenschluessel.Text = "Löschen"
        '
        'cmdAendernPunktenschluessel
        '
        Me.cmdAendernPunktenschluessel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernPunktenschluessel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdAendernPunktenschluessel.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernPunktenschluessel.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernPunktenschluessel.Name = "cmdAendernPunktenschluessel"
        Me.cmdAendernPunktenschluessel.TabIndex = 6
        Me.cmdAendernPunktenschluessel.Text = "Ändern"
        '
        'cmdNeuPunktenschluessel
        '
        Me.cmdNeuPunktenschluessel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNeuPunktenschluessel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdNeuPunktenschluessel.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuPunktenschluessel.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuPunktenschluessel.Name = "cmdNeuPunktenschluessel"
        Me.cmdNeuPunktenschluessel.TabIndex = 5
        Me.cmdNeuPunktenschluessel.Text = "Neu"
        '
        'TabPageBenuzer
        '
        Me.TabPageBenuzer.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageBenuzer.Controls.Add(Me.cmdLoeschenBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.cmdUebernehmenBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.cmdAbbrechenBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.cmdOKBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.cmdNeuBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.flgrBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.cmdAendernBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.lblPasswortBis)
        Me.TabPageBenuzer.Controls.Add(Me.txtPasswortBis)
        Me.TabPageBenuzer.Controls.Add(Me.lblPasswortNeu)
        Me.TabPageBenuzer.Controls.Add(Me.txtPasswortNeu)
        Me.TabPageBenuzer.Controls.Add(Me.lblBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.txtBenutzer)
        Me.TabPageBenuzer.Controls.Add(Me.lblPasswort)
        Me.TabPageBenuzer.Controls.Add(Me.txtPasswort)
        Me.TabPageBenuzer.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBenuzer.Name = "TabPageBenuzer"
        Me.TabPageBenuzer.Size = New System.Drawing.Size(665, 297)
        Me.TabPageBenuzer.TabIndex = 6
        Me.TabPageBenuzer.Text = "Benutzer"
        '
        'cmdLoeschenBenutzer
        '
        Me.cmdLoeschenBenutzer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoeschenBenutzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdLoeschenBenutzer.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenBenutzer.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenBenutzer.Name = "cmdLoeschenBenutzer"
        Me.cmdLoeschenBenutzer.TabIndex = 50
        Me.cmdLoeschenBenutzer.Text = "Löschen"
        Me.cmdLoeschenBenutzer.Visible = False
        '
        'cmdUebernehmenBenutzer
        '
        Me.cmdUebernehmenBenutzer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenBenutzer.Enabled = False
        Me.cmdUebernehmenBenutzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdUebernehmenBenutzer.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenBenutzer.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenBenutzer.Name = "cmdUebernehmenBenutzer"
        Me.cmdUebernehmenBenutzer.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenBenutzer.TabIndex = 49
        Me.cmdUebernehmenBenutzer.Text = "Übernehmen"
        '
        'cmdAbbrechenBenutzer
        '
        Me.cmdAbbrechenBenutzer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenBenutzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdAbbrechenBenutzer.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenBenutzer.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenBenutzer.Name = "cmdAbbrechenBenutzer"
        Me.cmdAbbrechenBenutzer.TabIndex = 48
        Me.cmdAbbrechenBenutzer.Text = "Abbrechen"
        '
        'cmdOKBenutzer
        '
        Me.cmdOKBenutzer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKBenutzer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKBenutzer.Enabled = False
        Me.cmdOKBenutzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdOKBenutzer.ForeColor = System.Drawing.Color.Black
        Me.cmdOKBenutzer.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKBenutzer.Name = "cmdOKBenutzer"
        Me.cmdOKBenutzer.TabIndex = 47
        Me.cmdOKBenutzer.Text = "OK"
        '
        'cmdNeuBenutzer
        '
        Me.cmdNeuBenutzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdNeuBenutzer.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuBenutzer.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuBenutzer.Name = "cmdNeuBenutzer"
        Me.cmdNeuBenutzer.TabIndex = 46
        Me.cmdNeuBenutzer.Text = "Neu"
        Me.cmdNeuBenutzer.Visible = False
        '
        'flgrBenutzer
        '
        Me.flgrBenutzer.BackColor = System.Drawing.SystemColors.Window
        Me.flgrBenutzer.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "")
        Me.flgrBenutzer.Location = New System.Drawing.Point(32, 176)
        Me.flgrBenutzer.Name = "flgrBenutzer"
        Me.flgrBenutzer.Rows.Count = 3
        Me.flgrBenutzer.Size = New System.Drawing.Size(154, 100)
        Me.flgrBenutzer.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1," & _
            "ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Searc" & _
            "h{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorksp" & _
            "ace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{Ba" & _
            "ckColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
            "otal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrBenutzer.TabIndex = 45
        Me.flgrBenutzer.Visible = False
        '
        'cmdAendernBenutzer
        '
        Me.cmdAendernBenutzer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernBenutzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(0, System.Drawing.FontStyle), CType(3, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.cmdAendernBenutzer.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernBenutzer.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernBenutzer.Name = "cmdAendernBenutzer"
        Me.cmdAendernBenutzer.TabIndex = 44
        Me.cmdAendernBenutzer.Text = "Ändern"
        '
        'lblPasswortBis
        '
        Me.lblPasswortBis.Location = New System.Drawing.Point(16, 136)
        Me.lblPasswortBis.Name = "lblPasswortBis"
        Me.lblPasswortBis.Size = New System.Drawing.Size(137, 16)
        Me.lblPasswortBis.TabIndex = 43
        Me.lblPasswortBis.Text = "Passwortbestätigung :"
        '
        'txtPasswortBis
        '
        Me.txtPasswortBis.BackColor = System.Drawing.SystemColors.Window
        Me.txtPasswortBis.Enabled = False
        Me.txtPasswortBis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPasswortBis.Location = New System.Drawing.Point(153, 136)
        Me.txtPasswortBis.MaxLength = 64
        Me.txtPasswortBis.Name = "txtPasswortBis"
        Me.txtPasswortBis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswortBis.Size = New System.Drawing.Size(176, 22)
        Me.txtPasswortBis.TabIndex = 42
        Me.txtPasswortBis.Text = ""
        '
        'lblPasswortNeu
        '
        Me.lblPasswortNeu.Location = New System.Drawing.Point(16, 104)
        Me.lblPasswortNeu.Name = "lblPasswortNeu"
        Me.lblPasswortNeu.Size = New System.Drawing.Size(120, 16)
        Me.lblPasswortNeu.TabIndex = 41
        Me.lblPasswortNeu.Text = "Passwort   neu :"
        '
        'txtPasswortNeu
        '
        Me.txtPasswortNeu.BackColor = System.Drawing.SystemColors.Window
        Me.txtPasswortNeu.Enabled = False
        Me.txtPasswortNeu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPasswortNeu.Location = New System.Drawing.Point(153, 104)
        Me.txtPasswortNeu.MaxLength = 64
        Me.txtPasswortNeu.Name = "txtPasswortNeu"
        Me.txtPasswortNeu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswortNeu.Size = New System.Drawing.Size(176, 22)
        Me.txtPasswortNeu.TabIndex = 40
        Me.txtPasswortNeu.Text = ""
        '
        'lblBenutzer
        '
        Me.lblBenutzer.Location = New System.Drawing.Point(16, 40)
        Me.lblBenutzer.Name = "lblBenutzer"
        Me.lblBenutzer.Size = New System.Drawing.Size(120, 16)
        Me.lblBenutzer.TabIndex = 39
        Me.lblBenutzer.Text = "Benutzer :"
        '
        'txtBenutzer
        '
        Me.txtBenutzer.BackColor = System.Drawing.SystemColors.Window
        Me.txtBenutzer.Enabled = False
        Me.txtBenutzer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBenutzer.HideSelection = False
        Me.txtBenutzer.Location = New System.Drawing.Point(153, 40)
        Me.txtBenutzer.MaxLength = 64
        Me.txtBenutzer.Name = "txtBenutzer"
        Me.txtBenutzer.Size = New System.Drawing.Size(176, 22)
        Me.txtBenutzer.TabIndex = 36
        Me.txtBenutzer.Text = ""
        '
        'lblPasswort
        '
        Me.lblPasswort.Location = New System.Drawing.Point(16, 72)
        Me.lblPasswort.Name = "lblPasswort"
        Me.lblPasswort.Size = New System.Drawing.Size(120, 16)
        Me.lblPasswort.TabIndex = 38
        Me.lblPasswort.Text = "Passwort   alt :"
        '
        'txtPasswort
        '
        Me.txtPasswort.BackColor = System.Drawing.SystemColors.Window
        Me.txtPasswort.Enabled = False
        Me.txtPasswort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPasswort.Location = New System.Drawing.Point(153, 72)
        Me.txtPasswort.MaxLength = 64
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswort.Size = New System.Drawing.Size(176, 22)
        Me.txtPasswort.TabIndex = 37
        Me.txtPasswort.Text = ""
        '
        'ImageListeIcons
        '
        Me.ImageListeIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListeIcons.ImageStream = CType(resources.GetObject("ImageListeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListeIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmnuSchueler
        '
        Me.cmnuSchueler.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuSchuelerItemSchuelerEinfügen, Me.cmnuSchuelerItemAendern, Me.cmnuSchuelerItemEinfügen, Me.cmnuSchuelerItemLoeschen, Me.cmnuSchuelerItemTrenzeichenKopieren, Me.cmnuSchuelerItemKopieren})
        '
        'cmnuSchuelerItemSchuelerEinfügen
        '
        Me.cmnuSchuelerItemSchuelerEinfügen.Index = 0
        Me.cmnuSchuelerItemSchuelerEinfügen.Text = "Schüler neu"
        '
        'cmnuSchuelerItemAendern
        '
        Me.cmnuSchuelerItemAendern.Index = 1
        Me.cmnuSchuelerItemAendern.Text = "Ändern"
        '
        'cmnuSchuelerItemEinfügen
        '
        Me.cmnuSchuelerItemEinfügen.Index = 2
        Me.cmnuSchuelerItemEinfügen.Text = "Einfügen"
        '
        'cmnuSchuelerItemLoeschen
        '
        Me.cmnuSchuelerItemLoeschen.Index = 3
        Me.cmnuSchuelerItemLoeschen.Text = "Löschen"
        '
        'cmnuSchuelerItemTrenzeichenKopieren
        '
        Me.cmnuSchuelerItemTrenzeichenKopieren.Index = 4
        Me.cmnuSchuelerItemTrenzeichenKopieren.Text = "-"
        '
        'cmnuSchuelerItemKopieren
        '
        Me.cmnuSchuelerItemKopieren.Index = 5
        Me.cmnuSchuelerItemKopieren.Text = "Kopieren"
        '
        'ToolBarRight
        '
        Me.ToolBarRight.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonFerien, Me.ToolBarButton1Separator, Me.ToolBarButtonStundeninhalte, Me.ToolBarButton2Separator, Me.ToolBarButtonNotenNotiz, Me.ToolBarButton3Separator, Me.ToolBarButtonSchuelerNotiz})
        Me.ToolBarRight.ButtonSize = New System.Drawing.Size(9, 9)
        Me.ToolBarRight.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarRight.DropDownArrows = True
        Me.ToolBarRight.ImageList = Me.ImageListeIcons
        Me.ToolBarRight.Location = New System.Drawing.Point(984, 520)
        Me.ToolBarRight.Name = "ToolBarRight"
        Me.ToolBarRight.ShowToolTips = True
        Me.ToolBarRight.Size = New System.Drawing.Size(23, 160)
        Me.ToolBarRight.TabIndex = 24
        '
        'ToolBarButtonFerien
        '
        Me.ToolBarButtonFerien.ImageIndex = 11
        Me.ToolBarButtonFerien.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonFerien.ToolTipText = "Ferien und Feiertage"
        '
        'ToolBarButton1Separator
        '
        Me.ToolBarButton1Separator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButtonStundeninhalte
        '
        Me.ToolBarButtonStundeninhalte.ImageIndex = 12
        Me.ToolBarButtonStundeninhalte.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonStundeninhalte.ToolTipText = "Stundeninhalte"
        '
        'ToolBarButton2Separator
        '
        Me.ToolBarButton2Separator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButtonNotenNotiz
        '
        Me.ToolBarButtonNotenNotiz.ImageIndex = 13
        Me.ToolBarButtonNotenNotiz.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonNotenNotiz.ToolTipText = "Notennotiz"
        '
        'ToolBarButton3Separator
        '
        Me.ToolBarButton3Separator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButtonSchuelerNotiz
        '
        Me.ToolBarButtonSchuelerNotiz.ImageIndex = 14
        Me.ToolBarButtonSchuelerNotiz.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonSchuelerNotiz.ToolTipText = "Schülernotiz"
        '
        'ToolBarTop
        '
        Me.ToolBarTop.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonSparatorAnf, Me.ToolBarButtonSpeichern, Me.ToolBarButtonSeitenasicht, Me.ToolBarButtonDrucken, Me.ToolBarButtonTagesInfo, Me.ToolBarButtonSeparatorN1})
        Me.ToolBarTop.ButtonSize = New System.Drawing.Size(9, 9)
        Me.ToolBarTop.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarTop.DropDownArrows = True
        Me.ToolBarTop.ImageList = Me.ImageListeIcons
        Me.ToolBarTop.Location = New System.Drawing.Point(8, 4)
        Me.ToolBarTop.Name = "ToolBarTop"
        Me.ToolBarTop.ShowToolTips = True
        Me.ToolBarTop.Size = New System.Drawing.Size(975, 28)
        Me.ToolBarTop.TabIndex = 25
        '
        'ToolBarButtonSparatorAnf
        '
        Me.ToolBarButtonSparatorAnf.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButtonSpeichern
        '
        Me.ToolBarButtonSpeichern.ImageIndex = 5
        Me.ToolBarButtonSpeichern.ToolTipText = "Speichern"
        '
        'ToolBarButtonSeitenasicht
        '
        Me.ToolBarButtonSeitenasicht.ImageIndex = 6
        Me.ToolBarButtonSeitenasicht.ToolTipText = "Kalender Seitenansicht"
        '
        'ToolBarButtonDrucken
        '
        Me.ToolBarButtonDrucken.ImageIndex = 6
        Me.ToolBarButtonDrucken.ToolTipText = "Ferienliste Seitenansicht"
        Me.ToolBarButtonDrucken.Visible = False
        '
        'ToolBarButtonTagesInfo
        '
        Me.ToolBarButtonTagesInfo.ImageIndex = 4
        Me.ToolBarButtonTagesInfo.ToolTipText = "Tages-Info"
        '
        'ToolBarButtonSeparatorN1
        '
        Me.ToolBarButtonSeparatorN1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'StatusBarBottom
        '
        Me.StatusBarBottom.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBarBottom.Location = New System.Drawing.Point(8, 675)
        Me.StatusBarBottom.Name = "StatusBarBottom"
        Me.StatusBarBottom.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelLeft, Me.StatusBarPanelBundeskalender, Me.StatusBarPanelRight})
        Me.StatusBarBottom.ShowPanels = True
        Me.StatusBarBottom.Size = New System.Drawing.Size(1005, 16)
        Me.StatusBarBottom.TabIndex = 26
        Me.StatusBarBottom.Text = "StatusBarBottom"
        '
        'StatusBarPanelBundeskalender
        '
        Me.StatusBarPanelBundeskalender.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanelBundeskalender.Text = "StatusBarPanel2"
        Me.StatusBarPanelBundeskalender.ToolTipText = "Ferien und Feiertage"
        Me.StatusBarPanelBundeskalender.Width = 705
        '
        'StatusBarPanelRight
        '
        Me.StatusBarPanelRight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanelRight.Text = "StatusBarPanel3"
        Me.StatusBarPanelRight.ToolTipText = "Benutzer-Bundesland"
        Me.StatusBarPanelRight.Width = 170
        '
        'PrintDocument1ZumLoeschen
        '
        Me.PrintDocument1ZumLoeschen.DocumentName = "documentPrintDocument1ZumLoeschen"
        '
        'ToolBarTopKalender
        '
        Me.ToolBarTopKalender.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonKalender})
        Me.ToolBarTopKalender.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarTopKalender.DropDownArrows = True
        Me.ToolBarTopKalender.ImageList = Me.ImageListeIcons
        Me.ToolBarTopKalender.Location = New System.Drawing.Point(508, 4)
        Me.ToolBarTopKalender.Name = "ToolBarTopKalender"
        Me.ToolBarTopKalender.ShowToolTips = True
        Me.ToolBarTopKalender.Size = New System.Drawing.Size(25, 28)
        Me.ToolBarTopKalender.TabIndex = 27
        '
        'ToolBarButtonKalender
        '
        Me.ToolBarButtonKalender.ImageIndex = 10
        Me.ToolBarButtonKalender.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonKalender.ToolTipText = "Bundesland-Kalender"
        '
        'cmnuNoten
        '
        Me.cmnuNoten.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuNotenMenuItemBeurteilung, Me.cmnuNotenMenuItemAendern, Me.cmnuNotenMenuItemLoeschen, Me.cmnuNotenMenuItemTrennzeichenKorekturhilfe, Me.cmnuNotenMenuItemKorrekturNotenAendern, Me.cmnuNotenMenuItemTrennzeichenSchuelerEinfuegen, Me.cmnuNotenMenuItemSchuelerEinfuegen, Me.cmnuNotenMenuItemSchuelerLoeschen})
        '
        'cmnuNotenMenuItemBeurteilung
        '
        Me.cmnuNotenMenuItemBeurteilung.Index = 0
        Me.cmnuNotenMenuItemBeurteilung.Text = "Beurteilung einfügen"
        '
        'cmnuNotenMenuItemAendern
        '
        Me.cmnuNotenMenuItemAendern.Index = 1
        Me.cmnuNotenMenuItemAendern.Text = "Ändern"
        '
        'cmnuNotenMenuItemLoeschen
        '
        Me.cmnuNotenMenuItemLoeschen.Index = 2
        Me.cmnuNotenMenuItemLoeschen.Text = "Löschen"
        '
        'cmnuNotenMenuItemTrennzeichenKorekturhilfe
        '
        Me.cmnuNotenMenuItemTrennzeichenKorekturhilfe.Index = 3
        Me.cmnuNotenMenuItemTrennzeichenKorekturhilfe.Text = "-"
        '
        'cmnuNotenMenuItemKorrekturNotenAendern
        '
        Me.cmnuNotenMenuItemKorrekturNotenAendern.Index = 4
        Me.cmnuNotenMenuItemKorrekturNotenAendern.Text = "Korrekturnoten ändern"
        '
        'cmnuNotenMenuItemTrennzeichenSchuelerEinfuegen
        '
        Me.cmnuNotenMenuItemTrennzeichenSchuelerEinfuegen.Index = 5
        Me.cmnuNotenMenuItemTrennzeichenSchuelerEinfuegen.Text = "-"
        '
        'cmnuNotenMenuItemSchuelerEinfuegen
        '
        Me.cmnuNotenMenuItemSchuelerEinfuegen.Index = 6
        Me.cmnuNotenMenuItemSchuelerEinfuegen.Text = "Schüler einfügen"
        '
        'cmnuNotenMenuItemSchuelerLoeschen
        '
        Me.cmnuNotenMenuItemSchuelerLoeschen.Index = 7
        Me.cmnuNotenMenuItemSchuelerLoeschen.Text = "Schüler löschen"
        '
        'ToolBarTopNoten
        '
        Me.ToolBarTopNoten.AutoSize = False
        Me.ToolBarTopNoten.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonZeugnis, Me.ToolBarButton2Halbesjahr, Me.ToolBarButton1Halbesjahr})
        Me.ToolBarTopNoten.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarTopNoten.DropDownArrows = True
        Me.ToolBarTopNoten.ImageList = Me.ImageListeIcons
        Me.ToolBarTopNoten.Location = New System.Drawing.Point(80, 4)
        Me.ToolBarTopNoten.Name = "ToolBarTopNoten"
        Me.ToolBarTopNoten.ShowToolTips = True
        Me.ToolBarTopNoten.Size = New System.Drawing.Size(72, 25)
        Me.ToolBarTopNoten.TabIndex = 28
        '
        'ToolBarButtonZeugnis
        '
        Me.ToolBarButtonZeugnis.Enabled = False
        Me.ToolBarButtonZeugnis.ImageIndex = 9
        Me.ToolBarButtonZeugnis.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonZeugnis.ToolTipText = "Zeugnis"
        '
        'ToolBarButton2Halbesjahr
        '
        Me.ToolBarButton2Halbesjahr.Enabled = False
        Me.ToolBarButton2Halbesjahr.ImageIndex = 8
        Me.ToolBarButton2Halbesjahr.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton2Halbesjahr.ToolTipText = "2. Halbesjahr"
        '
        'ToolBarButton1Halbesjahr
        '
        Me.ToolBarButton1Halbesjahr.Enabled = False
        Me.ToolBarButton1Halbesjahr.ImageIndex = 7
        Me.ToolBarButton1Halbesjahr.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton1Halbesjahr.ToolTipText = "1. Halbesjahr"
        '
        'frmJahresplan
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 691)
        Me.Controls.Add(Me.cboLand)
        Me.Controls.Add(Me.ToolBarTopNoten)
        Me.Controls.Add(Me.cboBundesland)
        Me.Controls.Add(Me.cbo2Klasse)
        Me.Controls.Add(Me.ToolBarTopKalender)
        Me.Controls.Add(Me.StatusBarBottom)
        Me.Controls.Add(Me.lblHeute)
        Me.Controls.Add(Me.lblHeuteBack)
        Me.Controls.Add(Me.cbo2Fach)
        Me.Controls.Add(Me.ToolBarTop)
        Me.Controls.Add(Me.ToolBarRight)
        Me.Controls.Add(Me.fraStundeninhalte)
        Me.Controls.Add(Me.fraNotiz)
        Me.Controls.Add(Me.fraSchulTag)
        Me.Controls.Add(Me.TabControlModule)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.On
        Me.Menu = Me.mnuHaupt
        Me.Name = "frmJahresplan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LehrerNotenKalender - Jahresplan"
        Me.TopMost = True
        CType(Me.flgrJahresplan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraNotiz.ResumeLayout(False)
        CType(Me.flgrNotiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraStundeninhalte.ResumeLayout(False)
        Me.fraSchulTag.ResumeLayout(False)
        CType(Me.flgrSchultag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlModule.ResumeLayout(False)
        Me.TabPageJahresplan.ResumeLayout(False)
        CType(Me.flgrAnwesenheitsVollliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSchulwoche.ResumeLayout(False)
        CType(Me.flgrAnwesenheitsliste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flgrStundenplan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageNoten.ResumeLayout(False)
        CType(Me.flgrNotenliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSchueler.ResumeLayout(False)
        CType(Me.flgrSchuelerliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageGrundeinstellungen.ResumeLayout(False)
        Me.TabControlGrundeinstellungen.ResumeLayout(False)
        Me.TabPageAllgemein.ResumeLayout(False)
        CType(Me.flgrAllgemein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFach.ResumeLayout(False)
        CType(Me.flgrFach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageKlasse.ResumeLayout(False)
        CType(Me.flgrKlasse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRaum.ResumeLayout(False)
        CType(Me.flgrRaum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAufsichtsbereich.ResumeLayout(False)
        CType(Me.flgrAufsichtsbereich, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePunktenschlüssel.ResumeLayout(False)
        CType(Me.flgrPunktenschluessel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBenuzer.ResumeLayout(False)
        CType(Me.flgrBenutzer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelBundeskalender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
