' Job 13: the settings (Grundeinstellungen).
Public Class GrundeinstellungenTests

    ''' <summary>Opens the settings as the menu does and shows the given tab.</summary>
    Private Shared Sub Oeffnen(ByVal haupt As Lanroto.frmJahresplan, ByVal seite As TabPage)
        haupt.MenuItemGrundeinstellungen.PerformClick()
        haupt.TabControlGrundeinstellungen.SelectedTab = seite
        Application.DoEvents()
    End Sub

    ''' <summary>Neu, the name typed into the grid's editor and Enter, then a click on the first row.</summary>
    Private Shared Sub Eintragen(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal neu As Button, ByVal name As String)
        neu.PerformClick()
        Dim editor As TextBox = grid.Controls.OfType(Of TextBox)().Single()
        editor.Text = name
        Ereignis(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        grid.Row = 1
        Ereignis(grid, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Raises a control's event as the user's key or click does.</summary>
    Private Shared Sub Ereignis(ByVal ctl As Control, ByVal methode As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(methode, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {e})
    End Sub

    <Fact>
    Public Sub Probe()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()
        Try
            Oeffnen(haupt, haupt.TabPageFach)
            Eintragen(haupt.flgrFach, haupt.cmdNeuFach, "Physik")
            Umgebung.Dialoge(DialogResult.OK, Sub()
                                                  haupt.cmdUebernehmenFach.PerformClick()
                                                  haupt.cmdOKFach.PerformClick()
                                              End Sub)
            haupt.MenuItemJahresplan.PerformClick()
            Oeffnen(haupt, haupt.TabPageFach)
            Console.WriteLine("rows " & haupt.flgrFach.Rows.Count & " " & CStr(haupt.flgrFach(1, 0)))
            haupt.flgrFach.Row = 1
            haupt.cmdAendernFach.PerformClick()
            Dim editor As TextBox = haupt.flgrFach.Controls.OfType(Of TextBox)().Single()
            editor.Text = "Physik2"
            Ereignis(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Ereignis(haupt.flgrFach, "OnClick", EventArgs.Empty)
            Console.WriteLine("ueb " & haupt.cmdUebernehmenFach.Enabled & " cell " & CStr(haupt.flgrFach(1, 0)) & " old " & CStr(haupt.flgrFach(1, 2)))
            Umgebung.Dialoge(DialogResult.OK, Sub()
                                                  haupt.cmdUebernehmenFach.PerformClick()
                                                  haupt.cmdOKFach.PerformClick()
                                              End Sub)
            For Each r As DataRow In Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Fach").Rows
                Console.WriteLine("row " & CStr(r("fach")) & " " & CStr(r("jahr")))
            Next
        Finally
            haupt.Dispose()
        End Try
    End Sub

End Class
