Imports System.Math
Imports System.Data.SqlClient
Imports Lanroto.ClsOffice.Office_Variablen
Imports Lanroto.ClsWordPAD
Imports Lanroto.Allgemein
Imports Lanroto.frmMain
Imports Lanroto.frmEinstellungenUpdaten
Imports ClassLibraryLehrerNotenKalender.EinstellungenXML
Imports Lanroto.Verschiedenes
Imports Lanroto.Faecher
Imports Lanroto.Klassen
Imports Lanroto.clsNote
Imports Lanroto.clsNotenuebersicht
Imports Lanroto.ClsFileOrdner
Imports Lanroto.clsFehlzeiten
Imports Lanroto.clsPunktenschluessel
Imports Lanroto.ClsExcel.clsExcel
Imports Lanroto.frmNotenuebersicht
Imports Lanroto.clsFaecher
Imports Lanroto.clsNoten
Imports Lanroto.cFarben
Imports Lanroto.clsFarben
Imports Lanroto.clsFehlzeit.cFehlzeiten
Imports Lanroto.clsFehlzeit.cEinzelFehlzeit
Imports Lanroto.clsFehlzeit.cFehlzeitart
Imports Lanroto.clsFehlzeit.cFehlzeitarten
Imports Lanroto.clsBenuzerordner
Imports Lanroto.clsWinWord

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'flgrNotenliste
        '
        Me.flgrNotenliste.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fix" & _
            "ed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;Fore" & _
            "Color:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fro" & _
            "zen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:ControlLightLight;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
            "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "S" & _
            "ubtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subto" & _
            "tal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
            "al5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrNotenliste.TabIndex = 17
        '
        'TabPageSchueler
        '
        Me.TabPageSchueler.AutoScroll = True
        Me.TabPageSchueler.Controls.Add(Me.lblSchuelerNr)
        Me.TabPageSchueler.Controls.Add(Me.flgrSchuelerliste)
        Me.TabPageSchueler.Font = New System.Drawing.Font("MS Mincho", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSchueler.ImageIndex = 14
        Me.TabPageSchueler.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabPageSchueler.Location = New System.Drawing.Point(4, 4)
        Me.TabPageSchueler.Name = "TabPageSchueler"
        Me.TabPageSchueler.Size = New System.Drawing.Size(969, 639)
        Me.TabPageSchueler.TabIndex = 3
        Me.TabPageSchueler.Text = "Schüler"
        '
        'lblSchuelerNr
        '
        Me.lblSchuelerNr.Font = New System.Drawing.Font("MS Mincho", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSchuelerNr.Location = New System.Drawing.Point(2, 2)
        Me.lblSchuelerNr.Name = "lblSchuelerNr"
        Me.lblSchuelerNr.Size = New System.Drawing.Size(34, 34)
        Me.lblSchuelerNr.TabIndex = 20
        Me.lblSchuelerNr.Text = "Nr."
        Me.lblSchuelerNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flgrSchuelerliste
        '
        Me.flgrSchuelerliste.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrSchuelerliste.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.flgrSchuelerliste.AutoResize = False
        Me.flgrSchuelerliste.BackColor = System.Drawing.SystemColors.Window
        Me.flgrSchuelerliste.Cols = New C1.Win.C1FlexGrid.ColumnCollection(27, 1, 2, 0, 0, 90, "")
        Me.flgrSchuelerliste.ExtendLastCol = True
        Me.flgrSchuelerliste.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.flgrSchuelerliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrSchuelerliste.Location = New System.Drawing.Point(0, 0)
        Me.flgrSchuelerliste.Name = "flgrSchuelerliste"
        Me.flgrSchuelerliste.Rows.Count = 5
        Me.flgrSchuelerliste.Rows.Fixed = 2
        Me.flgrSchuelerliste.Size = New System.Drawing.Size(966, 323)
        Me.flgrSchuelerliste.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fix" & _
            "ed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;Fore" & _
            "Color:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fro" & _
            "zen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
            "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "S" & _
            "ubtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subto" & _
            "tal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
            "al5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrSchuelerliste.TabIndex = 17
        '
        'TabPageGrundeinstellungen
        '
        Me.TabPageGrundeinstellungen.Controls.Add(Me.TabControlGrundeinstellungen)
        Me.TabPageGrundeinstellungen.ImageIndex = 15
        Me.TabPageGrundeinstellungen.Location = New System.Drawing.Point(4, 4)
        Me.TabPageGrundeinstellungen.Name = "TabPageGrundeinstellungen"
        Me.TabPageGrundeinstellungen.Size = New System.Drawing.Size(969, 639)
        Me.TabPageGrundeinstellungen.TabIndex = 4
        Me.TabPageGrundeinstellungen.Text = "Grundeistellungen"
        '
        'TabControlGrundeinstellungen
        '
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPageAllgemein)
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPageFach)
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPageKlasse)
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPageRaum)
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPageAufsichtsbereich)
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPagePunktenschlüssel)
        Me.TabControlGrundeinstellungen.Controls.Add(Me.TabPageBenuzer)
        Me.TabControlGrundeinstellungen.Location = New System.Drawing.Point(1, 0)
        Me.TabControlGrundeinstellungen.Multiline = True
        Me.TabControlGrundeinstellungen.Name = "TabControlGrundeinstellungen"
        Me.TabControlGrundeinstellungen.SelectedIndex = 0
        Me.TabControlGrundeinstellungen.Size = New System.Drawing.Size(673, 326)
        Me.TabControlGrundeinstellungen.TabIndex = 1
        '
        'TabPageAllgemein
        '
        Me.TabPageAllgemein.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageAllgemein.Controls.Add(Me.cmdUebernehmenAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.cmdAbbrechenAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.cmdOKAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.cmdLoeschenAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.cmdNeuAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.flgrAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.cmdAendernAllgemein)
        Me.TabPageAllgemein.Controls.Add(Me.txtErstesHalbJahrEnde)
        Me.TabPageAllgemein.Controls.Add(Me.lblErstesHalbJahrEnde)
        Me.TabPageAllgemein.Controls.Add(Me.cboBundeslandGEin)
        Me.TabPageAllgemein.Controls.Add(Me.lblBundesland)
        Me.TabPageAllgemein.Controls.Add(Me.cbo2Notentabelle)
        Me.TabPageAllgemein.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAllgemein.Name = "TabPageAllgemein"
        Me.TabPageAllgemein.Size = New System.Drawing.Size(665, 297)
        Me.TabPageAllgemein.TabIndex = 5
        Me.TabPageAllgemein.Text = "Allgemein"
        '
        'cmdUebernehmenAllgemein
        '
        Me.cmdUebernehmenAllgemein.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenAllgemein.Enabled = False
        Me.cmdUebernehmenAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUebernehmenAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenAllgemein.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenAllgemein.Name = "cmdUebernehmenAllgemein"
        Me.cmdUebernehmenAllgemein.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenAllgemein.TabIndex = 10
        Me.cmdUebernehmenAllgemein.Text = "Übernehmen"
        '
        'cmdAbbrechenAllgemein
        '
        Me.cmdAbbrechenAllgemein.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbrechenAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenAllgemein.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenAllgemein.Name = "cmdAbbrechenAllgemein"
        Me.cmdAbbrechenAllgemein.TabIndex = 9
        Me.cmdAbbrechenAllgemein.Text = "Abbrechen"
        '
        'cmdOKAllgemein
        '
        Me.cmdOKAllgemein.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKAllgemein.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdOKAllgemein.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKAllgemein.Name = "cmdOKAllgemein"
        Me.cmdOKAllgemein.TabIndex = 8
        Me.cmdOKAllgemein.Text = "OK"
        '
        'cmdLoeschenAllgemein
        '
        Me.cmdLoeschenAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoeschenAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenAllgemein.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenAllgemein.Name = "cmdLoeschenAllgemein"
        Me.cmdLoeschenAllgemein.TabIndex = 7
        Me.cmdLoeschenAllgemein.Text = "Löschen"
        Me.cmdLoeschenAllgemein.Visible = False
        '
        'cmdNeuAllgemein
        '
        Me.cmdNeuAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNeuAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuAllgemein.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuAllgemein.Name = "cmdNeuAllgemein"
        Me.cmdNeuAllgemein.TabIndex = 6
        Me.cmdNeuAllgemein.Text = "Neu"
        Me.cmdNeuAllgemein.Visible = False
        '
        'flgrAllgemein
        '
        Me.flgrAllgemein.BackColor = System.Drawing.SystemColors.Window
        Me.flgrAllgemein.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "")
        Me.flgrAllgemein.Location = New System.Drawing.Point(24, 160)
        Me.flgrAllgemein.Name = "flgrAllgemein"
        Me.flgrAllgemein.Rows.Count = 3
        Me.flgrAllgemein.Size = New System.Drawing.Size(154, 100)
        Me.flgrAllgemein.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fix" & _
            "ed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;Fore" & _
            "Color:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fro" & _
            "zen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
            "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "S" & _
            "ubtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subto" & _
            "tal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
            "al5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrAllgemein.TabIndex = 5
        Me.flgrAllgemein.Visible = False
        '
        'cmdAendernAllgemein
        '
        Me.cmdAendernAllgemein.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAendernAllgemein.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernAllgemein.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernAllgemein.Name = "cmdAendernAllgemein"
        Me.cmdAendernAllgemein.TabIndex = 4
        Me.cmdAendernAllgemein.Text = "Ändern"
        '
        'txtErstesHalbJahrEnde
        '
        Me.txtErstesHalbJahrEnde.BackColor = System.Drawing.SystemColors.Window
        Me.txtErstesHalbJahrEnde.Enabled = False
        Me.txtErstesHalbJahrEnde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErstesHalbJahrEnde.Location = New System.Drawing.Point(150, 112)
        Me.txtErstesHalbJahrEnde.Name = "txtErstesHalbJahrEnde"
        Me.txtErstesHalbJahrEnde.Size = New System.Drawing.Size(160, 20)
        Me.txtErstesHalbJahrEnde.TabIndex = 3
        Me.txtErstesHalbJahrEnde.Text = "15.02.2003"
        '
        'lblErstesHalbJahrEnde
        '
        Me.lblErstesHalbJahrEnde.BackColor = System.Drawing.SystemColors.Window
        Me.lblErstesHalbJahrEnde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErstesHalbJahrEnde.Location = New System.Drawing.Point(16, 112)
        Me.lblErstesHalbJahrEnde.Name = "lblErstesHalbJahrEnde"
        Me.lblErstesHalbJahrEnde.Size = New System.Drawing.Size(128, 24)
        Me.lblErstesHalbJahrEnde.TabIndex = 2
        Me.lblErstesHalbJahrEnde.Text = "Erstes Halbjahrende :"
        Me.lblErstesHalbJahrEnde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBundeslandGEin
        '
        Me.cboBundeslandGEin.BackColor = System.Drawing.SystemColors.Window
        Me.cboBundeslandGEin.Enabled = False
        Me.cboBundeslandGEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBundeslandGEin.Location = New System.Drawing.Point(150, 64)
        Me.cboBundeslandGEin.MaxDropDownItems = 40
        Me.cboBundeslandGEin.Name = "cboBundeslandGEin"
        Me.cboBundeslandGEin.Size = New System.Drawing.Size(160, 21)
        Me.cboBundeslandGEin.TabIndex = 1
        Me.cboBundeslandGEin.Text = "Berlin"
        '
        'lblBundesland
        '
        Me.lblBundesland.BackColor = System.Drawing.SystemColors.Window
        Me.lblBundesland.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBundesland.Location = New System.Drawing.Point(16, 64)
        Me.lblBundesland.Name = "lblBundesland"
        Me.lblBundesland.Size = New System.Drawing.Size(120, 32)
        Me.lblBundesland.TabIndex = 0
        Me.lblBundesland.Text = "Bundesland :"
        Me.lblBundesland.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo2Notentabelle
        '
        Me.cbo2Notentabelle.Location = New System.Drawing.Point(216, 256)
        Me.cbo2Notentabelle.Name = "cbo2Notentabelle"
        Me.cbo2Notentabelle.Size = New System.Drawing.Size(120, 24)
        Me.cbo2Notentabelle.TabIndex = 22
        Me.cbo2Notentabelle.Text = "cbo2Notentabelle"
        '
        'TabPageFach
        '
        Me.TabPageFach.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageFach.Controls.Add(Me.cmdUebernehmenFach)
        Me.TabPageFach.Controls.Add(Me.cmdAbbrechenFach)
        Me.TabPageFach.Controls.Add(Me.cmdOKFach)
        Me.TabPageFach.Controls.Add(Me.cmdLoeschenFach)
        Me.TabPageFach.Controls.Add(Me.cmdAendernFach)
        Me.TabPageFach.Controls.Add(Me.cmdNeuFach)
        Me.TabPageFach.Controls.Add(Me.flgrFach)
        Me.TabPageFach.Location = New System.Drawing.Point(4, 25)
        Me.TabPageFach.Name = "TabPageFach"
        Me.TabPageFach.Size = New System.Drawing.Size(665, 297)
        Me.TabPageFach.TabIndex = 0
        Me.TabPageFach.Text = "Fach"
        Me.TabPageFach.Visible = False
        '
        'cmdUebernehmenFach
        '
        Me.cmdUebernehmenFach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenFach.Enabled = False
        Me.cmdUebernehmenFach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUebernehmenFach.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenFach.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenFach.Name = "cmdUebernehmenFach"
        Me.cmdUebernehmenFach.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenFach.TabIndex = 13
        Me.cmdUebernehmenFach.Text = "Übernehmen"
        '
        'cmdAbbrechenFach
        '
        Me.cmdAbbrechenFach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenFach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbrechenFach.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenFach.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenFach.Name = "cmdAbbrechenFach"
        Me.cmdAbbrechenFach.TabIndex = 12
        Me.cmdAbbrechenFach.Text = "Abbrechen"
        '
        'cmdOKFach
        '
        Me.cmdOKFach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKFach.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKFach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKFach.ForeColor = System.Drawing.Color.Black
        Me.cmdOKFach.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKFach.Name = "cmdOKFach"
        Me.cmdOKFach.TabIndex = 11
        Me.cmdOKFach.Text = "OK"
        '
        'cmdLoeschenFach
        '
        Me.cmdLoeschenFach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoeschenFach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoeschenFach.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenFach.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenFach.Name = "cmdLoeschenFach"
        Me.cmdLoeschenFach.TabIndex = 4
        Me.cmdLoeschenFach.Text = "Löschen"
        '
        'cmdAendernFach
        '
        Me.cmdAendernFach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernFach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAendernFach.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernFach.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernFach.Name = "cmdAendernFach"
        Me.cmdAendernFach.TabIndex = 3
        Me.cmdAendernFach.Text = "Ändern"
        '
        'cmdNeuFach
        '
        Me.cmdNeuFach.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNeuFach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNeuFach.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuFach.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuFach.Name = "cmdNeuFach"
        Me.cmdNeuFach.TabIndex = 2
        Me.cmdNeuFach.Text = "Neu"
        '
        'flgrFach
        '
        Me.flgrFach.AllowEditing = False
        Me.flgrFach.BackColor = System.Drawing.SystemColors.Window
        Me.flgrFach.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "")
        Me.flgrFach.Location = New System.Drawing.Point(40, 24)
        Me.flgrFach.Name = "flgrFach"
        Me.flgrFach.Rows.Count = 10
        Me.flgrFach.ShowSort = False
        Me.flgrFach.Size = New System.Drawing.Size(170, 250)
        Me.flgrFach.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fix" & _
            "ed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;Fore" & _
            "Color:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fro" & _
            "zen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:ActiveCaptionText;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
            "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "S" & _
            "ubtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subto" & _
            "tal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
            "al5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrFach.TabIndex = 0
        '
        'TabPageKlasse
        '
        Me.TabPageKlasse.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageKlasse.Controls.Add(Me.cmdNeuKlasse)
        Me.TabPageKlasse.Controls.Add(Me.cmdUebernehmenKlasse)
        Me.TabPageKlasse.Controls.Add(Me.cmdAbbrechenKlasse)
        Me.TabPageKlasse.Controls.Add(Me.cmdOKKlasse)
        Me.TabPageKlasse.Controls.Add(Me.flgrKlasse)
        Me.TabPageKlasse.Controls.Add(Me.cmdLoeschenKlasse)
        Me.TabPageKlasse.Controls.Add(Me.cmdAendernKlasse)
        Me.TabPageKlasse.Location = New System.Drawing.Point(4, 25)
        Me.TabPageKlasse.Name = "TabPageKlasse"
        Me.TabPageKlasse.Size = New System.Drawing.Size(665, 297)
        Me.TabPageKlasse.TabIndex = 1
        Me.TabPageKlasse.Text = "Klasse"
        Me.TabPageKlasse.Visible = False
        '
        'cmdNeuKlasse
        '
        Me.cmdNeuKlasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNeuKlasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNeuKlasse.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuKlasse.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuKlasse.Name = "cmdNeuKlasse"
        Me.cmdNeuKlasse.TabIndex = 14
        Me.cmdNeuKlasse.Text = "Neu"
        '
        'cmdUebernehmenKlasse
        '
        Me.cmdUebernehmenKlasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenKlasse.Enabled = False
        Me.cmdUebernehmenKlasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUebernehmenKlasse.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenKlasse.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenKlasse.Name = "cmdUebernehmenKlasse"
        Me.cmdUebernehmenKlasse.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenKlasse.TabIndex = 13
        Me.cmdUebernehmenKlasse.Text = "Übernehmen"
        '
        'cmdAbbrechenKlasse
        '
        Me.cmdAbbrechenKlasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenKlasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbrechenKlasse.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenKlasse.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenKlasse.Name = "cmdAbbrechenKlasse"
        Me.cmdAbbrechenKlasse.TabIndex = 12
        Me.cmdAbbrechenKlasse.Text = "Abbrechen"
        '
        'cmdOKKlasse
        '
        Me.cmdOKKlasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKKlasse.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKKlasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKKlasse.ForeColor = System.Drawing.Color.Black
        Me.cmdOKKlasse.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKKlasse.Name = "cmdOKKlasse"
        Me.cmdOKKlasse.TabIndex = 11
        Me.cmdOKKlasse.Text = "OK"
        '
        'flgrKlasse
        '
        Me.flgrKlasse.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flgrKlasse.AllowEditing = False
        Me.flgrKlasse.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrKlasse.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.flgrKlasse.BackColor = System.Drawing.SystemColors.Window
        Me.flgrKlasse.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "0{TextAlign:" & _
            "GeneralBottom;TextAlignFixed:GeneralBottom;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{TextAlign:GeneralBottom;TextAlignFixed:GeneralBottom;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrKlasse.Location = New System.Drawing.Point(40, 24)
        Me.flgrKlasse.Name = "flgrKlasse"
        Me.flgrKlasse.Rows.Count = 1
        Me.flgrKlasse.ShowSort = False
        Me.flgrKlasse.Size = New System.Drawing.Size(170, 250)
        Me.flgrKlasse.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;TextAlign:GeneralBottom;}" & _
            Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "High" & _
            "light{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColo" & _
            "r:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:B" & _
            "lack;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{Bac" & _
            "kColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{B" & _
            "ackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtota" & _
            "l5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrKlasse.TabIndex = 8
        '
        'cmdLoeschenKlasse
        '
        Me.cmdLoeschenKlasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoeschenKlasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoeschenKlasse.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenKlasse.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenKlasse.Name = "cmdLoeschenKlasse"
        Me.cmdLoeschenKlasse.TabIndex = 7
        Me.cmdLoeschenKlasse.Text = "Löschen"
        '
        'cmdAendernKlasse
        '
        Me.cmdAendernKlasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernKlasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAendernKlasse.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernKlasse.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernKlasse.Name = "cmdAendernKlasse"
        Me.cmdAendernKlasse.TabIndex = 6
        Me.cmdAendernKlasse.Text = "Ändern"
        '
        'TabPageRaum
        '
        Me.TabPageRaum.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageRaum.Controls.Add(Me.cmdUebernehmenRaum)
        Me.TabPageRaum.Controls.Add(Me.cmdAbbrechenRaum)
        Me.TabPageRaum.Controls.Add(Me.cmdOKRaum)
        Me.TabPageRaum.Controls.Add(Me.flgrRaum)
        Me.TabPageRaum.Controls.Add(Me.cmdLoeschenRaum)
        Me.TabPageRaum.Controls.Add(Me.cmdAendernRaum)
        Me.TabPageRaum.Controls.Add(Me.cmdNeuRaum)
        Me.TabPageRaum.Location = New System.Drawing.Point(4, 25)
        Me.TabPageRaum.Name = "TabPageRaum"
        Me.TabPageRaum.Size = New System.Drawing.Size(665, 297)
        Me.TabPageRaum.TabIndex = 2
        Me.TabPageRaum.Text = "Raum"
        Me.TabPageRaum.Visible = False
        '
        'cmdUebernehmenRaum
        '
        Me.cmdUebernehmenRaum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenRaum.Enabled = False
        Me.cmdUebernehmenRaum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUebernehmenRaum.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenRaum.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenRaum.Name = "cmdUebernehmenRaum"
        Me.cmdUebernehmenRaum.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenRaum.TabIndex = 13
        Me.cmdUebernehmenRaum.Text = "Übernehmen"
        '
        'cmdAbbrechenRaum
        '
        Me.cmdAbbrechenRaum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenRaum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbrechenRaum.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenRaum.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenRaum.Name = "cmdAbbrechenRaum"
        Me.cmdAbbrechenRaum.TabIndex = 12
        Me.cmdAbbrechenRaum.Text = "Abbrechen"
        '
        'cmdOKRaum
        '
        Me.cmdOKRaum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKRaum.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKRaum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKRaum.ForeColor = System.Drawing.Color.Black
        Me.cmdOKRaum.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKRaum.Name = "cmdOKRaum"
        Me.cmdOKRaum.TabIndex = 11
        Me.cmdOKRaum.Text = "OK"
        '
        'flgrRaum
        '
        Me.flgrRaum.AllowEditing = False
        Me.flgrRaum.BackColor = System.Drawing.SystemColors.Window
        Me.flgrRaum.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "")
        Me.flgrRaum.Location = New System.Drawing.Point(40, 24)
        Me.flgrRaum.Name = "flgrRaum"
        Me.flgrRaum.Rows.Count = 10
        Me.flgrRaum.ShowSort = False
        Me.flgrRaum.Size = New System.Drawing.Size(170, 250)
        Me.flgrRaum.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fix" & _
            "ed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;Fore" & _
            "Color:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fro" & _
            "zen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
            "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "S" & _
            "ubtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subto" & _
            "tal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
            "al5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrRaum.TabIndex = 8
        '
        'cmdLoeschenRaum
        '
        Me.cmdLoeschenRaum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoeschenRaum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoeschenRaum.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenRaum.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenRaum.Name = "cmdLoeschenRaum"
        Me.cmdLoeschenRaum.TabIndex = 7
        Me.cmdLoeschenRaum.Text = "Löschen"
        '
        'cmdAendernRaum
        '
        Me.cmdAendernRaum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernRaum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAendernRaum.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernRaum.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernRaum.Name = "cmdAendernRaum"
        Me.cmdAendernRaum.TabIndex = 6
        Me.cmdAendernRaum.Text = "Ändern"
        '
        'cmdNeuRaum
        '
        Me.cmdNeuRaum.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNeuRaum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNeuRaum.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuRaum.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuRaum.Name = "cmdNeuRaum"
        Me.cmdNeuRaum.TabIndex = 5
        Me.cmdNeuRaum.Text = "Neu"
        '
        'TabPageAufsichtsbereich
        '
        Me.TabPageAufsichtsbereich.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPageAufsichtsbereich.Controls.Add(Me.cmdUebernehmenAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Controls.Add(Me.cmdAbbrechenAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Controls.Add(Me.cmdOKAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Controls.Add(Me.flgrAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Controls.Add(Me.cmdLoeschenAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Controls.Add(Me.cmdAendernAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Controls.Add(Me.cmdNeuAufsichtsbereich)
        Me.TabPageAufsichtsbereich.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAufsichtsbereich.Name = "TabPageAufsichtsbereich"
        Me.TabPageAufsichtsbereich.Size = New System.Drawing.Size(665, 297)
        Me.TabPageAufsichtsbereich.TabIndex = 3
        Me.TabPageAufsichtsbereich.Text = "Aufsichtsbereich"
        Me.TabPageAufsichtsbereich.Visible = False
        '
        'cmdUebernehmenAufsichtsbereich
        '
        Me.cmdUebernehmenAufsichtsbereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUebernehmenAufsichtsbereich.Enabled = False
        Me.cmdUebernehmenAufsichtsbereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUebernehmenAufsichtsbereich.ForeColor = System.Drawing.Color.Black
        Me.cmdUebernehmenAufsichtsbereich.Location = New System.Drawing.Point(552, 240)
        Me.cmdUebernehmenAufsichtsbereich.Name = "cmdUebernehmenAufsichtsbereich"
        Me.cmdUebernehmenAufsichtsbereich.Size = New System.Drawing.Size(78, 23)
        Me.cmdUebernehmenAufsichtsbereich.TabIndex = 13
        Me.cmdUebernehmenAufsichtsbereich.Text = "Übernehmen"
        '
        'cmdAbbrechenAufsichtsbereich
        '
        Me.cmdAbbrechenAufsichtsbereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbrechenAufsichtsbereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbrechenAufsichtsbereich.ForeColor = System.Drawing.Color.Black
        Me.cmdAbbrechenAufsichtsbereich.Location = New System.Drawing.Point(448, 240)
        Me.cmdAbbrechenAufsichtsbereich.Name = "cmdAbbrechenAufsichtsbereich"
        Me.cmdAbbrechenAufsichtsbereich.TabIndex = 12
        Me.cmdAbbrechenAufsichtsbereich.Text = "Abbrechen"
        '
        'cmdOKAufsichtsbereich
        '
        Me.cmdOKAufsichtsbereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOKAufsichtsbereich.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOKAufsichtsbereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOKAufsichtsbereich.ForeColor = System.Drawing.Color.Black
        Me.cmdOKAufsichtsbereich.Location = New System.Drawing.Point(344, 240)
        Me.cmdOKAufsichtsbereich.Name = "cmdOKAufsichtsbereich"
        Me.cmdOKAufsichtsbereich.TabIndex = 11
        Me.cmdOKAufsichtsbereich.Text = "OK"
        '
        'flgrAufsichtsbereich
        '
        Me.flgrAufsichtsbereich.AllowEditing = False
        Me.flgrAufsichtsbereich.BackColor = System.Drawing.SystemColors.Window
        Me.flgrAufsichtsbereich.Cols = New C1.Win.C1FlexGrid.ColumnCollection(2, 0, 0, 0, 0, 75, "")
        Me.flgrAufsichtsbereich.Location = New System.Drawing.Point(40, 24)
        Me.flgrAufsichtsbereich.Name = "flgrAufsichtsbereich"
        Me.flgrAufsichtsbereich.Rows.Count = 10
        Me.flgrAufsichtsbereich.ShowSort = False
        Me.flgrAufsichtsbereich.Size = New System.Drawing.Size(170, 250)
        Me.flgrAufsichtsbereich.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fix" & _
            "ed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;Fore" & _
            "Color:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fro" & _
            "zen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTot" & _
            "al{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "S" & _
            "ubtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subto" & _
            "tal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
            "al5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flgrAufsichtsbereich.TabIndex = 8
        '
        'cmdLoeschenAufsichtsbereich
        '
        Me.cmdLoeschenAufsichtsbereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoeschenAufsichtsbereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoeschenAufsichtsbereich.ForeColor = System.Drawing.Color.Black
        Me.cmdLoeschenAufsichtsbereich.Location = New System.Drawing.Point(344, 200)
        Me.cmdLoeschenAufsichtsbereich.Name = "cmdLoeschenAufsichtsbereich"
        Me.cmdLoeschenAufsichtsbereich.TabIndex = 7
        Me.cmdLoeschenAufsichtsbereich.Text = "Löschen"
        '
        'cmdAendernAufsichtsbereich
        '
        Me.cmdAendernAufsichtsbereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAendernAufsichtsbereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAendernAufsichtsbereich.ForeColor = System.Drawing.Color.Black
        Me.cmdAendernAufsichtsbereich.Location = New System.Drawing.Point(344, 160)
        Me.cmdAendernAufsichtsbereich.Name = "cmdAendernAufsichtsbereich"
        Me.cmdAendernAufsichtsbereich.TabIndex = 6
        Me.cmdAendernAufsichtsbereich.Text = "Ändern"
        '
        'cmdNeuAufsichtsbereich
        '
        Me.cmdNeuAufsichtsbereich.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNeuAufsichtsbereich.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNeuAufsichtsbereich.ForeColor = System.Drawing.Color.Black
        Me.cmdNeuAufsichtsbereich.Location = New System.Drawing.Point(344, 120)
        Me.cmdNeuAufsichtsbereich.Name = "cmdNeuAufsichtsbereich"
        Me.cmdNeuAufsichtsbereich.TabIndex = 5
        Me.cmdNeuAufsichtsbereich.Text = "Neu"
        '
        'TabPagePunktenschlüssel
        '
        Me.TabPagePunktenschlüssel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPagePunktenschlüssel.Controls.Add(Me.cmdUebernehmenPunktenschluessel)
        Me.TabPagePunktenschlüssel.Controls.Add(Me.cmdAbbrechenPunktenschluessel)
        Me.TabPagePunktenschlüssel.Controls.Add(Me.cmdOKPunktenschluessel)
        Me.TabPagePunktenschlüssel.Controls.Add(Me.flgrPunktenschluessel)
        Me.TabPagePunktenschlüssel.Controls.Add(Me.cmdLoeschenPunktenschluessel)
        Me.TabPagePunktenschlüssel.Controls.Add(Me.cmdAendernPunktenschluessel)
        Me.TabPagePunktenschlüssel.Controls.Add(Me.cmdNeuPunktenschluessel)
        Me.TabPagePunktenschlüssel.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePunktenschlüssel.Name = "TabPagePunktenschlüssel"
    End Sub

#End Region

End Class
