Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJahresplan))
        Me.cmdTagweiter.Size = New System.Drawing.Size(18, 33)
        Me.cmdTagweiter.TabIndex = 36
        Me.ToolTipSlow.SetToolTip(Me.cmdTagweiter, "Ein Tag weiter")
        Me.lblStabTag.Location = New System.Drawing.Point(668, 0)
        Me.lblStabTag.Name = "lblStabTag"
        Me.lblStabTag.Size = New System.Drawing.Size(5, 120)
        Me.lblStabTag.TabIndex = 35
        Me.cboFach.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFach.Location = New System.Drawing.Point(248, 32)
        Me.cboFach.Name = "cboFach"
        Me.cboFach.Size = New System.Drawing.Size(112, 20)
        Me.cboFach.Sorted = True
        Me.cboFach.TabIndex = 30
        Me.cboFach.Text = "Fach auswählen"
        Me.cboFach.Visible = False
        Me.cboFarbe.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFarbe.Location = New System.Drawing.Point(384, 64)
        Me.cboFarbe.Name = "cboFarbe"
        Me.cboFarbe.Size = New System.Drawing.Size(121, 20)
        Me.cboFarbe.TabIndex = 34
        Me.cboFarbe.Text = "Farbe auswählen"
        Me.cboFarbe.Visible = False
        Me.cboAufsichtFarbe.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAufsichtFarbe.ItemHeight = 12
        Me.cboAufsichtFarbe.Location = New System.Drawing.Point(24, 88)
        Me.cboAufsichtFarbe.MaxDropDownItems = 1
        Me.cboAufsichtFarbe.Name = "cboAufsichtFarbe"
        Me.cboAufsichtFarbe.Size = New System.Drawing.Size(112, 20)
        Me.cboAufsichtFarbe.Sorted = True
        Me.cboAufsichtFarbe.TabIndex = 29
        Me.cboAufsichtFarbe.Text = "Farbe auswählen"
        Me.cboAufsichtFarbe.Visible = False
        Me.cboAufsichtRaum.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAufsichtRaum.Location = New System.Drawing.Point(24, 64)
        Me.cboAufsichtRaum.Name = "cboAufsichtRaum"
        Me.cboAufsichtRaum.Size = New System.Drawing.Size(112, 20)
        Me.cboAufsichtRaum.Sorted = True
        Me.cboAufsichtRaum.TabIndex = 28
        Me.cboAufsichtRaum.Text = "AufsichtRaum auswählen"
        Me.cboAufsichtRaum.Visible = False
        Me.cboRaum.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRaum.Location = New System.Drawing.Point(256, 80)
        Me.cboRaum.Name = "cboRaum"
        Me.cboRaum.Size = New System.Drawing.Size(112, 20)
        Me.cboRaum.Sorted = True
        Me.cboRaum.TabIndex = 32
        Me.cboRaum.Text = "Raum auswählen"
        Me.cboRaum.Visible = False
        Me.cboKlasse.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboKlasse.Location = New System.Drawing.Point(256, 56)
        Me.cboKlasse.Name = "cboKlasse"
        Me.cboKlasse.Size = New System.Drawing.Size(112, 20)
        Me.cboKlasse.Sorted = True
        Me.cboKlasse.TabIndex = 31
        Me.cboKlasse.Text = "Klasse auswählen"
        Me.cboKlasse.Visible = False
        Me.cmdWocheweiterTag.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWocheweiterTag.Image = CType(resources.GetObject("cmdWocheweiterTag.Image"), System.Drawing.Image)
        Me.cmdWocheweiterTag.Location = New System.Drawing.Point(19, 5)
        Me.cmdWocheweiterTag.Name = "cmdWocheweiterTag"
        Me.cmdWocheweiterTag.Size = New System.Drawing.Size(18, 33)
        Me.cmdWocheweiterTag.TabIndex = 10
        Me.ToolTipSlow.SetToolTip(Me.cmdWocheweiterTag, "Eine Woche weiter")
        Me.cmdWochezurueckTag.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWochezurueckTag.Image = CType(resources.GetObject("cmdWochezurueckTag.Image"), System.Drawing.Image)
        Me.cmdWochezurueckTag.Location = New System.Drawing.Point(2, 5)
        Me.cmdWochezurueckTag.Name = "cmdWochezurueckTag"
        Me.cmdWochezurueckTag.Size = New System.Drawing.Size(18, 33)
        Me.cmdWochezurueckTag.TabIndex = 11
        Me.ToolTipSlow.SetToolTip(Me.cmdWochezurueckTag, "Eine Woche zurück")
        Me.flgrSchultag.AllowEditing = False
        Me.flgrSchultag.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrSchultag.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.flgrSchultag.AutoResize = False
        Me.flgrSchultag.BackColor = System.Drawing.SystemColors.Window
        Me.flgrSchultag.Cols = New C1.Win.C1FlexGrid.ColumnCollection(17, 1, 0, 0, 0, 80, "0{Width:36;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "1{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "2{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "3{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "4{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "5{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "6{TextAlign:CenterCen" & _
                "ter;TextAlignFixed:CenterCenter;}" & vbTab & "7{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "8{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "9{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "10{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "11{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "12{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "13{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "14{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "15{AllowMerging:True;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "16{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab)
        Me.flgrSchultag.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.flgrSchultag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrSchultag.Location = New System.Drawing.Point(0, 3)
        Me.flgrSchultag.Name = "flgrSchultag"
        Me.flgrSchultag.Rows.Count = 4
        Me.flgrSchultag.Rows.MaxSize = 120
        Me.flgrSchultag.Rows.MinSize = 14
        Me.flgrSchultag.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.flgrSchultag.Size = New System.Drawing.Size(966, 119)
        Me.flgrSchultag.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{ForeColor:Black;TextAlign:CenterCenter;}" & vbTab & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & "Highlight{BackColor:Highlight;ForeColor:HighlightText;Border:Flat,10,ControlLightLight,Both;}" & vbTab & "Focus{Border:Flat,10,Black,Both;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Bo" & _
                "th;}" & vbTab & "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flgrSchultag.TabIndex = 0
        Me.cmnuFreieTage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFreieTageItemKrankheit, Me.cmnuFreieTageItemWeiterbildung, Me.cmnuFreieTageItemKlassenfahrt, Me.cmnuFreieTageItemTrenzeichenKlassenfahrt, Me.cmnuFreieTageItemLoeschen})
        Me.cmnuFreieTageItemKrankheit.Index = 0
        Me.cmnuFreieTageItemKrankheit.Text = "Krankheit"
        Me.cmnuFreieTageItemWeiterbildung.Index = 1
        Me.cmnuFreieTageItemWeiterbildung.Text = "Weiterbildung"
        Me.cmnuFreieTageItemKlassenfahrt.Index = 2
        Me.cmnuFreieTageItemKlassenfahrt.Text = "Klassenfahrt"
        Me.cmnuFreieTageItemTrenzeichenKlassenfahrt.Index = 3
        Me.cmnuFreieTageItemTrenzeichenKlassenfahrt.Text = "-"
        Me.cmnuFreieTageItemLoeschen.Index = 4
        Me.cmnuFreieTageItemLoeschen.Text = "Löschen"
        Me.ToolTipSlow.AutoPopDelay = 5000
        Me.ToolTipSlow.InitialDelay = 2000
        Me.ToolTipSlow.ReshowDelay = 100
        Me.imgOben.BackColor = System.Drawing.Color.Red
        Me.imgOben.Location = New System.Drawing.Point(48, 40)
        Me.imgOben.Name = "imgOben"
        Me.imgOben.Size = New System.Drawing.Size(24, 2)
        Me.imgOben.TabIndex = 11
        Me.imgOben.TabStop = False
        Me.ToolTipSlow.SetToolTip(Me.imgOben, "Heute")
        Me.imgUnten.BackColor = System.Drawing.Color.Red
        Me.imgUnten.Location = New System.Drawing.Point(48, 64)
        Me.imgUnten.Name = "imgUnten"
        Me.imgUnten.Size = New System.Drawing.Size(24, 2)
        Me.imgUnten.TabIndex = 12
        Me.imgUnten.TabStop = False
        Me.ToolTipSlow.SetToolTip(Me.imgUnten, "Heute")
        Me.imgLinks.BackColor = System.Drawing.Color.Red
        Me.imgLinks.Location = New System.Drawing.Point(48, 40)
        Me.imgLinks.Name = "imgLinks"
        Me.imgLinks.Size = New System.Drawing.Size(2, 24)
        Me.imgLinks.TabIndex = 13
        Me.imgLinks.TabStop = False
        Me.ToolTipSlow.SetToolTip(Me.imgLinks, "Heute")
        Me.imgRechts.BackColor = System.Drawing.Color.Red
        Me.imgRechts.Location = New System.Drawing.Point(72, 40)
        Me.imgRechts.Name = "imgRechts"
        Me.imgRechts.Size = New System.Drawing.Size(2, 24)
        Me.imgRechts.TabIndex = 14
        Me.imgRechts.TabStop = False
        Me.ToolTipSlow.SetToolTip(Me.imgRechts, "Heute")
        Me.imgZickZackLinks.BackColor = System.Drawing.Color.Cyan
        Me.imgZickZackLinks.Location = New System.Drawing.Point(96, 112)
        Me.imgZickZackLinks.Name = "imgZickZackLinks"
        Me.imgZickZackLinks.Size = New System.Drawing.Size(2, 24)
        Me.imgZickZackLinks.TabIndex = 17
        Me.imgZickZackLinks.TabStop = False
        Me.ToolTipSlow.SetToolTip(Me.imgZickZackLinks, "Heute")
        Me.imgZickZackLinks.Visible = False
        Me.imgZickZackRechts.BackColor = System.Drawing.Color.Magenta
        Me.imgZickZackRechts.Location = New System.Drawing.Point(120, 112)
        Me.imgZickZackRechts.Name = "imgZickZackRechts"
        Me.imgZickZackRechts.Size = New System.Drawing.Size(2, 24)
        Me.imgZickZackRechts.TabIndex = 16
        Me.imgZickZackRechts.TabStop = False
        Me.ToolTipFast.SetToolTip(Me.imgZickZackRechts, "Halbjahr")
        Me.imgZickZackRechts.Visible = False
        Me.imgZickZackOben.BackColor = System.Drawing.Color.Magenta
        Me.imgZickZackOben.Location = New System.Drawing.Point(120, 112)
        Me.imgZickZackOben.Name = "imgZickZackOben"
        Me.imgZickZackOben.Size = New System.Drawing.Size(24, 2)
        Me.imgZickZackOben.TabIndex = 18
        Me.imgZickZackOben.TabStop = False
        Me.ToolTipFast.SetToolTip(Me.imgZickZackOben, "Halbjahr")
        Me.imgZickZackOben.Visible = False
        Me.imgZickZackUnten.BackColor = System.Drawing.Color.Magenta
        Me.imgZickZackUnten.Location = New System.Drawing.Point(96, 136)
        Me.imgZickZackUnten.Name = "imgZickZackUnten"
        Me.imgZickZackUnten.Size = New System.Drawing.Size(24, 2)
        Me.imgZickZackUnten.TabIndex = 19
        Me.imgZickZackUnten.TabStop = False
        Me.ToolTipFast.SetToolTip(Me.imgZickZackUnten, "Halbjahr")
        Me.imgZickZackUnten.Visible = False
        Me.lblHeute.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblHeute.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHeute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeute.Location = New System.Drawing.Point(687, 8)
        Me.lblHeute.Name = "lblHeute"
        Me.lblHeute.Size = New System.Drawing.Size(289, 20)
        Me.lblHeute.TabIndex = 15
        Me.lblHeute.Text = "Donerstag,    25.  September  2002"
        Me.lblHeute.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHeuteBack.BackColor = System.Drawing.Color.Red
        Me.lblHeuteBack.Location = New System.Drawing.Point(686, 7)
        Me.lblHeuteBack.Name = "lblHeuteBack"
        Me.lblHeuteBack.Size = New System.Drawing.Size(291, 22)
        Me.lblHeuteBack.TabIndex = 7
        Me.lblHeuteBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipFast.AutoPopDelay = 5000
        Me.ToolTipFast.InitialDelay = 100
        Me.ToolTipFast.ReshowDelay = 100
        Me.cbo2Fach.Location = New System.Drawing.Point(170, 7)
        Me.cbo2Fach.Name = "cbo2Fach"
        Me.cbo2Fach.Size = New System.Drawing.Size(120, 21)
        Me.cbo2Fach.TabIndex = 21
        Me.cbo2Fach.Text = "Fach"
        Me.ToolTipFast.SetToolTip(Me.cbo2Fach, "Fach")
        Me.cbo2Klasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo2Klasse.Location = New System.Drawing.Point(293, 7)
        Me.cbo2Klasse.Name = "cbo2Klasse"
        Me.cbo2Klasse.Size = New System.Drawing.Size(120, 21)
        Me.cbo2Klasse.TabIndex = 20
        Me.cbo2Klasse.Text = "Klasse"
        Me.ToolTipFast.SetToolTip(Me.cbo2Klasse, "Klasse")
        Me.cboBundesland.Enabled = False
        Me.cboBundesland.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBundesland.Location = New System.Drawing.Point(535, 7)
        Me.cboBundesland.MaxDropDownItems = 39
        Me.cboBundesland.Name = "cboBundesland"
        Me.cboBundesland.Size = New System.Drawing.Size(150, 21)
        Me.cboBundesland.TabIndex = 22
        Me.cboBundesland.Text = "cboBundesland"
        Me.ToolTipFast.SetToolTip(Me.cboBundesland, "Bundesland")
        Me.cboLand.Enabled = False
        Me.cboLand.Location = New System.Drawing.Point(416, 7)
        Me.cboLand.Name = "cboLand"
        Me.cboLand.Size = New System.Drawing.Size(90, 21)
        Me.cboLand.TabIndex = 29
        Me.cboLand.Text = "Deutschland"
        Me.ToolTipFast.SetToolTip(Me.cboLand, "Land")
        Me.ToolTipFlgr.AutoPopDelay = 3000
        Me.ToolTipFlgr.InitialDelay = 10
        Me.ToolTipFlgr.ReshowDelay = 1
        Me.cmnuStunde.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuStundeItemKonferenz, Me.cmnuStundeItemVertretung, Me.cmnuStundeItemSprechstunde, Me.cmnuStundeItemTrennZeichenVertretung, Me.cmnuStundeItemStundeWoechentlich, Me.cmnuStundeItemStundeAendern, Me.cmnuStundeItemStundeEinfügen, Me.cmnuStundeItemStundeLoeschen, Me.cmnuStundeItemTrennZeichenEinzel, Me.cmnuStundeItemStunde, Me.cmnuStundeItemStundeAendernEinzel, Me.cmnuStundeItemStundeEinfügenEinzel, Me.cmnuStundeItemStundeLoeschenEinzel, Me.cmnuStundeItemTrennZeichenWoech, Me.cmnuStundeItemStundeKopieren})
        Me.cmnuStundeItemKonferenz.Enabled = False
        Me.cmnuStundeItemKonferenz.Index = 0
        Me.cmnuStundeItemKonferenz.Text = "Konferenz"
        Me.cmnuStundeItemVertretung.Enabled = False
        Me.cmnuStundeItemVertretung.Index = 1
        Me.cmnuStundeItemVertretung.Text = "Vertretung"
        Me.cmnuStundeItemSprechstunde.Enabled = False
        Me.cmnuStundeItemSprechstunde.Index = 2
        Me.cmnuStundeItemSprechstunde.Text = "Sprechstunde"
        Me.cmnuStundeItemTrennZeichenVertretung.Index = 3
        Me.cmnuStundeItemTrennZeichenVertretung.Text = "-"
        Me.cmnuStundeItemStundeWoechentlich.Enabled = False
        Me.cmnuStundeItemStundeWoechentlich.Index = 4
        Me.cmnuStundeItemStundeWoechentlich.Text = "Stunde wöchentlich"
        Me.cmnuStundeItemStundeAendern.Enabled = False
        Me.cmnuStundeItemStundeAendern.Index = 5
        Me.cmnuStundeItemStundeAendern.Text = "Ändern"
        Me.cmnuStundeItemStundeEinfügen.Index = 6
        Me.cmnuStundeItemStundeEinfügen.Text = "Einfügen"
        Me.cmnuStundeItemStundeLoeschen.Index = 7
        Me.cmnuStundeItemStundeLoeschen.Text = "Löschen"
        Me.cmnuStundeItemTrennZeichenEinzel.Index = 8
        Me.cmnuStundeItemTrennZeichenEinzel.Text = "-"
        Me.cmnuStundeItemStunde.Enabled = False
        Me.cmnuStundeItemStunde.Index = 9
        Me.cmnuStundeItemStunde.Text = "Einzelstunde"
        Me.cmnuStundeItemStundeAendernEinzel.Enabled = False
        Me.cmnuStundeItemStundeAendernEinzel.Index = 10
        Me.cmnuStundeItemStundeAendernEinzel.Text = "Ändern"
        Me.cmnuStundeItemStundeEinfügenEinzel.Index = 11
        Me.cmnuStundeItemStundeEinfügenEinzel.Text = "Einfügen"
        Me.cmnuStundeItemStundeLoeschenEinzel.Index = 12
        Me.cmnuStundeItemStundeLoeschenEinzel.Text = "Löschen"
        Me.cmnuStundeItemTrennZeichenWoech.Index = 13
        Me.cmnuStundeItemTrennZeichenWoech.Text = "-"
        Me.cmnuStundeItemStundeKopieren.Index = 14
        Me.cmnuStundeItemStundeKopieren.Text = "Kopieren"
        Me.cmnuFlgridAufsicht.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFlgridAufsichtItemAufsichtWoechentlich, Me.cmnuFlgridAufsichtItemAendernWochentlich, Me.cmnuFlgridAufsichtItemEinfügenWochentlich, Me.cmnuFlgridAufsichtItemLöschenWochentlich, Me.MenuItemAufsichtTrennzeichen, Me.cmnuFlgridAufsichtItemAufsicht, Me.cmnuFlgridAufsichtItemAendern, Me.cmnuFlgridAufsichtItemEinfügen, Me.cmnuFlgridAufsichtItemLöschen, Me.MenuItemAufsichtTrennzeichenKopieren, Me.cmnuFlgridAufsichtItemKopieren})
        Me.cmnuFlgridAufsichtItemAufsichtWoechentlich.Enabled = False
        Me.cmnuFlgridAufsichtItemAufsichtWoechentlich.Index = 0
        Me.cmnuFlgridAufsichtItemAufsichtWoechentlich.Text = "Aufsicht wöchentlich"
        Me.cmnuFlgridAufsichtItemAendernWochentlich.Enabled = False
        Me.cmnuFlgridAufsichtItemAendernWochentlich.Index = 1
        Me.cmnuFlgridAufsichtItemAendernWochentlich.Text = "Ändern"
        Me.cmnuFlgridAufsichtItemEinfügenWochentlich.Index = 2
        Me.cmnuFlgridAufsichtItemEinfügenWochentlich.Text = "Einfügen"
        Me.cmnuFlgridAufsichtItemLöschenWochentlich.Index = 3
        Me.cmnuFlgridAufsichtItemLöschenWochentlich.Text = "Löschen"
        Me.MenuItemAufsichtTrennzeichen.Index = 4
        Me.MenuItemAufsichtTrennzeichen.Text = "-"
        Me.cmnuFlgridAufsichtItemAufsicht.Enabled = False
        Me.cmnuFlgridAufsichtItemAufsicht.Index = 5
        Me.cmnuFlgridAufsichtItemAufsicht.Text = "Aufsicht"
        Me.cmnuFlgridAufsichtItemAendern.Enabled = False
        Me.cmnuFlgridAufsichtItemAendern.Index = 6
        Me.cmnuFlgridAufsichtItemAendern.Text = "Ändern"
        Me.cmnuFlgridAufsichtItemEinfügen.Index = 7
        Me.cmnuFlgridAufsichtItemEinfügen.Text = "Einfügen"
        Me.cmnuFlgridAufsichtItemLöschen.Index = 8
        Me.cmnuFlgridAufsichtItemLöschen.Text = "Löschen"
        Me.MenuItemAufsichtTrennzeichenKopieren.Index = 9
        Me.MenuItemAufsichtTrennzeichenKopieren.Text = "-"
        Me.cmnuFlgridAufsichtItemKopieren.Index = 10
        Me.cmnuFlgridAufsichtItemKopieren.Text = "Kopieren"
        Me.ColorDialogStunden.FullOpen = True
        Me.TabControlModule.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TabControlModule.AllowDrop = True
        Me.TabControlModule.Controls.Add(Me.TabPageJahresplan)
        Me.TabControlModule.Controls.Add(Me.TabPageSchulwoche)
        Me.TabControlModule.Controls.Add(Me.TabPageNoten)
        Me.TabControlModule.Controls.Add(Me.TabPageSchueler)
        Me.TabControlModule.Controls.Add(Me.TabPageGrundeinstellungen)
        Me.TabControlModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlModule.HotTrack = True
        Me.TabControlModule.ImageList = Me.ImageListeIcons
        Me.TabControlModule.ImeMode = System.Windows.Forms.ImeMode.AlphaFull
        Me.TabControlModule.Location = New System.Drawing.Point(8, 30)
        Me.TabControlModule.Multiline = True
        Me.TabControlModule.Name = "TabControlModule"
        Me.TabControlModule.SelectedIndex = 0
        Me.TabControlModule.Size = New System.Drawing.Size(998, 647)
        Me.TabControlModule.TabIndex = 17
        Me.TabPageJahresplan.AutoScroll = True
        Me.TabPageJahresplan.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageJahresplan.Controls.Add(Me.flgrAnwesenheitsVollliste)
        Me.TabPageJahresplan.Controls.Add(Me.imgZickZackUnten)
        Me.TabPageJahresplan.Controls.Add(Me.imgZickZackOben)
        Me.TabPageJahresplan.Controls.Add(Me.imgZickZackLinks)
        Me.TabPageJahresplan.Controls.Add(Me.imgZickZackRechts)
        Me.TabPageJahresplan.Controls.Add(Me.cboJahr)
        Me.TabPageJahresplan.Controls.Add(Me.cmdJahrVor)
        Me.TabPageJahresplan.Controls.Add(Me.imgUnten)
        Me.TabPageJahresplan.Controls.Add(Me.imgRechts)
        Me.TabPageJahresplan.Controls.Add(Me.imgOben)
        Me.TabPageJahresplan.Controls.Add(Me.imgLinks)
        Me.TabPageJahresplan.Controls.Add(Me.cmdJahrRueck)
        Me.TabPageJahresplan.Controls.Add(Me.cmdMonatRueck)
        Me.TabPageJahresplan.Controls.Add(Me.cmdMomatVor)
        Me.TabPageJahresplan.Controls.Add(Me.flgrJahresplan)
        Me.TabPageJahresplan.Font = New System.Drawing.Font("MS Mincho", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageJahresplan.ImageIndex = 11
        Me.TabPageJahresplan.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabPageJahresplan.Location = New System.Drawing.Point(4, 4)
        Me.TabPageJahresplan.Name = "TabPageJahresplan"
        Me.TabPageJahresplan.Size = New System.Drawing.Size(969, 639)
        Me.TabPageJahresplan.TabIndex = 0
        Me.TabPageJahresplan.Text = "Jahresplan"
        Me.flgrAnwesenheitsVollliste.BackColor = System.Drawing.SystemColors.Window
        Me.flgrAnwesenheitsVollliste.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 75, "")
        Me.flgrAnwesenheitsVollliste.Location = New System.Drawing.Point(232, 256)
        Me.flgrAnwesenheitsVollliste.Name = "flgrAnwesenheitsVollliste"
        Me.flgrAnwesenheitsVollliste.Size = New System.Drawing.Size(248, 56)
        Me.flgrAnwesenheitsVollliste.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:MS Mincho, 18pt;ForeColor:Black;}" & vbTab & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & "GrandTotal{BackColor:Bla" & _
                "ck;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flgrAnwesenheitsVollliste.TabIndex = 20
        Me.flgrAnwesenheitsVollliste.Visible = False
        Me.cboJahr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJahr.Location = New System.Drawing.Point(913, 1)
        Me.cboJahr.Name = "cboJahr"
        Me.cboJahr.Size = New System.Drawing.Size(50, 21)
        Me.cboJahr.TabIndex = 15
        Me.cboJahr.Text = "Jahr"
        Me.cboJahr.Visible = False
        Me.TabPageSchulwoche.AutoScroll = True
        Me.TabPageSchulwoche.Controls.Add(Me.cb1Farbe)
        Me.TabPageSchulwoche.Controls.Add(Me.lblAnwesenheitNr)
        Me.TabPageSchulwoche.Controls.Add(Me.flgrAnwesenheitsliste)
        Me.TabPageSchulwoche.Controls.Add(Me.cb1AufsichtFarbe)
        Me.TabPageSchulwoche.Controls.Add(Me.cb1AufsichtRaum)
        Me.TabPageSchulwoche.Controls.Add(Me.cb1Raum)
        Me.TabPageSchulwoche.Controls.Add(Me.cb1Klasse)
        Me.TabPageSchulwoche.Controls.Add(Me.cb1Fach)
        Me.TabPageSchulwoche.Controls.Add(Me.cmdWocheweiter)
        Me.TabPageSchulwoche.Controls.Add(Me.cmdWochezurueck)
        Me.TabPageSchulwoche.Controls.Add(Me.imgObenS)
        Me.TabPageSchulwoche.Controls.Add(Me.imgRechtsS)
        Me.TabPageSchulwoche.Controls.Add(Me.imgLinksS)
        Me.TabPageSchulwoche.Controls.Add(Me.imgUntenS)
        Me.TabPageSchulwoche.Controls.Add(Me.flgrStundenplan)
        Me.TabPageSchulwoche.Font = New System.Drawing.Font("MS Mincho", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSchulwoche.ImageIndex = 12
        Me.TabPageSchulwoche.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabPageSchulwoche.Location = New System.Drawing.Point(4, 4)
        Me.TabPageSchulwoche.Name = "TabPageSchulwoche"
        Me.TabPageSchulwoche.Size = New System.Drawing.Size(969, 639)
        Me.TabPageSchulwoche.TabIndex = 1
        Me.TabPageSchulwoche.Text = "Schulwoche"
        Me.cb1Farbe.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1Farbe.ItemHeight = 12
        Me.cb1Farbe.Location = New System.Drawing.Point(32, 152)
        Me.cb1Farbe.MaxDropDownItems = 1
        Me.cb1Farbe.Name = "cb1Farbe"
        Me.cb1Farbe.Size = New System.Drawing.Size(112, 20)
        Me.cb1Farbe.Sorted = True
        Me.cb1Farbe.TabIndex = 32
        Me.cb1Farbe.Text = "Farbe auswählen"
        Me.cb1Farbe.Visible = False
        Me.lblAnwesenheitNr.Font = New System.Drawing.Font("MS Mincho", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnwesenheitNr.Location = New System.Drawing.Point(675, 2)
        Me.lblAnwesenheitNr.Name = "lblAnwesenheitNr"
        Me.lblAnwesenheitNr.Size = New System.Drawing.Size(34, 34)
        Me.lblAnwesenheitNr.TabIndex = 35
        Me.lblAnwesenheitNr.Text = "Nr."
        Me.lblAnwesenheitNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.flgrAnwesenheitsliste.AutoResize = False
        Me.flgrAnwesenheitsliste.BackColor = System.Drawing.SystemColors.Window
        Me.flgrAnwesenheitsliste.Cols = New C1.Win.C1FlexGrid.ColumnCollection(9, 1, 1, 0, 0, 85, "4{DataType:System.Boolean;ImageAlign:CenterCenter;}" & vbTab & "5{DataType:System.Boolean;ImageAlign:CenterCenter;}" & vbTab & "7{ImageAlign:CenterCenter;}" & vbTab)
        Me.flgrAnwesenheitsliste.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrAnwesenheitsliste.Location = New System.Drawing.Point(673, 0)
        Me.flgrAnwesenheitsliste.Name = "flgrAnwesenheitsliste"
        Me.flgrAnwesenheitsliste.Rows.Count = 2
        Me.flgrAnwesenheitsliste.Rows.Fixed = 2
        Me.flgrAnwesenheitsliste.Size = New System.Drawing.Size(293, 445)
        Me.flgrAnwesenheitsliste.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Verdana, 8.25pt;ForeColor:Black;}" & vbTab & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & "GrandTotal{BackColo" & _
                "r:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flgrAnwesenheitsliste.TabIndex = 26
        Me.cb1AufsichtFarbe.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1AufsichtFarbe.ItemHeight = 12
        Me.cb1AufsichtFarbe.Location = New System.Drawing.Point(24, 224)
        Me.cb1AufsichtFarbe.MaxDropDownItems = 1
        Me.cb1AufsichtFarbe.Name = "cb1AufsichtFarbe"
        Me.cb1AufsichtFarbe.Size = New System.Drawing.Size(112, 20)
        Me.cb1AufsichtFarbe.Sorted = True
        Me.cb1AufsichtFarbe.TabIndex = 34
        Me.cb1AufsichtFarbe.Text = "Farbe auswählen"
        Me.cb1AufsichtFarbe.Visible = False
        Me.cb1AufsichtRaum.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1AufsichtRaum.Location = New System.Drawing.Point(24, 200)
        Me.cb1AufsichtRaum.Name = "cb1AufsichtRaum"
        Me.cb1AufsichtRaum.Size = New System.Drawing.Size(112, 20)
        Me.cb1AufsichtRaum.Sorted = True
        Me.cb1AufsichtRaum.TabIndex = 33
        Me.cb1AufsichtRaum.Text = "Fach auswählen"
        Me.cb1AufsichtRaum.Visible = False
        Me.cb1Raum.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1Raum.Location = New System.Drawing.Point(32, 136)
        Me.cb1Raum.Name = "cb1Raum"
        Me.cb1Raum.Size = New System.Drawing.Size(112, 20)
        Me.cb1Raum.Sorted = True
        Me.cb1Raum.TabIndex = 31
        Me.cb1Raum.Text = "Raum auswählen"
        Me.cb1Raum.Visible = False
        Me.cb1Klasse.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1Klasse.Location = New System.Drawing.Point(32, 120)
        Me.cb1Klasse.Name = "cb1Klasse"
        Me.cb1Klasse.Size = New System.Drawing.Size(112, 20)
        Me.cb1Klasse.Sorted = True
        Me.cb1Klasse.TabIndex = 30
        Me.cb1Klasse.Text = "Klasse auswählen"
        Me.cb1Klasse.Visible = False
        Me.cb1Fach.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1Fach.Location = New System.Drawing.Point(32, 104)
        Me.cb1Fach.Name = "cb1Fach"
        Me.cb1Fach.Size = New System.Drawing.Size(112, 20)
        Me.cb1Fach.Sorted = True
        Me.cb1Fach.TabIndex = 29
        Me.cb1Fach.Text = "Fach auswählen"
        Me.cb1Fach.Visible = False
        Me.cmdWocheweiter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWocheweiter.Image = CType(resources.GetObject("cmdWocheweiter.Image"), System.Drawing.Image)
        Me.cmdWocheweiter.Location = New System.Drawing.Point(18, 1)
        Me.cmdWocheweiter.Name = "cmdWocheweiter"
        Me.cmdWocheweiter.Size = New System.Drawing.Size(18, 33)
        Me.cmdWocheweiter.TabIndex = 27
        Me.cmdWochezurueck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdWochezurueck.Image = CType(resources.GetObject("cmdWochezurueck.Image"), System.Drawing.Image)
        Me.cmdWochezurueck.Location = New System.Drawing.Point(2, 1)
        Me.cmdWochezurueck.Name = "cmdWochezurueck"
        Me.cmdWochezurueck.Size = New System.Drawing.Size(18, 33)
        Me.cmdWochezurueck.TabIndex = 28
        Me.imgObenS.BackColor = System.Drawing.Color.Red
        Me.imgObenS.Location = New System.Drawing.Point(248, 112)
        Me.imgObenS.Name = "imgObenS"
        Me.imgObenS.Size = New System.Drawing.Size(105, 2)
        Me.imgObenS.TabIndex = 25
        Me.imgObenS.TabStop = False
        Me.imgRechtsS.BackColor = System.Drawing.Color.Red
        Me.imgRechtsS.Location = New System.Drawing.Point(352, 112)
        Me.imgRechtsS.Name = "imgRechtsS"
        Me.imgRechtsS.Size = New System.Drawing.Size(2, 17)
        Me.imgRechtsS.TabIndex = 24
        Me.imgRechtsS.TabStop = False
        Me.imgLinksS.BackColor = System.Drawing.Color.Red
        Me.imgLinksS.Location = New System.Drawing.Point(248, 112)
        Me.imgLinksS.Name = "imgLinksS"
        Me.imgLinksS.Size = New System.Drawing.Size(2, 17)
        Me.imgLinksS.TabIndex = 23
        Me.imgLinksS.TabStop = False
        Me.imgUntenS.BackColor = System.Drawing.Color.Red
        Me.imgUntenS.Location = New System.Drawing.Point(248, 128)
        Me.imgUntenS.Name = "imgUntenS"
        Me.imgUntenS.Size = New System.Drawing.Size(105, 2)
        Me.imgUntenS.TabIndex = 22
        Me.imgUntenS.TabStop = False
        Me.flgrStundenplan.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flgrStundenplan.AllowEditing = False
        Me.flgrStundenplan.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrStundenplan.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.flgrStundenplan.AutoResize = False
        Me.flgrStundenplan.BackColor = System.Drawing.SystemColors.Window
        Me.flgrStundenplan.Cols = New C1.Win.C1FlexGrid.ColumnCollection(7, 1, 0, 0, 0, 110, "0{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "1{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "2{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "3{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "4{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "5{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab & "6{TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & vbTab)
        Me.flgrStundenplan.ContextMenu = Me.cmnuStunde
        Me.flgrStundenplan.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.flgrStundenplan.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrStundenplan.Location = New System.Drawing.Point(0, 0)
        Me.flgrStundenplan.Name = "flgrStundenplan"
        Me.flgrStundenplan.Rows.Count = 19
        Me.flgrStundenplan.Rows.Fixed = 2
        Me.flgrStundenplan.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.flgrStundenplan.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.flgrStundenplan.Size = New System.Drawing.Size(670, 635)
        Me.flgrStundenplan.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8pt;ForeColor:Black;TextAlign:CenterCenter;}" & vbTab & "Fixed{Font:Microsoft Sans Serif, 6pt;BackColor:Control;ForeColor:ControlText;TextEffect:Inset;Border:Flat,1,Silver,Both;}" & vbTab & "Highlight{BackColor:Highlight;ForeColor:HighlightText;Border:Flat,10,ControlLightLight,Both;}" & vbTab & "Focus{ForeColor:ControlText;Border:Flat,10,Highlight,Both;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Bot" & _
                "h;}" & vbTab & "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flgrStundenplan.TabIndex = 6
        Me.flgrStundenplan.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.flgrStundenplan.Tree.NodeImageCollapsed = CType(resources.GetObject("flgrStundenplan.Tree.NodeImageCollapsed"), System.Drawing.Image)
        Me.flgrStundenplan.Tree.NodeImageExpanded = CType(resources.GetObject("flgrStundenplan.Tree.NodeImageExpanded"), System.Drawing.Image)
        Me.TabPageNoten.AutoScroll = True
        Me.TabPageNoten.Controls.Add(Me.lblNotenNr)
        Me.TabPageNoten.Controls.Add(Me.flgrNotenliste)
        Me.TabPageNoten.Font = New System.Drawing.Font("MS Mincho", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageNoten.ImageIndex = 13
        Me.TabPageNoten.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.TabPageNoten.Location = New System.Drawing.Point(4, 4)
        Me.TabPageNoten.Name = "TabPageNoten"
        Me.TabPageNoten.Size = New System.Drawing.Size(969, 639)
        Me.TabPageNoten.TabIndex = 2
        Me.TabPageNoten.Text = "Noten"
        Me.lblNotenNr.Font = New System.Drawing.Font("MS Mincho", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotenNr.Location = New System.Drawing.Point(2, 2)
        Me.lblNotenNr.Name = "lblNotenNr"
        Me.lblNotenNr.Size = New System.Drawing.Size(34, 34)
        Me.lblNotenNr.TabIndex = 19
        Me.lblNotenNr.Text = "Nr."
        Me.lblNotenNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.flgrNotenliste.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrNotenliste.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.flgrNotenliste.AutoResize = False
        Me.flgrNotenliste.BackColor = System.Drawing.SystemColors.Window
        Me.flgrNotenliste.Cols = New C1.Win.C1FlexGrid.ColumnCollection(37, 1, 2, 0, 0, 90, "")
        Me.flgrNotenliste.ExtendLastCol = True
        Me.flgrNotenliste.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.flgrNotenliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrNotenliste.Location = New System.Drawing.Point(0, 0)
        Me.flgrNotenliste.Name = "flgrNotenliste"
        Me.flgrNotenliste.Rows.Count = 5
        Me.flgrNotenliste.Rows.Fixed = 2
        Me.flgrNotenliste.Size = New System.Drawing.Size(966, 323)
    End Sub

#End Region

End Class
