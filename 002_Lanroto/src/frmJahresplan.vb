' Declares the main form's controls and the private state that its event handlers share, as one
' part of a partial class that the compiler merges with the form's other parts. The controls
' include a tab control with tab pages, C1FlexGrid grids, buttons, combo boxes, text boxes,
' labels, picture boxes, a main menu, context menus, toolbar buttons, tooltips and a color dialog.
' Every control is a Friend WithEvents field, so handlers attach through Handles clauses. The
' private fields after the region hold two sets of row and column indices, a few more row numbers,
' a date, several flags and a component container. Because they are instance fields, their values
' persist between event calls for the form's lifetime.
Partial Public Class frmJahresplan
   Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' WithEvents lets any method in the class handle this object's events with a Handles clause;
    ''' assigning a different object to the field moves those handlers to it, and assigning Nothing
    ''' detaches them. Friend makes each control reachable from any code in the same assembly, not
    ''' only from this form.
    ''' </summary>
    Friend WithEvents cmnuFlgridAufsichtItemEinfügenWochentlich As System.Windows.Forms.MenuItem
    Friend WithEvents cmdLoeschenKlasse As System.Windows.Forms.Button
    ''' <summary>
    ''' C1FlexGrid comes from the ComponentOne C1.Win.C1FlexGrid library, not from
    ''' System.Windows.Forms, so its events and selection members follow that library's API rather
    ''' than the standard DataGridView.
    ''' </summary>
    Friend WithEvents flgrKlasse As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPageKlasse As System.Windows.Forms.TabPage
    Friend WithEvents flgrFach As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdNeuFach As System.Windows.Forms.Button
    Friend WithEvents cmdAendernFach As System.Windows.Forms.Button
    Friend WithEvents cmdLoeschenFach As System.Windows.Forms.Button
    Friend WithEvents TabPageFach As System.Windows.Forms.TabPage
    Friend WithEvents TabPageRaum As System.Windows.Forms.TabPage
    Friend WithEvents lblBundesland As System.Windows.Forms.Label
    Friend WithEvents lblErstesHalbJahrEnde As System.Windows.Forms.Label
    Friend WithEvents flgrAnwesenheitsVollliste As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' These four text boxes carry no type prefix in their names, unlike the other controls, so
    ''' they are easy to confuse with string data when searching the class.
    ''' </summary>
    Friend WithEvents Vorhaben As System.Windows.Forms.TextBox
    Friend WithEvents Plan As System.Windows.Forms.TextBox
    Friend WithEvents Durchgefuehrt As System.Windows.Forms.TextBox
    Friend WithEvents Bemerkung As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is a link text box type from a separate Windows Forms library, not a
    ''' System.Windows.Forms.TextBox, so any code that treats the text boxes uniformly must account
    ''' for its different type.
    ''' </summary>
    Friend WithEvents HyperLink4 As DavidVidmar.Windows.Forms.LinkTextBox
    Friend WithEvents cboLand As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ToolBarButton is a Component, not a Control, and has no Click event of its own; clicks
    ''' arrive through the owning ToolBar's ButtonClick event, whose event args expose the pressed
    ''' button, so a handler tells buttons apart by comparing against these fields.
    ''' </summary>
    Friend WithEvents ToolBarButton1Halbesjahr As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2Halbesjahr As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonZeugnis As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdTagweiter As System.Windows.Forms.Button
    Friend WithEvents cmdTagzurueck As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton3Separator As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2Separator As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1Separator As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonStundeninhalte As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonFerien As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblStabTag As System.Windows.Forms.Label
    ''' <summary>
    ''' MenuItem belongs to the older MainMenu/ContextMenu family; each item raises its own Click
    ''' event, and an item's Popup event fires only when it has child items and is about to open
    ''' them.
    ''' </summary>
    Friend WithEvents MenuItemDatenImportieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDemo As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonSchuelerNotiz As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonNotenNotiz As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdNeuKlasse As System.Windows.Forms.Button
    Friend WithEvents MenuItemSeitenansicht As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The ToolBar owns the ToolBarButton fields above through its Buttons collection; its
    ''' ButtonClick event is the single entry point for all of their clicks.
    ''' </summary>
    Friend WithEvents ToolBarTopNoten As System.Windows.Forms.ToolBar
    Friend WithEvents MenuItemGesamteDatenLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSchuljahrLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBenutzerdatenWiederherstellen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTrennzeichenBeispiel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTrennzeichenSpeichern As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBeispieldatenWiederherstellen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBenutzerdatenImportieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBenutzerdatenArchivieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTrennzeichenSchuljahr As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEinfuegen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTrennzeichenStundenliste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTrennzeichenAnwesenheits As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTrennzeichenProgReg As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemProgReg As System.Windows.Forms.MenuItem
    Friend WithEvents txtErstesHalbJahrEnde As System.Windows.Forms.TextBox
    Friend WithEvents cmdAendernAllgemein As System.Windows.Forms.Button
    Friend WithEvents flgrAllgemein As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdNeuAllgemein As System.Windows.Forms.Button
    Friend WithEvents cmdLoeschenAllgemein As System.Windows.Forms.Button
    Friend WithEvents TabPageAllgemein As System.Windows.Forms.TabPage
    Friend WithEvents flgrJahresplan As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdMomatVor As System.Windows.Forms.Button
    Friend WithEvents cmdMonatRueck As System.Windows.Forms.Button
    Friend WithEvents cmdJahrVor As System.Windows.Forms.Button
    Friend WithEvents flgrRaum As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdJahrRueck As System.Windows.Forms.Button
    ''' <summary>
    ''' A MainMenu appears on the form only after it is assigned to the form's Menu property; its
    ''' top-level MenuItems then form the menu bar.
    ''' </summary>
    Friend WithEvents mnuHaupt As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItemDatei As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBeenden As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' TabControl raises SelectedIndexChanged when the active page changes, including when
    ''' SelectedIndex or SelectedTab is set from code, so handlers on it also run during
    ''' programmatic page switches.
    ''' </summary>
    Friend WithEvents TabControlGrundeinstellungen As System.Windows.Forms.TabControl
    Friend WithEvents MenuItemInfo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuStundeItemSprechstunde As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHilfe As System.Windows.Forms.MenuItem
    Friend WithEvents cmdLoeschenRaum As System.Windows.Forms.Button
    Friend WithEvents cmnuNotenMenuItemSchuelerLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents cmdAendernRaum As System.Windows.Forms.Button
    Friend WithEvents fraStundeninhalte As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlan As System.Windows.Forms.Label
    Friend WithEvents cmnuNotenMenuItemSchuelerEinfuegen As System.Windows.Forms.MenuItem
    Friend WithEvents lblDurchgefuehrt As System.Windows.Forms.Label
    Friend WithEvents cmdNeuRaum As System.Windows.Forms.Button
    Friend WithEvents cmnuNotenMenuItemTrennzeichenSchuelerEinfuegen As System.Windows.Forms.MenuItem
    Friend WithEvents lblBemerkungen As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenu appears when it is assigned to a control's ContextMenu property and the user
    ''' right-clicks, or when its Show method is called; its Popup event fires just before display,
    ''' so items can be enabled or hidden there.
    ''' </summary>
    Friend WithEvents cmnuFreieTage As System.Windows.Forms.ContextMenu
    Friend WithEvents TabPageAufsichtsbereich As System.Windows.Forms.TabPage
    Friend WithEvents cmnuFreieTageItemKrankheit As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFreieTageItemWeiterbildung As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFreieTageItemKlassenfahrt As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFreieTageItemTrenzeichenKlassenfahrt As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFreieTageItemLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents lblHeuteBack As System.Windows.Forms.Label
    Friend WithEvents lblHeute As System.Windows.Forms.Label
    Friend WithEvents imgOben As System.Windows.Forms.PictureBox
    Friend WithEvents imgUnten As System.Windows.Forms.PictureBox
    Friend WithEvents cmnuSchuelerItemEinfügen As System.Windows.Forms.MenuItem
    Friend WithEvents imgLinks As System.Windows.Forms.PictureBox
    Friend WithEvents flgrAufsichtsbereich As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents imgRechts As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each ToolTip instance keeps its own delay settings, such as InitialDelay and AutoPopDelay,
    ''' so different timings need separate instances; one ToolTip can still serve many controls
    ''' through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTipFast As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipSlow As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipFlgr As System.Windows.Forms.ToolTip
    Friend WithEvents flgrSchultag As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblVorhaben As System.Windows.Forms.Label
    Friend WithEvents cmnuStunde As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuStundeItemKonferenz As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuStundeItemVertretung As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuStundeItemTrennZeichenVertretung As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuStundeItemStunde As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuSchuelerItemKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents cmdLoeschenAufsichtsbereich As System.Windows.Forms.Button
    Friend WithEvents cmnuStundeItemStundeWoechentlich As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuStundeItemTrennZeichenWoech As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuStundeItemStundeKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsicht As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuFlgridAufsichtItemAufsichtWoechentlich As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAufsichtTrennzeichen As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemAendern As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemEinfügen As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemLöschen As System.Windows.Forms.MenuItem
    Friend WithEvents cboAufsichtFarbe As System.Windows.Forms.ComboBox
    Friend WithEvents cboAufsichtRaum As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAendernAufsichtsbereich As System.Windows.Forms.Button
    Friend WithEvents cmnuSchuelerItemTrenzeichenKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents cboFach As System.Windows.Forms.ComboBox
    Friend WithEvents cboKlasse As System.Windows.Forms.ComboBox
    Friend WithEvents cboRaum As System.Windows.Forms.ComboBox
    Friend WithEvents cboFarbe As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK when the user confirms; only then does the Color property
    ''' hold the new choice, and otherwise it keeps its previous value.
    ''' </summary>
    Friend WithEvents ColorDialogStunden As System.Windows.Forms.ColorDialog
    Friend WithEvents flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fraSchulTag As System.Windows.Forms.GroupBox
    Friend WithEvents imgRechtsS As System.Windows.Forms.PictureBox
    Friend WithEvents imgLinksS As System.Windows.Forms.PictureBox
    Friend WithEvents imgUntenS As System.Windows.Forms.PictureBox
    Friend WithEvents imgObenS As System.Windows.Forms.PictureBox
    Friend WithEvents imgZickZackUnten As System.Windows.Forms.PictureBox
    Friend WithEvents flgrNotenliste As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cbo2Fach As System.Windows.Forms.ComboBox
    Friend WithEvents cbo2Klasse As System.Windows.Forms.ComboBox
    Friend WithEvents cmnuSchueler As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuSchuelerItemSchuelerEinfügen As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuSchuelerItemAendern As System.Windows.Forms.MenuItem
    Friend WithEvents TabPageJahresplan As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSchulwoche As System.Windows.Forms.TabPage
    Friend WithEvents TabPageNoten As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSchueler As System.Windows.Forms.TabPage
    Friend WithEvents flgrSchuelerliste As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdWocheweiterTag As System.Windows.Forms.Button
    Friend WithEvents imgZickZackOben As System.Windows.Forms.PictureBox
    Friend WithEvents cmdWochezurueckTag As System.Windows.Forms.Button
    Friend WithEvents cmdWochezurueck As System.Windows.Forms.Button
    Friend WithEvents cmdWocheweiter As System.Windows.Forms.Button
    Friend WithEvents TabControlModule As System.Windows.Forms.TabControl
    Friend WithEvents MenuItemTrennzeichenBeenden As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSpeichern As System.Windows.Forms.MenuItem
    Friend WithEvents cb1Farbe As System.Windows.Forms.ComboBox
    Friend WithEvents cb1Raum As System.Windows.Forms.ComboBox
    Friend WithEvents cb1Klasse As System.Windows.Forms.ComboBox
    Friend WithEvents cb1Fach As System.Windows.Forms.ComboBox
    Friend WithEvents ToolBarButtonTagesInfo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonDrucken As System.Windows.Forms.ToolBarButton
    Friend WithEvents imgZickZackLinks As System.Windows.Forms.PictureBox
    Friend WithEvents ToolBarButtonSpeichern As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonSparatorAnf As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemBearbeiten As System.Windows.Forms.MenuItem
    Friend WithEvents imgZickZackRechts As System.Windows.Forms.PictureBox
    Friend WithEvents cboJahr As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItemLanrotoInfo As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemLöschenWochentlich As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSchuelerliste As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemAufsicht As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAufsichtTrennzeichenKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFlgridAufsichtItemAendernWochentlich As System.Windows.Forms.MenuItem
    Friend WithEvents cmdAendernKlasse As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' Each set holds two row and two column indices. As Integer fields they start at 0 and keep
    ''' whatever was last assigned until the form is disposed.
    ''' </summary>
    Private intSelectC1 As Integer
    Private intSelectC2 As Integer
    Private intSelectR1 As Integer
    Private intSelectR2 As Integer
    ''' <summary>
    ''' A second set of the same four values, independent of the first. Both sets start at 0, so
    ''' until either is assigned they describe the same cell at row 0 and column 0.
    ''' </summary>
    Private intBeforeSelectR1 As Integer
    Private intBeforeSelectR2 As Integer
    Private intBeforeSelectC1 As Integer
    Private intBeforeSelectC2 As Integer
    ''' <summary>
    ''' Until assigned, this Date holds Date.MinValue, midnight on 1 January of year 1, so
    ''' arithmetic or comparisons on it before the first assignment work from that year.
    ''' </summary>
    Private datAktuellertagSchulwoche As Date
    ''' <summary>
    ''' Boolean fields start as False; each flag keeps its value between event handler calls until
    ''' something resets it, so a flag left True carries over into the next event.
    ''' </summary>
    Private boolGrauBeforeMouseDown As Boolean
    Private boolAfterEdit As Boolean
    Private boolIsSingleCell As Boolean
    ''' <summary>
    ''' Both start at 0; when they describe a range of rows, a top of 3 and a bottom of 7 covers
    ''' five rows (7 - 3 + 1).
    ''' </summary>
    Private intTopRow As Integer
    Private intBottomRow As Integer
    ''' <summary>
    ''' Starts at 0, which is also a valid row index, so the value alone does not show whether a row
    ''' was ever stored.
    ''' </summary>
    Private intSchuelerRowAendern As Integer
    ''' <summary>
    ''' These flags follow the same default-False rule as the other Boolean fields.
    ''' </summary>
    Private boolStundeWoechentlich As Boolean
    Private boolflgrJahresplanClick As Boolean
    Private flgrSchultagClick As Boolean
    ''' <summary>
    ''' Nothing until an IContainer is assigned; disposing the container disposes every component
    ''' that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Starts at 0 like the other integer fields and keeps its last assigned value between events.
    ''' </summary>
    Private intRowOld As Integer

End Class
