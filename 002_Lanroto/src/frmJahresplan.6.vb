Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports System.EventArgs
Imports System.ComponentModel
Imports ClassLibraryLehrerNotenKalender

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJahresplan))
        Me.flgrJahresplan = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdMomatVor = New System.Windows.Forms.Button
        Me.cmdMonatRueck = New System.Windows.Forms.Button
        Me.cmdJahrRueck = New System.Windows.Forms.Button
        Me.cmdJahrVor = New System.Windows.Forms.Button
        Me.fraNotiz = New System.Windows.Forms.GroupBox
        Me.flgrNotiz = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.MenuItemDatei = New System.Windows.Forms.MenuItem
        Me.MenuItemBenutzerdatenImportieren = New System.Windows.Forms.MenuItem
        Me.MenuItemBenutzerdatenWiederherstellen = New System.Windows.Forms.MenuItem
        Me.MenuItemBenutzerdatenArchivieren = New System.Windows.Forms.MenuItem
        Me.MenuItemDatenImportieren = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenBeispiel = New System.Windows.Forms.MenuItem
        Me.MenuItemBeispieldatenWiederherstellen = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenSpeichern = New System.Windows.Forms.MenuItem
        Me.MenuItemSpeichern = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenDrucken = New System.Windows.Forms.MenuItem
        Me.MenuItemSeitenansicht = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenProgReg = New System.Windows.Forms.MenuItem
        Me.MenuItemProgReg = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenBeenden = New System.Windows.Forms.MenuItem
        Me.MenuItemBeenden = New System.Windows.Forms.MenuItem
        Me.MenuItemBearbeiten = New System.Windows.Forms.MenuItem
        Me.MenuItemKopieren = New System.Windows.Forms.MenuItem
        Me.MenuItemEinfuegen = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenSchuljahr = New System.Windows.Forms.MenuItem
        Me.MenuItemSchuljahrLoeschen = New System.Windows.Forms.MenuItem
        Me.MenuItemTrenzeichenPlan = New System.Windows.Forms.MenuItem
        Me.MenuItemGesamteDatenLoeschen = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsicht = New System.Windows.Forms.MenuItem
        Me.MenuItemJahresplan = New System.Windows.Forms.MenuItem
        Me.MenuItemSchulwocheAnsicht = New System.Windows.Forms.MenuItem
        Me.MenuItemSchulwoche = New System.Windows.Forms.MenuItem
        Me.MenuItemNotenAnsicht = New System.Windows.Forms.MenuItem
        Me.MenuItemNoten = New System.Windows.Forms.MenuItem
        Me.MenuItemSchuelerAnsicht = New System.Windows.Forms.MenuItem
        Me.MenuItemSchueler = New System.Windows.Forms.MenuItem
        Me.MenuItemGrundeinstellungenAnsicht = New System.Windows.Forms.MenuItem
        Me.MenuItemGrundeinstellungen = New System.Windows.Forms.MenuItem
        Me.MenuItemInfo = New System.Windows.Forms.MenuItem
        Me.MenuItemHilfe = New System.Windows.Forms.MenuItem
        Me.MenuItemDemo = New System.Windows.Forms.MenuItem
        Me.MenuItemTrenzeichenInfo = New System.Windows.Forms.MenuItem
        Me.MenuItemLanrotoInfo = New System.Windows.Forms.MenuItem
        Me.mnuHaupt = New System.Windows.Forms.MainMenu
        Me.MenuItemDrucklisten = New System.Windows.Forms.MenuItem
        Me.MenuItemFerienliste = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenStundenliste = New System.Windows.Forms.MenuItem
        Me.MenuItemStundenliste = New System.Windows.Forms.MenuItem
        Me.MenuItemTrennzeichenAnwesenheits = New System.Windows.Forms.MenuItem
        Me.MenuItemAnwesenheitsliste = New System.Windows.Forms.MenuItem
        Me.MenuItemNotenliste = New System.Windows.Forms.MenuItem
        Me.MenuItemSchuelerliste = New System.Windows.Forms.MenuItem
        Me.fraStundeninhalte = New System.Windows.Forms.GroupBox
        Me.HyperLink4 = New DavidVidmar.Windows.Forms.LinkTextBox
        Me.lblPlan = New System.Windows.Forms.Label
        Me.cmdVorhabenUebernahme = New System.Windows.Forms.Button
        Me.lblBemerkungen = New System.Windows.Forms.Label
        Me.lblDurchgefuehrt = New System.Windows.Forms.Label
        Me.lblVorhaben = New System.Windows.Forms.Label
        Me.Bemerkung = New System.Windows.Forms.TextBox
        Me.Durchgefuehrt = New System.Windows.Forms.TextBox
        Me.Plan = New System.Windows.Forms.TextBox
        Me.Vorhaben = New System.Windows.Forms.TextBox
        Me.fraSchulTag = New System.Windows.Forms.GroupBox
        Me.cmdTagzurueck = New System.Windows.Forms.Button
        Me.cmdTagweiter = New System.Windows.Forms.Button
        Me.lblStabTag = New System.Windows.Forms.Label
        Me.cboFach = New System.Windows.Forms.ComboBox
        Me.cboFarbe = New System.Windows.Forms.ComboBox
        Me.cboAufsichtFarbe = New System.Windows.Forms.ComboBox
        Me.cboAufsichtRaum = New System.Windows.Forms.ComboBox
        Me.cboRaum = New System.Windows.Forms.ComboBox
        Me.cboKlasse = New System.Windows.Forms.ComboBox
        Me.cmdWocheweiterTag = New System.Windows.Forms.Button
        Me.cmdWochezurueckTag = New System.Windows.Forms.Button
        Me.flgrSchultag = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmnuFreieTage = New System.Windows.Forms.ContextMenu
        Me.cmnuFreieTageItemKrankheit = New System.Windows.Forms.MenuItem
        Me.cmnuFreieTageItemWeiterbildung = New System.Windows.Forms.MenuItem
        Me.cmnuFreieTageItemKlassenfahrt = New System.Windows.Forms.MenuItem
        Me.cmnuFreieTageItemTrenzeichenKlassenfahrt = New System.Windows.Forms.MenuItem
        Me.cmnuFreieTageItemLoeschen = New System.Windows.Forms.MenuItem
        Me.ToolTipSlow = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgOben = New System.Windows.Forms.PictureBox
        Me.imgUnten = New System.Windows.Forms.PictureBox
        Me.imgLinks = New System.Windows.Forms.PictureBox
        Me.imgRechts = New System.Windows.Forms.PictureBox
        Me.imgZickZackLinks = New System.Windows.Forms.PictureBox
        Me.imgZickZackRechts = New System.Windows.Forms.PictureBox
        Me.imgZickZackOben = New System.Windows.Forms.PictureBox
        Me.imgZickZackUnten = New System.Windows.Forms.PictureBox
        Me.lblHeute = New System.Windows.Forms.Label
        Me.lblHeuteBack = New System.Windows.Forms.Label
        Me.ToolTipFast = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbo2Fach = New System.Windows.Forms.ComboBox
        Me.cbo2Klasse = New System.Windows.Forms.ComboBox
        Me.cboBundesland = New System.Windows.Forms.ComboBox
        Me.cboLand = New System.Windows.Forms.ComboBox
        Me.ToolTipFlgr = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmnuStunde = New System.Windows.Forms.ContextMenu
        Me.cmnuStundeItemKonferenz = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemVertretung = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemSprechstunde = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemTrennZeichenVertretung = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeWoechentlich = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeAendern = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeEinfügen = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeLoeschen = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemTrennZeichenEinzel = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStunde = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeAendernEinzel = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeEinfügenEinzel = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeLoeschenEinzel = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemTrennZeichenWoech = New System.Windows.Forms.MenuItem
        Me.cmnuStundeItemStundeKopieren = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsicht = New System.Windows.Forms.ContextMenu
        Me.cmnuFlgridAufsichtItemAufsichtWoechentlich = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemAendernWochentlich = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemEinfügenWochentlich = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemLöschenWochentlich = New System.Windows.Forms.MenuItem
        Me.MenuItemAufsichtTrennzeichen = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemAufsicht = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemAendern = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemEinfügen = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemLöschen = New System.Windows.Forms.MenuItem
        Me.MenuItemAufsichtTrennzeichenKopieren = New System.Windows.Forms.MenuItem
        Me.cmnuFlgridAufsichtItemKopieren = New System.Windows.Forms.MenuItem
        Me.ColorDialogStunden = New System.Windows.Forms.ColorDialog
        Me.TabControlModule = New System.Windows.Forms.TabControl
        Me.TabPageJahresplan = New System.Windows.Forms.TabPage
        Me.flgrAnwesenheitsVollliste = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cboJahr = New System.Windows.Forms.ComboBox
        Me.TabPageSchulwoche = New System.Windows.Forms.TabPage
        Me.cb1Farbe = New System.Windows.Forms.ComboBox
        Me.lblAnwesenheitNr = New System.Windows.Forms.Label
        Me.flgrAnwesenheitsliste = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cb1AufsichtFarbe = New System.Windows.Forms.ComboBox
        Me.cb1AufsichtRaum = New System.Windows.Forms.ComboBox
        Me.cb1Raum = New System.Windows.Forms.ComboBox
        Me.cb1Klasse = New System.Windows.Forms.ComboBox
        Me.cb1Fach = New System.Windows.Forms.ComboBox
        Me.cmdWocheweiter = New System.Windows.Forms.Button
        Me.cmdWochezurueck = New System.Windows.Forms.Button
        Me.imgObenS = New System.Windows.Forms.PictureBox
        Me.imgRechtsS = New System.Windows.Forms.PictureBox
        Me.imgLinksS = New System.Windows.Forms.PictureBox
        Me.imgUntenS = New System.Windows.Forms.PictureBox
        Me.flgrStundenplan = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPageNoten = New System.Windows.Forms.TabPage
        Me.lblNotenNr = New System.Windows.Forms.Label
        Me.flgrNotenliste = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPageSchueler = New System.Windows.Forms.TabPage
        Me.lblSchuelerNr = New System.Windows.Forms.Label
        Me.flgrSchuelerliste = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPageGrundeinstellungen = New System.Windows.Forms.TabPage
        Me.TabControlGrundeinstellungen = New System.Windows.Forms.TabControl
        Me.TabPageAllgemein = New System.Windows.Forms.TabPage
        Me.cmdUebernehmenAllgemein = New System.Windows.Forms.Button
        Me.cmdAbbrechenAllgemein = New System.Windows.Forms.Button
        Me.cmdOKAllgemein = New System.Windows.Forms.Button
        Me.cmdLoeschenAllgemein = New System.Windows.Forms.Button
        Me.cmdNeuAllgemein = New System.Windows.Forms.Button
        Me.flgrAllgemein = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdAendernAllgemein = New System.Windows.Forms.Button
        Me.txtErstesHalbJahrEnde = New System.Windows.Forms.TextBox
        Me.lblErstesHalbJahrEnde = New System.Windows.Forms.Label
        Me.cboBundeslandGEin = New System.Windows.Forms.ComboBox
        Me.lblBundesland = New System.Windows.Forms.Label
        Me.cbo2Notentabelle = New System.Windows.Forms.ComboBox
        Me.TabPageFach = New System.Windows.Forms.TabPage
        Me.cmdUebernehmenFach = New System.Windows.Forms.Button
        Me.cmdAbbrechenFach = New System.Windows.Forms.Button
        Me.cmdOKFach = New System.Windows.Forms.Button
        Me.cmdLoeschenFach = New System.Windows.Forms.Button
        Me.cmdAendernFach = New System.Windows.Forms.Button
        Me.cmdNeuFach = New System.Windows.Forms.Button
        Me.flgrFach = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPageKlasse = New System.Windows.Forms.TabPage
        Me.cmdNeuKlasse = New System.Windows.Forms.Button
        Me.cmdUebernehmenKlasse = New System.Windows.Forms.Button
        Me.cmdAbbrechenKlasse = New System.Windows.Forms.Button
        Me.cmdOKKlasse = New System.Windows.Forms.Button
        Me.flgrKlasse = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdLoeschenKlasse = New System.Windows.Forms.Button
        Me.cmdAendernKlasse = New System.Windows.Forms.Button
        Me.TabPageRaum = New System.Windows.Forms.TabPage
        Me.cmdUebernehmenRaum = New System.Windows.Forms.Button
        Me.cmdAbbrechenRaum = New System.Windows.Forms.Button
        Me.cmdOKRaum = New System.Windows.Forms.Button
        Me.flgrRaum = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdLoeschenRaum = New System.Windows.Forms.Button
        Me.cmdAendernRaum = New System.Windows.Forms.Button
        Me.cmdNeuRaum = New System.Windows.Forms.Button
        Me.TabPageAufsichtsbereich = New System.Windows.Forms.TabPage
        Me.cmdUebernehmenAufsichtsbereich = New System.Windows.Forms.Button
        Me.cmdAbbrechenAufsichtsbereich = New System.Windows.Forms.Button
        Me.cmdOKAufsichtsbereich = New System.Windows.Forms.Button
        Me.flgrAufsichtsbereich = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdLoeschenAufsichtsbereich = New System.Windows.Forms.Button
        Me.cmdAendernAufsichtsbereich = New System.Windows.Forms.Button
        Me.cmdNeuAufsichtsbereich = New System.Windows.Forms.Button
        Me.TabPagePunktenschlüssel = New System.Windows.Forms.TabPage
        Me.cmdUebernehmenPunktenschluessel = New System.Windows.Forms.Button
        Me.cmdAbbrechenPunktenschluessel = New System.Windows.Forms.Button
        Me.cmdOKPunktenschluessel = New System.Windows.Forms.Button
        Me.flgrPunktenschluessel = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdLoeschenPunktenschluessel = New System.Windows.Forms.Button
        Me.cmdAendernPunktenschluessel = New System.Windows.Forms.Button
        Me.cmdNeuPunktenschluessel = New System.Windows.Forms.Button
        Me.TabPageBenuzer = New System.Windows.Forms.TabPage
        Me.cmdLoeschenBenutzer = New System.Windows.Forms.Button
        Me.cmdUebernehmenBenutzer = New System.Windows.Forms.Button
        Me.cmdAbbrechenBenutzer = New System.Windows.Forms.Button
        Me.cmdOKBenutzer = New System.Windows.Forms.Button
        Me.cmdNeuBenutzer = New System.Windows.Forms.Button
        Me.flgrBenutzer = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmdAendernBenutzer = New System.Windows.Forms.Button
        Me.lblPasswortBis = New System.Windows.Forms.Label
        Me.txtPasswortBis = New System.Windows.Forms.TextBox
        Me.lblPasswortNeu = New System.Windows.Forms.Label
        Me.txtPasswortNeu = New System.Windows.Forms.TextBox
        Me.lblBenutzer = New System.Windows.Forms.Label
        Me.txtBenutzer = New System.Windows.Forms.TextBox
        Me.lblPasswort = New System.Windows.Forms.Label
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.ImageListeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.cmnuSchueler = New System.Windows.Forms.ContextMenu
        Me.cmnuSchuelerItemSchuelerEinfügen = New System.Windows.Forms.MenuItem
        Me.cmnuSchuelerItemAendern = New System.Windows.Forms.MenuItem
        Me.cmnuSchuelerItemEinfügen = New System.Windows.Forms.MenuItem
        Me.cmnuSchuelerItemLoeschen = New System.Windows.Forms.MenuItem
        Me.cmnuSchuelerItemTrenzeichenKopieren = New System.Windows.Forms.MenuItem
        Me.cmnuSchuelerItemKopieren = New System.Windows.Forms.MenuItem
        Me.ToolBarRight = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonFerien = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1Separator = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonStundeninhalte = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2Separator = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonNotenNotiz = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3Separator = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSchuelerNotiz = New System.Windows.Forms.ToolBarButton
        Me.ToolBarTop = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonSparatorAnf = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSpeichern = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSeitenasicht = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonDrucken = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonTagesInfo = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSeparatorN1 = New System.Windows.Forms.ToolBarButton
        Me.StatusBarBottom = New System.Windows.Forms.StatusBar
        Me.StatusBarPanelLeft = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelBundeskalender = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelRight = New System.Windows.Forms.StatusBarPanel
        Me.PrintDocument1ZumLoeschen = New System.Drawing.Printing.PrintDocument
        Me.ToolBarTopKalender = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonKalender = New System.Windows.Forms.ToolBarButton
        Me.cmnuNoten = New System.Windows.Forms.ContextMenu
        Me.cmnuNotenMenuItemBeurteilung = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemAendern = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemLoeschen = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemTrennzeichenKorekturhilfe = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemKorrekturNotenAendern = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemTrennzeichenSchuelerEinfuegen = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemSchuelerEinfuegen = New System.Windows.Forms.MenuItem
        Me.cmnuNotenMenuItemSchuelerLoeschen = New System.Windows.Forms.MenuItem
        Me.ToolBarTopNoten = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonZeugnis = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2Halbesjahr = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1Halbesjahr = New System.Windows.Forms.ToolBarButton
        CType(Me.flgrJahresplan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraNotiz.SuspendLayout()
        CType(Me.flgrNotiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraStundeninhalte.SuspendLayout()
        Me.fraSchulTag.SuspendLayout()
        CType(Me.flgrSchultag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlModule.SuspendLayout()
        Me.TabPageJahresplan.SuspendLayout()
        CType(Me.flgrAnwesenheitsVollliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSchulwoche.SuspendLayout()
        CType(Me.flgrAnwesenheitsliste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flgrStundenplan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageNoten.SuspendLayout()
        CType(Me.flgrNotenliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSchueler.SuspendLayout()
        CType(Me.flgrSchuelerliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageGrundeinstellungen.SuspendLayout()
        Me.TabControlGrundeinstellungen.SuspendLayout()
        Me.TabPageAllgemein.SuspendLayout()
        CType(Me.flgrAllgemein, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFach.SuspendLayout()
        CType(Me.flgrFach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageKlasse.SuspendLayout()
        CType(Me.flgrKlasse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRaum.SuspendLayout()
        CType(Me.flgrRaum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAufsichtsbereich.SuspendLayout()
        CType(Me.flgrAufsichtsbereich, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePunktenschlüssel.SuspendLayout()
        CType(Me.flgrPunktenschluessel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBenuzer.SuspendLayout()
        CType(Me.flgrBenutzer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelBundeskalender, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'flgrJahresplan
        '
        Me.flgrJahresplan.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flgrJahresplan.AllowEditing = False
        Me.flgrJahresplan.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrJahresplan.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.flgrJahresplan.AutoResize = False
        Me.flgrJahresplan.BackColor = System.Drawing.SystemColors.Window
        Me.flgrJahresplan.Cols = New C1.Win.C1FlexGrid.ColumnCollection(40, 1, 0, 24, 97, 80, "0{Width:37;AllowEditing:False;DataType:System.DateTime;Format:""d"";TextAl" & _
                "ign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "1{Width:20;AllowSorting:F" & _
                "alse;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixe" & _
                "d:CenterCenter;}" & Chr(9) & "2{Width:20;AllowSorting:False;AllowResizing:False;TextAlign:C" & _
                "enterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "3{Width:20;AllowSorting:False;Allow" & _
                "Resizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCen" & _
                "ter;}" & Chr(9) & "4{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;Te" & _
                "xtAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "5{Width:20;AllowSorting:Fa" & _
                "lse;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed" & _
                ":CenterCenter;}" & Chr(9) & "6{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing" & _
                ":False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "7{Width:20;AllowSo" & _
                "rting:False;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAl" & _
                "ignFixed:CenterCenter;}" & Chr(9) & "8{Width:20;AllowSorting:False;AllowResizing:False;Allow" & _
                "Editing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "9{Width:20;A" & _
                "llowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;Te" & _
                "xtAlignFixed:CenterCenter;}" & Chr(9) & "10{Width:20;AllowSorting:False;AllowResizing:False" & _
                ";AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "11{Wi" & _
                "dth:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:Center" & _
                "Center;TextAlignFixed:CenterCenter;}" & Chr(9) & "12{Width:20;AllowSorting:False;AllowResizin" & _
                "g:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "" & _
                "13{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:C" & _
                "enterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "14{Width:20;AllowSorting:False;Allow" & _
                "Resizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCen" & _
                "ter;}" & Chr(9) & "15{Width:23;AllowSorting:False;AllowResizing:False;AllowEditing:False;Te" & _
                "xtAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "16{Width:20;AllowSorting:Fa" & _
                "lse;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed" & _
                ":CenterCenter;}" & Chr(9) & "17{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing" & _
                ":False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "18{Width:20;AllowSo" & _
                "rting:False;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAl" & _
                "ignFixed:CenterCenter;}" & Chr(9) & "19{Width:20;AllowSorting:False;AllowResizing:False;Allow" & _
                "Editing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "20{Width:20;A" & _
                "llowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;Te" & _
                "xtAlignFixed:CenterCenter;}" & Chr(9) & "21{Width:20;AllowSorting:False;AllowResizing:False" & _
                ";AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "22{Wi" & _
                "dth:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:Center" & _
                "Center;TextAlignFixed:CenterCenter;}" & Chr(9) & "23{Width:20;AllowSorting:False;AllowResizin" & _
                "g:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "" & _
                "24{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:C" & _
                "enterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "25{Width:20;AllowSorting:False;Allow" & _
                "Resizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCen" & _
                "ter;}" & Chr(9) & "26{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;Te" & _
                "xtAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "27{Width:20;AllowSorting:Fa" & _
                "lse;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed" & _
                ":CenterCenter;}" & Chr(9) & "28{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing" & _
                ":False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "29{Width:20;AllowSo" & _
                "rting:False;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAl" & _
                "ignFixed:CenterCenter;}" & Chr(9) & "30{Width:20;AllowSorting:False;AllowResizing:False;Allow" & _
                "Editing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "31{Width:20;A" & _
                "llowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:CenterCenter;Te" & _
                "xtAlignFixed:CenterCenter;}" & Chr(9) & "32{Width:20;AllowSorting:False;AllowResizing:False" & _
                ";AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "33{Wi" & _
                "dth:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:Center" & _
                "Center;TextAlignFixed:CenterCenter;}" & Chr(9) & "34{Width:20;AllowSorting:False;AllowResizin" & _
                "g:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "" & _
                "35{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;TextAlign:C" & _
                "enterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "36{Width:20;AllowSorting:False;Allow" & _
                "Resizing:False;AllowEditing:False;TextAlign:CenterCenter;TextAlignFixed:CenterCen" & _
                "ter;}" & Chr(9) & "37{Width:20;AllowSorting:False;AllowResizing:False;AllowEditing:False;Te" & _
                "xtAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "38{Width:37;TextAlign:Cente" & _
                "rCenter;TextAlignFixed:CenterCenter;}" & Chr(9) & "39{AllowSorting:False;Visible:False;Allow" & _
                "Resizing:False;AllowEditing:False;TextAlignFixed:CenterCenter;}" & Chr(9) & "")
        Me.flgrJahresplan.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flgrJahresplan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrJahresplan.Location = New System.Drawing.Point(0, 0)
        Me.flgrJahresplan.Name = "flgrJahresplan"
        Me.flgrJahresplan.Rows.Count = 13
        Me.flgrJahresplan.Rows.Frozen = 1
        Me.flgrJahresplan.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.flgrJahresplan.ScrollTrack = False
        Me.flgrJahresplan.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange
        Me.flgrJahresplan.Size = New System.Drawing.Size(966, 325)
        Me.flgrJahresplan.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{ForeColor:Black;Border:Flat,1,LightGray,Both;}" & Chr(9) & "Fixed{BackColor:Con" & _
                "trol;ForeColor:ControlText;TextAlign:CenterCenter;Border:Flat,1,Silver,Both;}" & Chr(9) & "" & _
                "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Chr(9) & "Focus{BackColor:Cont" & _
                "rolLightLight;}" & Chr(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Chr(9) & "F" & _
                "rozen{BackColor:ControlLightLight;}" & Chr(9) & "EmptyArea{BackColor:AppWorkspace;Border:Fl" & _
                "at,1,ControlDarkDark,Both;}" & Chr(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Chr(9) & "Subtot" & _
                "al0{BackColor:ControlDarkDark;ForeColor:White;}" & Chr(9) & "Subtotal1{BackColor:ControlDa" & _
                "rkDark;ForeColor:White;}" & Chr(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & _
                Chr(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Chr(9) & "Subtotal4{BackColo" & _
                "r:ControlDarkDark;ForeColor:White;}" & Chr(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColo" & _
                "r:White;}" & Chr(9) & "")
        Me.flgrJahresplan.TabIndex = 1
        '
        'cmdMomatVor
        '
        Me.cmdMomatVor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMomatVor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMomatVor.Image = CType(resources.GetObject("cmdMomatVor.Image"), System.Drawing.Image)
        Me.cmdMomatVor.Location = New System.Drawing.Point(1, 1)
        Me.cmdMomatVor.Name = "cmdMomatVor"
        Me.cmdMomatVor.Size = New System.Drawing.Size(36, 18)
        Me.cmdMomatVor.TabIndex = 2
        Me.ToolTipSlow.SetToolTip(Me.cmdMomatVor, "Monat zurück")
        '
        'cmdMonatRueck
        '
        Me.cmdMonatRueck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMonatRueck.Image = CType(resources.GetObject("cmdMonatRueck.Image"), System.Drawing.Image)
        Me.cmdMonatRueck.Location = New System.Drawing.Point(1, 17)
        Me.cmdMonatRueck.Name = "cmdMonatRueck"
        Me.cmdMonatRueck.Size = New System.Drawing.Size(36, 18)
        Me.cmdMonatRueck.TabIndex = 3
        Me.cmdMonatRueck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipSlow.SetToolTip(Me.cmdMonatRueck, "Monat vorwärts")
        '
        'cmdJahrRueck
        '
        Me.cmdJahrRueck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdJahrRueck.Image = CType(resources.GetObject("cmdJahrRueck.Image"), System.Drawing.Image)
        Me.cmdJahrRueck.Location = New System.Drawing.Point(926, 17)
        Me.cmdJahrRueck.Name = "cmdJahrRueck"
        Me.cmdJahrRueck.Size = New System.Drawing.Size(36, 18)
        Me.cmdJahrRueck.TabIndex = 4
        Me.ToolTipSlow.SetToolTip(Me.cmdJahrRueck, "Jahr vorwärts")
        '
        'cmdJahrVor
        '
        Me.cmdJahrVor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdJahrVor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdJahrVor.Image = CType(resources.GetObject("cmdJahrVor.Image"), System.Drawing.Image)
        Me.cmdJahrVor.Location = New System.Drawing.Point(926, 1)
        Me.cmdJahrVor.Name = "cmdJahrVor"
        Me.cmdJahrVor.Size = New System.Drawing.Size(36, 18)
        Me.cmdJahrVor.TabIndex = 5
        Me.ToolTipSlow.SetToolTip(Me.cmdJahrVor, "Jahr zurück")
        '
        'fraNotiz
        '
        Me.fraNotiz.Controls.Add(Me.flgrNotiz)
        Me.fraNotiz.Location = New System.Drawing.Point(685, 357)
        Me.fraNotiz.Name = "fraNotiz"
        Me.fraNotiz.Size = New System.Drawing.Size(290, 122)
        Me.fraNotiz.TabIndex = 7
        Me.fraNotiz.TabStop = False
        '
        'flgrNotiz
        '
        Me.flgrNotiz.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flgrNotiz.AutoResize = False
        Me.flgrNotiz.BackColor = System.Drawing.SystemColors.Window
        Me.flgrNotiz.Cols = New C1.Win.C1FlexGrid.ColumnCollection(1, 0, 0, 0, 0, 80, "0{TextAlignFixed:CenterBottom;}" & Chr(9) & "")
        Me.flgrNotiz.ExtendLastCol = True
        Me.flgrNotiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flgrNotiz.Location = New System.Drawing.Point(-1, 3)
        Me.flgrNotiz.Name = "flgrNotiz"
        Me.flgrNotiz.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.flgrNotiz.Size = New System.Drawing.Size(293, 119)
        Me.flgrNotiz.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{ForeColor:Black;}" & Chr(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Borde" & _
                "r:Flat,1,ControlDark,Both;}" & Chr(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText" & _
                ";}" & Chr(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Chr(9) & "Frozen{BackColor:Be" & _
                "ige;}" & Chr(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Chr(9) & "" & _
                "GrandTotal{BackColor:Black;ForeColor:White;}" & Chr(9) & "Subtotal0{BackColor:ControlDarkDark" & _
                ";ForeColor:White;}" & Chr(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Chr(9) & "Subtot" & _
                "al2{BackColor:ControlDarkDark;ForeColor:White;}" & Chr(9) & "Subtotal3{BackColor:ControlDarkD" & _
                "ark;ForeColor:White;}" & Chr(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Chr(9) & "Su" & _
                "btotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Chr(9) & "")
        Me.flgrNotiz.TabIndex = 0
        '
        'MenuItemDatei
        '
        Me.MenuItemDatei.Index = 0
        Me.MenuItemDatei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemBenutzerdatenImportieren, Me.MenuItemBenutzerdatenWiederherstellen, Me.MenuItemBenutzerdatenArchivieren, Me.MenuItemDatenImportieren, Me.MenuItemTrennzeichenBeispiel, Me.MenuItemBeispieldatenWiederherstellen, Me.MenuItemTrennzeichenSpeichern, Me.MenuItemSpeichern, Me.MenuItemTrennzeichenDrucken, Me.MenuItemSeitenansicht, Me.MenuItemTrennzeichenProgReg, Me.MenuItemProgReg, Me.MenuItemTrennzeichenBeenden, Me.MenuItemBeenden})
        Me.MenuItemDatei.Text = "&Datei"
        '
        'MenuItemBenutzerdatenImportieren
        '
        Me.MenuItemBenutzerdatenImportieren.Index = 0
        Me.MenuItemBenutzerdatenImportieren.Text = "Daten importieren"
        Me.MenuItemBenutzerdatenImportieren.Visible = False
        '
        'MenuItemBenutzerdatenWiederherstellen
        '
        Me.MenuItemBenutzerdatenWiederherstellen.Index = 1
        Me.MenuItemBenutzerdatenWiederherstellen.Text = "Daten wiederherstellen"
        '
        'MenuItemBenutzerdatenArchivieren
        '
        Me.MenuItemBenutzerdatenArchivieren.Index = 2
        Me.MenuItemBenutzerdatenArchivieren.Text = "Daten archivieren"
        '
        'MenuItemDatenImportieren
        '
        Me.MenuItemDatenImportieren.Index = 3
        Me.MenuItemDatenImportieren.Text = "Daten importieren"
        '
        'MenuItemTrennzeichenBeispiel
        '
        Me.MenuItemTrennzeichenBeispiel.Index = 4
        Me.MenuItemTrennzeichenBeispiel.Text = "-"
        '
        'MenuItemBeispieldatenWiederherstellen
        '
        Me.MenuItemBeispieldatenWiederherstellen.Index = 5
        Me.MenuItemBeispieldatenWiederherstellen.Text = "Beispieldaten wiederherstellen"
        '
        'MenuItemTrennzeichenSpeichern
        '
        Me.MenuItemTrennzeichenSpeichern.Index = 6
        Me.MenuItemTrennzeichenSpeichern.Text = "-"
        '
        'MenuItemSpeichern
        '
        Me.MenuItemSpeichern.Index = 7
        Me.MenuItemSpeichern.Text = "Speichern"
        '
        'MenuItemTrennzeichenDrucken
        '
        Me.MenuItemTrennzeichenDrucken.Index = 8
        Me.MenuItemTrennzeichenDrucken.Text = "-"
        '
        'MenuItemSeitenansicht
        '
        Me.MenuItemSeitenansicht.Index = 9
        Me.MenuItemSeitenansicht.Text = "Seitenansicht"
        '
        'MenuItemTrennzeichenProgReg
        '
        Me.MenuItemTrennzeichenProgReg.Index = 10
        Me.MenuItemTrennzeichenProgReg.Text = "-"
        '
        'MenuItemProgReg
        '
        Me.MenuItemProgReg.Index = 11
        Me.MenuItemProgReg.Text = "Programm aktivieren"
        '
        'MenuItemTrennzeichenBeenden
        '
        Me.MenuItemTrennzeichenBeenden.Index = 12
        Me.MenuItemTrennzeichenBeenden.Text = "-"
        '
        'MenuItemBeenden
        '
        Me.MenuItemBeenden.Index = 13
        Me.MenuItemBeenden.Text = "&Beenden"
        '
        'MenuItemBearbeiten
        '
        Me.MenuItemBearbeiten.Index = 1
        Me.MenuItemBearbeiten.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemKopieren, Me.MenuItemEinfuegen, Me.MenuItemTrennzeichenSchuljahr, Me.MenuItemSchuljahrLoeschen, Me.MenuItemTrenzeichenPlan, Me.MenuItemGesamteDatenLoeschen})
        Me.MenuItemBearbeiten.Text = "Bearbeiten"
        '
        'MenuItemKopieren
        '
        Me.MenuItemKopieren.Index = 0
        Me.MenuItemKopieren.Text = "Kopieren"
        Me.MenuItemKopieren.Visible = False
        '
        'MenuItemEinfuegen
        '
        Me.MenuItemEinfuegen.Index = 1
        Me.MenuItemEinfuegen.Text = "Einfügen"
        Me.MenuItemEinfuegen.Visible = False
        '
        'MenuItemTrennzeichenSchuljahr
        '
        Me.MenuItemTrennzeichenSchuljahr.Index = 2
        Me.MenuItemTrennzeichenSchuljahr.Text = "-"
        Me.MenuItemTrennzeichenSchuljahr.Visible = False
        '
        'MenuItemSchuljahrLoeschen
        '
        Me.MenuItemSchuljahrLoeschen.Index = 3
        Me.MenuItemSchuljahrLoeschen.Text = "Schuljahr löschen"
        '
        'MenuItemTrenzeichenPlan
        '
        Me.MenuItemTrenzeichenPlan.Index = 4
        Me.MenuItemTrenzeichenPlan.Text = "-"
        '
        'MenuItemGesamteDatenLoeschen
        '
        Me.MenuItemGesamteDatenLoeschen.Index = 5
        Me.MenuItemGesamteDatenLoeschen.Text = "Gesamte  Daten  löschen"
        '
        'MenuItemAnsicht
        '
        Me.MenuItemAnsicht.Index = 2
        Me.MenuItemAnsicht.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemJahresplan, Me.MenuItemSchulwocheAnsicht, Me.MenuItemSchulwoche, Me.MenuItemNotenAnsicht, Me.MenuItemNoten, Me.MenuItemSchuelerAnsicht, Me.MenuItemSchueler, Me.MenuItemGrundeinstellungenAnsicht, Me.MenuItemGrundeinstellungen})
        Me.MenuItemAnsicht.Text = "Ansicht"
        '
        'MenuItemJahresplan
        '
        Me.MenuItemJahresplan.Index = 0
        Me.MenuItemJahresplan.Text = "Jahresplan"
        '
        'MenuItemSchulwocheAnsicht
        '
        Me.MenuItemSchulwocheAnsicht.Index = 1
        Me.MenuItemSchulwocheAnsicht.Text = "-"
        '
        'MenuItemSchulwoche
        '
        Me.MenuItemSchulwoche.Index = 2
        Me.MenuItemSchulwoche.Text = "Schulwoche"
        '
        'MenuItemNotenAnsicht
        '
        Me.MenuItemNotenAnsicht.Index = 3
        Me.MenuItemNotenAnsicht.Text = "-"
        '
        'MenuItemNoten
        '
        Me.MenuItemNoten.Index = 4
        Me.MenuItemNoten.Text = "Noten"
        '
        'MenuItemSchuelerAnsicht
        '
        Me.MenuItemSchuelerAnsicht.Index = 5
        Me.MenuItemSchuelerAnsicht.Text = "-"
        '
        'MenuItemSchueler
        '
        Me.MenuItemSchueler.Index = 6
        Me.MenuItemSchueler.Text = "Schüler"
        '
        'MenuItemGrundeinstellungenAnsicht
        '
        Me.MenuItemGrundeinstellungenAnsicht.Index = 7
        Me.MenuItemGrundeinstellungenAnsicht.Text = "-"
        '
        'MenuItemGrundeinstellungen
        '
        Me.MenuItemGrundeinstellungen.Index = 8
        Me.MenuItemGrundeinstellungen.Text = "Grundeinstellungen"
        '
        'MenuItemInfo
        '
        Me.MenuItemInfo.Index = 4
        Me.MenuItemInfo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemHilfe, Me.MenuItemDemo, Me.MenuItemTrenzeichenInfo, Me.MenuItemLanrotoInfo})
        Me.MenuItemInfo.Text = "&?"
        '
        'MenuItemHilfe
        '
        Me.MenuItemHilfe.Index = 0
        Me.MenuItemHilfe.Text = "Hilfe                 "
        '
        'MenuItemDemo
        '
        Me.MenuItemDemo.Index = 1
        Me.MenuItemDemo.Text = "Offline-Präsentation"
        '
        'MenuItemTrenzeichenInfo
        '
        Me.MenuItemTrenzeichenInfo.Index = 2
        Me.MenuItemTrenzeichenInfo.Text = "-"
        '
        'MenuItemLanrotoInfo
        '
        Me.MenuItemLanrotoInfo.Index = 3
        Me.MenuItemLanrotoInfo.Text = "Info"
        '
        'mnuHaupt
        '
        Me.mnuHaupt.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemDatei, Me.MenuItemBearbeiten, Me.MenuItemAnsicht, Me.MenuItemDrucklisten, Me.MenuItemInfo})
        '
        'MenuItemDrucklisten
        '
        Me.MenuItemDrucklisten.Index = 3
        Me.MenuItemDrucklisten.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFerienliste, Me.MenuItemTrennzeichenStundenliste, Me.MenuItemStundenliste, Me.MenuItemTrennzeichenAnwesenheits, Me.MenuItemAnwesenheitsliste, Me.MenuItemNotenliste, Me.MenuItemSchuelerliste})
        Me.MenuItemDrucklisten.Text = "Drucklisten"
        '
        'MenuItemFerienliste
        '
        Me.MenuItemFerienliste.Index = 0
        Me.MenuItemFerienliste.Text = "Ferienliste"
        '
        'MenuItemTrennzeichenStundenliste
        '
        Me.MenuItemTrennzeichenStundenliste.Index = 1
        Me.MenuItemTrennzeichenStundenliste.Text = "-"
        '
        'MenuItemStundenliste
        '
        Me.MenuItemStundenliste.Index = 2
        Me.MenuItemStundenliste.Text = "Stundenliste"
        '
        'MenuItemTrennzeichenAnwesenheits
        '
        Me.MenuItemTrennzeichenAnwesenheits.Index = 3
        Me.MenuItemTrennzeichenAnwesenheits.Text = "-"
        '
        'MenuItemAnwesenheitsliste
        '
        Me.MenuItemAnwesenheitsliste.Index = 4
        Me.MenuItemAnwesenheitsliste.Text = "Anwesenheitsliste"
        '
        'MenuItemNotenliste
        '
        Me.MenuItemNotenliste.Index = 5
        Me.MenuItemNotenliste.Text = "Notenliste"
        '
        'MenuItemSchuelerliste
        '
        Me.MenuItemSchuelerliste.Index = 6
        Me.MenuItemSchuelerliste.Text = "Schülerliste"
        '
        'fraStundeninhalte
        '
        Me.fraStundeninhalte.BackColor = System.Drawing.SystemColors.Control
        Me.fraStundeninhalte.Controls.Add(Me.HyperLink4)
        Me.fraStundeninhalte.Controls.Add(Me.lblPlan)
        Me.fraStundeninhalte.Controls.Add(Me.cmdVorhabenUebernahme)
        Me.fraStundeninhalte.Controls.Add(Me.lblBemerkungen)
        Me.fraStundeninhalte.Controls.Add(Me.lblDurchgefuehrt)
        Me.fraStundeninhalte.Controls.Add(Me.lblVorhaben)
        Me.fraStundeninhalte.Controls.Add(Me.Bemerkung)
        Me.fraStundeninhalte.Controls.Add(Me.Durchgefuehrt)
        Me.fraStundeninhalte.Controls.Add(Me.Plan)
        Me.fraStundeninhalte.Controls.Add(Me.Vorhaben)
        Me.fraStundeninhalte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraStundeninhalte.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStundeninhalte.Location = New System.Drawing.Point(14, 479)
        Me.fraStundeninhalte.Name = "fraStundeninhalte"
        Me.fraStundeninhalte.Size = New System.Drawing.Size(963, 192)
        Me.fraStundeninhalte.TabIndex = 8
        Me.fraStundeninhalte.TabStop = False
        Me.fraStundeninhalte.Text = "Stundeninhalte"
        '
        'HyperLink4
        '
        Me.HyperLink4.LinkType = DavidVidmar.Windows.Forms.LinkTypes.Url
        Me.HyperLink4.Location = New System.Drawing.Point(483, 170)
        Me.HyperLink4.Name = "HyperLink4"
        Me.HyperLink4.Size = New System.Drawing.Size(479, 22)
        Me.HyperLink4.TabIndex = 11
        Me.HyperLink4.Text = "HyperLink4"
        '
        'lblPlan
        '
        Me.lblPlan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlan.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblPlan.Location = New System.Drawing.Point(8, 99)
        Me.lblPlan.Name = "lblPlan"
        Me.lblPlan.Size = New System.Drawing.Size(33, 11)
        Me.lblPlan.TabIndex = 8
        Me.lblPlan.Text = "Plan :"
        '
        'cmdVorhabenUebernahme
        '
        Me.cmdVorhabenUebernahme.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdVorhabenUebernahme.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVorhabenUebernahme.Image = CType(resources.GetObject("cmdVorhabenUebernahme.Image"), System.Drawing.Image)
        Me.cmdVorhabenUebernahme.Location = New System.Drawing.Point(461, 7)
        Me.cmdVorhabenUebernahme.Name = "cmdVorhabenUebernahme"
        Me.cmdVorhabenUebernahme.Size = New System.Drawing.Size(38, 15)
        Me.cmdVorhabenUebernahme.TabIndex = 10
        Me.ToolTipFast.SetToolTip(Me.cmdVorhabenUebernahme, "Übertragen")
        '
        'lblBemerkungen
        '
        Me.lblBemerkungen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemerkungen.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblBemerkungen.Location = New System.Drawing.Point(496, 99)
        Me.lblBemerkungen.Name = "lblBemerkungen"
        Me.lblBemerkungen.Size = New System.Drawing.Size(192, 13)
        Me.lblBemerkungen.TabIndex = 9
        Me.lblBemerkungen.Text = "Hausaufgaben /  Notizen /  HyperLink"
        '
        'lblDurchgefuehrt
        '
        Me.lblDurchgefuehrt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDurchgefuehrt.Location = New System.Drawing.Point(506, 8)
        Me.lblDurchgefuehrt.Name = "lblDurchgefuehrt"
        Me.lblDurchgefuehrt.Size = New System.Drawing.Size(88, 13)
        Me.lblDurchgefuehrt.TabIndex = 7
        Me.lblDurchgefuehrt.Text = "Durchgeführt :"
        '
        'lblVorhaben
        '
        Me.lblVorhaben.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorhaben.Location = New System.Drawing.Point(109, 8)
        Me.lblVorhaben.Name = "lblVorhaben"
        Me.lblVorhaben.Size = New System.Drawing.Size(88, 12)
        Me.lblVorhaben.TabIndex = 6
        Me.lblVorhaben.Text = "Vorhaben :"
        '
        'Bemerkung
        '
        Me.Bemerkung.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bemerkung.Location = New System.Drawing.Point(483, 113)
        Me.Bemerkung.MaxLength = 1020
        Me.Bemerkung.Multiline = True
        Me.Bemerkung.Name = "Bemerkung"
        Me.Bemerkung.Size = New System.Drawing.Size(479, 57)
        Me.Bemerkung.TabIndex = 5
        Me.Bemerkung.Text = ""
        '
        'Durchgefuehrt
        '
        Me.Durchgefuehrt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Durchgefuehrt.Location = New System.Drawing.Point(483, 21)
        Me.Durchgefuehrt.MaxLength = 1020
        Me.Durchgefuehrt.Multiline = True
        Me.Durchgefuehrt.Name = "Durchgefuehrt"
        Me.Durchgefuehrt.Size = New System.Drawing.Size(479, 78)
        Me.Durchgefuehrt.TabIndex = 4
        Me.Durchgefuehrt.Text = ""
        '
        'Plan
        '
        Me.Plan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plan.Location = New System.Drawing.Point(-5, 113)
        Me.Plan.MaxLength = 1020
        Me.Plan.Multiline = True
        Me.Plan.Name = "Plan"
        Me.Plan.Size = New System.Drawing.Size(484, 79)
        Me.Plan.TabIndex = 3
        Me.Plan.Text = ""
        '
        'Vorhaben
        '
        Me.Vorhaben.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vorhaben.Location = New System.Drawing.Point(-5, 20)
        Me.Vorhaben.MaxLength = 1020
        Me.Vorhaben.Multiline = True
        Me.Vorhaben.Name = "Vorhaben"
        Me.Vorhaben.Size = New System.Drawing.Size(484, 79)
        Me.Vorhaben.TabIndex = 2
        Me.Vorhaben.Text = ""
        '
        'fraSchulTag
        '
        Me.fraSchulTag.Controls.Add(Me.cmdTagzurueck)
        Me.fraSchulTag.Controls.Add(Me.cmdTagweiter)
        Me.fraSchulTag.Controls.Add(Me.lblStabTag)
        Me.fraSchulTag.Controls.Add(Me.cboFach)
        Me.fraSchulTag.Controls.Add(Me.cboFarbe)
        Me.fraSchulTag.Controls.Add(Me.cboAufsichtFarbe)
        Me.fraSchulTag.Controls.Add(Me.cboAufsichtRaum)
        Me.fraSchulTag.Controls.Add(Me.cboRaum)
        Me.fraSchulTag.Controls.Add(Me.cboKlasse)
        Me.fraSchulTag.Controls.Add(Me.cmdWocheweiterTag)
        Me.fraSchulTag.Controls.Add(Me.cmdWochezurueckTag)
        Me.fraSchulTag.Controls.Add(Me.flgrSchultag)
        Me.fraSchulTag.Location = New System.Drawing.Point(13, 357)
        Me.fraSchulTag.Name = "fraSchulTag"
        Me.fraSchulTag.Size = New System.Drawing.Size(966, 122)
        Me.fraSchulTag.TabIndex = 9
        Me.fraSchulTag.TabStop = False
        '
        'cmdTagzurueck
        '
        Me.cmdTagzurueck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTagzurueck.Image = CType(resources.GetObject("cmdTagzurueck.Image"), System.Drawing.Image)
        Me.cmdTagzurueck.Location = New System.Drawing.Point(926, 5)
        Me.cmdTagzurueck.Name = "cmdTagzurueck"
        Me.cmdTagzurueck.Size = New System.Drawing.Size(18, 33)
        Me.cmdTagzurueck.TabIndex = 37
        Me.ToolTipSlow.SetToolTip(Me.cmdTagzurueck, "Ein Tag  zurück")
        '
        'cmdTagweiter
        '
        Me.cmdTagweiter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTagweiter.Image = CType(resources.GetObject("cmdTagweiter.Image"), System.Drawing.Image)
        Me.cmdTagweiter.Location = New System.Drawing.Point(944, 5)
        Me.cmdTagweiter.Name = "cmdTagweiter"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

#End Region

End Class
