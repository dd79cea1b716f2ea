''' <summary>
''' Print-list dialog (Drucklisten): the period (radio buttons), the columns (checked list), single
''' student and all subjects for the grade list, and the preview of the document Drucken builds.
''' </summary>
Public Class frmDruckListe

    Private Sub frmDruckListe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = modLehrerkalenderIni.strProgrammName & " - " & Drucken.DruckListeName
        C1PrintDocument1.DocumentName = Drucken.DruckListeName
        Drucken.C1PrintPreviewLanrotoTextListe.RadioButtonColection(RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5)
        ListeAuswaehlen()
        Drucken.C1PrintPreviewLanrotoTabListe.PutC1FlexGridColection(C1FlexGrid1, C1FlexGrid2, C1FlexGrid3, C1FlexGrid4, C1FlexGrid5, C1FlexGrid6, C1FlexGrid7)
        Drucken.chBoxEinAus(chkEinzelschueler, chkAlleFaecher)
        Zeigen()
    End Sub

    ' The grid to print and its columns; the attendance list's grid follows RadioButton1 ("Tag").
    Private Sub ListeAuswaehlen()
        Drucken.C1PrintPreviewLanrotoTabListe.DruckAusgabelisten(RadioButton1)
        Drucken.C1PrintPreviewLanrotoTabListe.PutCheckBox(CheckedListBox1)
    End Sub

    Private Sub Zeigen()
        Me.Cursor = Cursors.WaitCursor
        Drucken.C1PrintPreviewLanrotoTabListe.UmsetzenListCol()
        Drucken.C1PrintPreviewLanrotoTabListe.EinzelschuelerChecked = chkEinzelschueler.Checked
        Drucken.C1PrintPreviewLanrotoTabListe.AlleFaecherChecked = chkAlleFaecher.Checked
        Drucken.DocZeigen(C1PrintDocument1, chkEinzelschueler, chkAlleFaecher)
        PrintPreviewControl1.InvalidatePreview()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RadioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click, RadioButton2.Click, RadioButton3.Click, RadioButton4.Click, RadioButton5.Click
        If Drucken.DruckListeName = Lanroto.Name.Anwesenheitsliste Then ListeAuswaehlen()
        Zeigen()
    End Sub

    ' Item k of the list is checkbox slot k + 4 (see Drucken.PutCheckBox); a negative slot removes it.
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        If e.NewValue = CheckState.Checked Then
            Drucken.C1PrintPreviewLanrotoTabListe.PutListCol(e.Index + 4)
        Else
            Drucken.C1PrintPreviewLanrotoTabListe.PutListCol(-(e.Index + 4))
        End If
    End Sub

    Private Sub chkEinzelschueler_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEinzelschueler.CheckedChanged
        Drucken.chBoxEinAus(chkEinzelschueler, chkAlleFaecher)
    End Sub

    Private Sub cmdVorschau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVorschau.Click
        Zeigen()
    End Sub

    Private Sub cmdDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrucken.Click
        If modLehrerkalenderIni.boolTrzydziesciDni Then
            Verwaltung.Vollversion()
            Exit Sub
        End If
        Zeigen()
        Dim dlgDrucken As New PrintDialog
        dlgDrucken.Document = C1PrintDocument1
        If dlgDrucken.ShowDialog() = DialogResult.OK Then
            ' The preview control leaves its own controller on the document; print to the printer.
            C1PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
            C1PrintDocument1.Print()
        End If
    End Sub

End Class
