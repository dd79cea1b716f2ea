''' <summary>
''' Keeps one shared context menu and switches its items on or off by their exact caption, according
''' to what the clicked grid cell holds. MenuAnzeigen must run first: it attaches a menu to a
''' C1FlexGrid and stores the same object in Cmnu. After that, the subs in Stunde, Aufsicht and
''' Noten walk that object's top-level items. Whether "Einfügen" is enabled depends on the shared
''' StundeKopieren and AufsichtKopieren flags, which callers set after copying. FlexGridFocus
''' separately sets the width of the grid's focus border, depending on the grid's current row.
''' </summary>
Public Class FlexGridCmnu
  '**********************************************************
  'Funktionen für ContextMenu im C1FlexGrid
  '**********************************************************
  Shared Cmnu As New ContextMenu
  ''' <summary>
  ''' Read by Stunde.Vorhanden and Stunde.Erstellen to decide whether "Einfügen" is enabled. It
  ''' starts as False and only changes through the StundeKopieren setter.
  ''' </summary>
  Private Shared boolStundeKopieren As Boolean
  ''' <summary>
  ''' Counterpart of boolStundeKopieren for supervisions. Only the Aufsicht subs read it, so copying
  ''' a lesson never enables pasting in a supervision menu.
  ''' </summary>
  Private Shared boolAufsichtKopieren As Boolean

  ''' <summary>
  ''' The grid and Cmnu end up referring to the same ContextMenu. Enabling or disabling items
  ''' through the nested classes therefore changes what this grid shows. A later call with another
  ''' menu redirects all of those subs to the new menu, and the previous one keeps whatever state it
  ''' last had.
  ''' </summary>
  Public Shared Sub MenuAnzeigen(ByVal flgrStundenplan As C1.Win.C1FlexGrid.C1FlexGrid, ByVal CmnuAktuell As ContextMenu)
    flgrStundenplan.ContextMenu = CmnuAktuell
    FlexGridCmnu.Cmnu = CmnuAktuell
  End Sub
  'Zustand der Stunde kopieren merken.
  Public Shared Property StundeKopieren() As Boolean
    Get
      Return boolStundeKopieren
    End Get
    Set(ByVal Value As Boolean)
      ' The flag is Shared, so once it is set it affects every menu later passed to MenuAnzeigen,
      ' until a caller sets it back.
      boolStundeKopieren = Value
    End Set
  End Property
  'Zustand der Aufsicht kopieren merken.
  Public Shared Property AufsichtKopieren() As Boolean
    Get
      Return boolAufsichtKopieren
    End Get
    Set(ByVal Value As Boolean)
      ' Shared like StundeKopieren, so the value outlives any single grid or menu.
      boolAufsichtKopieren = Value
    End Set
  End Property
  '******************************************************************************
  'Unterklasse Stunde: Enthält Subs zum Anpassen der Menüpunkte abhängig von Stunden
  '******************************************************************************
  Public Class Stunde
    ''' <summary>
    ''' Prepares the menu for a cell that already holds a lesson. The five creation items are
    ''' disabled, and Ändern, Kopieren and Löschen are enabled. Items are found by comparing their
    ''' full Text, so a renamed caption is silently skipped. Submenu items are never visited. With
    ''' an empty menu, Count - 1 is -1 and the loop does not run.
    ''' </summary>
    Shared Sub Vorhanden()
      Dim intZaehler As Integer
      'Alle Elemente des Menüs durchlaufen und bei Bedarf aktivieren / deaktivieren
      For intZaehler = 0 To Cmnu.MenuItems.Count - 1
        If Cmnu.MenuItems(intZaehler).Text = "Konferenz" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Vertretung" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Sprechstunde" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Einzelstunde" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Stunde wöchentlich" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Kopieren" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        ' This check runs for every item, but it only changes the item captioned "Einfügen".
        ' Pasting is offered whenever a lesson was copied, even onto an occupied cell.
        If FlexGridCmnu.StundeKopieren = True Then
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = True
          End If
        Else
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = False
          End If
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
      Next intZaehler
    End Sub
    ''' <summary>
    ''' Mirror of Vorhanden for an empty cell. For example, with StundeKopieren True, the creation
    ''' items and Einfügen end up enabled, and Ändern, Kopieren and Löschen end up disabled. With
    ''' the flag False, only the five creation items remain enabled among those listed.
    ''' </summary>
    Shared Sub Erstellen()
      Dim intZaehler As Integer
      'Alle Elemente des Menüs durchlaufen und bei Bedarf aktivieren / deaktivieren
      For intZaehler = 0 To Cmnu.MenuItems.Count - 1
        If Cmnu.MenuItems(intZaehler).Text = "Konferenz" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Vertretung" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Sprechstunde" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Einzelstunde" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Stunde wöchentlich" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Kopieren" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        ' Same flag rule as in Vorhanden: whether a lesson was copied decides Einfügen, whatever
        ' the cell holds.
        If FlexGridCmnu.StundeKopieren = True Then
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = True
          End If
        Else
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = False
          End If
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
      Next intZaehler
    End Sub
  End Class
  '******************************************************************************
  'Unterklasse Aufsicht: Enthält Subs zum Anpassen der Menüpunkte abhängig von Aufsichten
  '******************************************************************************
  Public Class Aufsicht
    ''' <summary>
    ''' Variant for a cell that already has a supervision. Only the two "Aufsicht" creation items
    ''' are disabled. Lesson items such as "Konferenz" are not touched, so they keep whatever state
    ''' an earlier call left them in.
    ''' </summary>
    Shared Sub Vorhanden()
      Dim intZaehler As Integer
      'Alle Elemente des Menüs durchlaufen und bei Bedarf aktivieren / deaktivieren
      For intZaehler = 0 To Cmnu.MenuItems.Count - 1
        If Cmnu.MenuItems(intZaehler).Text = "Aufsicht" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Aufsicht wöchentlich" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Kopieren" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        ' Uses AufsichtKopieren, not StundeKopieren, so a copied lesson does not enable paste
        ' here.
        If FlexGridCmnu.AufsichtKopieren = True Then
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = True
          End If
        Else
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = False
          End If
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
      Next intZaehler
    End Sub
    ''' <summary>
    ''' Empty supervision cell: both creation items and, if AufsichtKopieren is set, Einfügen become
    ''' enabled. Ändern, Kopieren and Löschen become disabled.
    ''' </summary>
    Shared Sub Erstellen()
      Dim intZaehler As Integer
      'Alle Elemente des Menüs durchlaufen und bei Bedarf aktivieren / deaktivieren
      For intZaehler = 0 To Cmnu.MenuItems.Count - 1
        If Cmnu.MenuItems(intZaehler).Text = "Aufsicht" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Aufsicht wöchentlich" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Kopieren" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If FlexGridCmnu.AufsichtKopieren = True Then
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = True
          End If
        Else
          If Cmnu.MenuItems(intZaehler).Text = "Einfügen" Then
            Cmnu.MenuItems(intZaehler).Enabled = False
          End If
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
      Next intZaehler
    End Sub
  End Class
  '******************************************************************************
  'Unterklasse Noten: Enthält Subs zum Anpassen der Menüpunkte abhängig von Noten
  '******************************************************************************
  Public Class Noten
    ''' <summary>
    ''' Menu state for a grade cell. Every listed item is enabled, except "Korrekturnoten ändern",
    ''' which follows boolKorrekturhilfe. For example, passing False leaves five of the six named
    ''' items enabled.
    ''' </summary>
    Shared Sub Beurteilung(ByVal boolKorrekturhilfe As Boolean)
      Dim intZaehler As Integer
      'Alle Elemente des Menüs durchlaufen und bei Bedarf aktivieren / deaktivieren
      For intZaehler = 0 To Cmnu.MenuItems.Count - 1
        If Cmnu.MenuItems(intZaehler).Text = "Beurteilung einfügen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        ' The parameter is evaluated for every item, but it only decides the "Korrekturnoten
        ' ändern" item.
        If boolKorrekturhilfe Then
          If Cmnu.MenuItems(intZaehler).Text = "Korrekturnoten ändern" Then
            Cmnu.MenuItems(intZaehler).Enabled = True
          End If
        Else
          If Cmnu.MenuItems(intZaehler).Text = "Korrekturnoten ändern" Then
            Cmnu.MenuItems(intZaehler).Enabled = False
          End If
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Schüler einfügen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Schüler löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
      Next intZaehler
    End Sub
    ''' <summary>
    ''' Menu state for a name cell. Only the two student items stay usable, and all grade-related
    ''' items are disabled regardless of any flag.
    ''' </summary>
    Shared Sub Namen()
      Dim intZaehler As Integer
      'Alle Elemente des Menüs durchlaufen und bei Bedarf aktivieren / deaktivieren
      For intZaehler = 0 To Cmnu.MenuItems.Count - 1
        If Cmnu.MenuItems(intZaehler).Text = "Beurteilung einfügen" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Korrekturnoten ändern" Then
          Cmnu.MenuItems(intZaehler).Enabled = False
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Schüler einfügen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
        If Cmnu.MenuItems(intZaehler).Text = "Schüler löschen" Then
          Cmnu.MenuItems(intZaehler).Enabled = True
        End If
      Next intZaehler
    End Sub
  End Class
End Class
'******************************************************************************
'Klasse FlexGridFocus: Enthält Subs zum Anpassen der FlexGrid-Eigenschaften
'******************************************************************************
Public Class FlexGridFocus
  ''' <summary>
  ''' Reads the grid's current Row and passes it to Schulwoche.JgSchulwocheAufsicht. True gives a
  ''' focus border 3 wide, and False gives 10. The width is set on the grid's shared Focus style, so
  ''' it applies to whichever cell has focus next, not only the current one.
  ''' </summary>
  Shared Sub BorderBreite(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)
    If Schulwoche.JgSchulwocheAufsicht(FlexGrid.Row) Then
      FlexGrid.Styles.Focus.Border.Width = 3
    Else
      FlexGrid.Styles.Focus.Border.Width = 10
    End If
  End Sub
  ''' <summary>
  ''' A width of 0 hides the focus border until BorderBreite is called again.
  ''' </summary>
  Shared Sub BorderBreiteZero(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)
    FlexGrid.Styles.Focus.Border.Width = 0
    FlexGrid.Styles.Focus.Border.Width = 0
  End Sub
End Class
