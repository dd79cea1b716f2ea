' Job 11 of PLAN.md: grades (tab Noten), assessments (frmBeurteilung), correction grades and the
' pupils of the grade list; through frmJahresplan's grid, menus and toolbar as a user works them.
Public Class NotenTests

    ' As the user pages the year plan to the school year 2003/2004 and opens the tab Noten: the
    ' first lesson of its first day is Deutsch in 5a.
    Private Shared Function Noten() As Lanroto.frmJahresplan
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()
        haupt.cboJahr.Items.Add(2003)
        haupt.cboJahr.SelectedIndex = haupt.cboJahr.Items.Count - 1
        haupt.TabControlModule.SelectedTab = haupt.TabPageNoten
        Return haupt
    End Function

    Private Shared Function Zeile(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal name As String) As Integer
        Return Enumerable.Range(0, grid.Rows.Count).First(Function(r) CStr(grid(r, 1)) = name)
    End Function

    Private Shared Function Spalte(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal kopf As String) As Integer
        Return Enumerable.Range(0, grid.Cols.Count).First(Function(c) CStr(grid(0, c)) = kopf)
    End Function

    ' What a control's protected event method raises (the user's key, click or mouse button).
    Private Shared Sub Ereignis(ByVal ctl As Control, ByVal methode As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(methode, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    ' A click on the cell, the text typed into its editor and Enter; returns the messages shown.
    Private Shared Function Eingeben(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer, ByVal text As String) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub()
                                                     grid.Select(zeile, spalte)
                                                     grid.StartEditing(zeile, spalte)
                                                     Dim editor As TextBox = grid.Controls.OfType(Of TextBox)().Single()
                                                     editor.Text = text
                                                     Ereignis(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                     Ereignis(grid, "OnClick", EventArgs.Empty)
                                                 End Sub)
    End Function

    ' The user's right click on a cell of the grade list, which sets up the context menu.
    Private Shared Sub Rechtsklick(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer)
        Maus(grid, MouseButtons.Right, zeile, spalte)
    End Sub

    ' A mouse button pressed on a cell (a left one on a header cell selects its column).
    Private Shared Sub Maus(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal taste As MouseButtons, ByVal zeile As Integer, ByVal spalte As Integer)
        Dim x As Integer = grid.Cols(spalte).Width \ 2, y As Integer = grid.Rows(zeile).Height \ 2
        For c As Integer = 0 To spalte - 1 : x += If(grid.Cols(c).Visible, grid.Cols(c).Width, 0) : Next
        For r As Integer = 0 To zeile - 1 : y += If(grid.Rows(r).Visible, grid.Rows(r).Height, 0) : Next
        Ereignis(grid, "OnMouseDown", New MouseEventArgs(taste, 1, x, y, 0))
    End Sub

    Private Shared Function NotenDaten(ByVal schueler As Integer) As DataRow()
        Return Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Select("schuelernummer = " & schueler & " AND Klasse = '5a' AND Fach = 'Deutsch'")
    End Function


    ' Beurteilung einfügen from the grade list's menu; frmBeurteilung is filled as a user does.
    ' methode Nothing keeps Einzelnoten, else Korrekturhilfe with that method and maximum.
    Private Shared Function Beurteilen(ByVal haupt As Lanroto.frmJahresplan, ByVal menu As MenuItem, ByVal bezeichnung As String, ByVal gewichtung As String, ByVal kategorie As String, Optional ByVal methode As String = Nothing, Optional ByVal maximum As String = Nothing) As List(Of String)
        Return Umgebung.Dialoge(DialogResult.OK, Sub() menu.PerformClick(),
                                Function(dialog)
                                    Dim form As Lanroto.frmBeurteilung = TryCast(dialog, Lanroto.frmBeurteilung)
                                    If form Is Nothing Then Return False
                                    form.txtBezeichnung.Text = bezeichnung
                                    form.txtGewichtung.Text = gewichtung
                                    form.cboKategorie.Text = kategorie
                                    If methode IsNot Nothing Then
                                        form.radbKorrekturhilfe.PerformClick()
                                        form.cboKorrekturmethode.Text = methode
                                        If maximum IsNot Nothing Then form.txtMaxPunkteFehler.Text = maximum
                                    End If
                                    form.cmdOK.PerformClick()
                                    Return True
                                End Function)
    End Function

    <Fact>
    Public Sub Probe2()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Try
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
            Rechtsklick(grid, Zeile(grid, "Bauer"), Spalte(grid, "KA2"))
            Console.WriteLine(String.Join(";", Beurteilen(haupt, haupt.cmnuNotenMenuItemBeurteilung, "KA3", "100", "schriftlich", "Punkte", "40")))
            Dim ka3 As Integer = Spalte(grid, "KA3")
            Console.WriteLine("hdr " & CStr(grid(0, ka3 + 1)))
            Console.WriteLine(String.Join(";", Eingeben(grid, Zeile(grid, "Bauer"), ka3 + 1, "30")))
            Console.WriteLine("KA3 Bauer " & CStr(grid(Zeile(grid, "Bauer"), ka3)))
            Console.WriteLine(String.Join(";", Eingeben(grid, Zeile(grid, "Fischer"), ka3 + 1, "50")))
            Maus(grid, MouseButtons.Left, 0, ka3 + 1)
            Dim schulz As Integer = Zeile(grid, "Schulz")
            Lanroto.Schueler.Kopieren(grid, schulz, schulz)
            Rechtsklick(grid, schulz, 1)
            haupt.cmnuNotenMenuItemSchuelerLoeschen.PerformClick()
            haupt.TabControlModule.SelectedTab = haupt.TabPageSchueler
            haupt.TabControlModule.SelectedTab = haupt.TabPageNoten
            Rechtsklick(grid, Zeile(grid, "Neumann"), 1)
            haupt.cmnuNotenMenuItemSchuelerLoeschen.PerformClick()
            Rechtsklick(grid, 5, 1)
            Console.WriteLine(String.Join(";", Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuNotenMenuItemSchuelerEinfuegen.PerformClick())))
            For Each r As DataRow In Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Rows
                If r.RowState <> DataRowState.Unchanged Then
                    Dim v As DataRowVersion = If(r.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
                    Console.WriteLine(r.RowState.ToString() & " " & CStr(r("schuelernummer", v)) & " " & CStr(r("NotenNr", v)) & " " & CStr(r("Fach", v)) & " " & CStr(r("Datum", v)) & " " & Convert.ToString(r("Note", v)))
                End If
            Next
            Console.WriteLine(String.Join(";", Umgebung.Dialoge(DialogResult.OK, Sub() haupt.MenuItemSpeichern.PerformClick())))
            Console.WriteLine("nach Speichern: " & NotenDaten(6).Length & " " & NotenDaten(1).Length)
        Finally
            haupt.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Probe()
        Dim haupt As Lanroto.frmJahresplan = Noten()
        Try
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = haupt.flgrNotenliste
            Console.WriteLine(haupt.cbo2Klasse.Text & " " & haupt.cbo2Fach.Text & " " & Lanroto.modLehrerkalenderIni.datAktuellertag)
            For r As Integer = 0 To grid.Rows.Count - 1
                Dim s As String = ""
                For c As Integer = 0 To 20
                    s &= CStr(grid(r, c)) & "|"
                Next
                Console.WriteLine(s)
            Next
            Dim schulz As Integer = Zeile(grid, "Schulz")
            Lanroto.Schueler.Kopieren(grid, schulz, schulz)
            Rechtsklick(grid, schulz, 1)
            Console.WriteLine("row/col " & grid.Row & " " & grid.Col)
            Console.WriteLine(String.Join(";", Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuNotenMenuItemSchuelerLoeschen.PerformClick())))
            Rechtsklick(grid, 5, 1)
            Console.WriteLine(String.Join(";", Umgebung.Dialoge(DialogResult.OK, Sub() haupt.cmnuNotenMenuItemSchuelerEinfuegen.PerformClick())))
            For Each r As DataRow In Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("NotenDaten").Rows
                If r.RowState <> DataRowState.Unchanged Then
                    Dim v As DataRowVersion = If(r.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
                    Console.WriteLine(r.RowState.ToString() & " " & CStr(r("schuelernummer", v)) & " " & CStr(r("NotenNr", v)) & " " & CStr(r("Fach", v)) & " " & CStr(r("Datum", v)))
                End If
            Next
            Dim ada As Object = GetType(Lanroto.DBAccess).GetField("adoAdapterNotenDaten", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            Try
                ada.SelectCommand.Connection.Open()
                ada.Update(Lanroto.modLehrerkalenderIni.dsLehrerkalender, "NotenDaten")
            Catch ex As Exception
                Console.WriteLine("UPDATE: " & ex.ToString())
            End Try
        Finally
            haupt.Dispose()
        End Try
    End Sub

End Class
