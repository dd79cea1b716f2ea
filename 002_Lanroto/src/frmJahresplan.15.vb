' Wires the Uebernehmen (apply) buttons, grids and New/Change/Delete buttons of a settings form to
' shared routines in Grundeinstellungen, so most handlers only choose which tab's controls to
' pass. Cell (0,2) of the Fach, Raum and Aufsichtsbereich grids acts as a marker. The LeaveCell
' and Click handlers compare it with the names of that tab's New/Change/Delete buttons. On a match
' they enable the tab's apply button and cmdUebernehmenAllgemein, then clear the marker. The
' New/Change handlers call cmdSchalter with False after their Grundeinstellungen call, and the
' grid handlers call it with True. The Klasse handlers store the current row in the shared field
' intRowOld before editing starts.
Imports System.ServiceProcess
Imports System.Management
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1FlexGrid.Cumulative
Imports C1.Win.C1FlexGrid.Design

Partial Public Class frmJahresplan
    Inherits System.Windows.Forms.Form

#Region " /// Uebernehmen Buttons ///"

    ''' <summary>
    ''' Each apply handler passes the same long control list to Grundeinstellungen.cmdUebernehmen.
    ''' Only the three tab buttons after cmdAendernBenutzer change: here the Klasse OK, Abbrechen
    ''' and Uebernehmen buttons.
    ''' </summary>
    Private Sub cmdUebernehmenKlasse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmenKlasse.Click
        Grundeinstellungen.cmdUebernehmen(cmdAendernAllgemein, txtErstesHalbJahrEnde, cboBundeslandGEin, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKKlasse, cmdAbbrechenKlasse, cmdUebernehmenKlasse, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)
    End Sub

    ''' <summary>
    ''' Same call as the Klasse handler, but with the Raum tab's OK, Abbrechen and Uebernehmen
    ''' buttons.
    ''' </summary>
    Private Sub cmdUebernehmenRaum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmenRaum.Click
        Grundeinstellungen.cmdUebernehmen(cmdAendernAllgemein, txtErstesHalbJahrEnde, cboBundeslandGEin, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKRaum, cmdAbbrechenRaum, cmdUebernehmenRaum, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)
    End Sub

    ''' <summary>
    ''' Same call, but with the Aufsichtsbereich tab's OK, Abbrechen and Uebernehmen buttons.
    ''' </summary>
    Private Sub cmdUebernehmenAufsichtsbereich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmenAufsichtsbereich.Click
        Grundeinstellungen.cmdUebernehmen(cmdAendernAllgemein, txtErstesHalbJahrEnde, cboBundeslandGEin, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKAufsichtsbereich, cmdAbbrechenAufsichtsbereich, cmdUebernehmenAufsichtsbereich, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)
    End Sub

    ''' <summary>
    ''' Same call, but with the Punktenschluessel tab's OK, Abbrechen and Uebernehmen buttons.
    ''' </summary>
    Private Sub cmdUebernehmenPunktenschluessel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmenPunktenschluessel.Click
        Grundeinstellungen.cmdUebernehmen(cmdAendernAllgemein, txtErstesHalbJahrEnde, cboBundeslandGEin, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKPunktenschluessel, cmdAbbrechenPunktenschluessel, cmdUebernehmenPunktenschluessel, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)
    End Sub

    Private Sub cmdUebernehmenBenutzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmenBenutzer.Click

        ' In VB an empty string compares equal to Nothing, so an empty new-password box counts as
        ' no new password and skips this branch. And does not short-circuit, so both comparisons
        ' always run. The mismatch test compares Passwort.BenutzerkennwortNeu with the
        ' confirmation box, not the text of txtPasswortNeu.
        If txtPasswortNeu.Text <> Nothing And Passwort.BenutzerkennwortNeu <> txtPasswortBis.Text Then
            ' Kennwörter sind nicht gleich 
            Message.Passwort.NichtUeberein()
            ' Puts the password fields back to their start state for a new attempt: both boxes
            ' cleared, only the new-password box editable, and focus placed there.
            Me.txtPasswortBis.Text = Nothing
            Me.txtPasswortNeu.Text = Nothing
            Me.txtPasswortNeu.Enabled = True
            Me.txtPasswortBis.Enabled = False
            Me.txtPasswortNeu.Select()
            ' The apply button is disabled only when the user-name box still equals
            ' Passwort.Benutzernamen. A changed name keeps it enabled even after the password
            ' mismatch.
            If Me.txtBenutzer.Text = Passwort.Benutzernamen Then
                Me.cmdUebernehmenBenutzer.Enabled = False
            End If
        Else
            ' A non-empty confirmation box is overwritten with a fixed literal before the shared
            ' apply runs. An empty box is left as it is.
            If Me.txtPasswortBis.Text <> Nothing Then
                Me.txtPasswortBis.Text = "Geheim Passpoword"
            Else

            End If
            ' On the user tab the shared apply is reached only when no new password was entered or
            ' the two values matched.
            Grundeinstellungen.cmdUebernehmen(cmdAendernAllgemein, txtErstesHalbJahrEnde, cboBundeslandGEin, cmdNeuFach, cmdLoeschenFach, cmdAendernFach, cmdNeuKlasse, cmdLoeschenKlasse, cmdAendernKlasse, cmdNeuRaum, cmdLoeschenRaum, cmdAendernRaum, cmdNeuAufsichtsbereich, cmdLoeschenAufsichtsbereich, cmdAendernAufsichtsbereich, cmdNeuPunktenschluessel, cmdLoeschenPunktenschluessel, cmdAendernPunktenschluessel, cmdAendernBenutzer, cmdOKBenutzer, cmdAbbrechenBenutzer, cmdUebernehmenBenutzer, cmdOKAllgemein, cmdAbbrechenAllgemein, cmdUebernehmenAllgemein, txtBenutzer, txtPasswort, txtPasswortNeu, txtPasswortBis)
        End If

    End Sub

#End Region

#Region " /// Tab Allgemein - Click-Ereignisse ///"

    ''' <summary>
    ''' Leaving any cell locks the grid against editing again and calls cmdSchalter with True for
    ''' the Fach buttons before the marker check.
    ''' </summary>
    Private Sub flgrFach_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrFach.LeaveCell
        ' Fach
        flgrFach.AllowEditing = False
        Grundeinstellungen.cmdSchalter(cmdNeuFach, cmdAendernFach, cmdLoeschenFach, True)
        ' Header cell (0,2) holds a button name as a marker. Or evaluates all three comparisons.
        ' On a match the marker is cleared, so a later LeaveCell does not enable the apply buttons
        ' again until a new name is written there.
        If flgrFach.Item(0, 2) = Me.cmdNeuFach.Name Or flgrFach.Item(0, 2) = Me.cmdAendernFach.Name Or flgrFach.Item(0, 2) = Me.cmdLoeschenFach.Name Then
            ' Button ist enabled
            Me.cmdUebernehmenFach.Enabled = True
            flgrFach.Item(0, 2) = Nothing
            Me.cmdUebernehmenAllgemein.Enabled = True
        Else
            ' Button ist disabled
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as flgrFach_LeaveCell, applied to the Raum grid and its buttons.
    ''' </summary>
    Private Sub flgrRaum_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrRaum.LeaveCell
        ' Raum
        flgrRaum.AllowEditing = False
        Grundeinstellungen.cmdSchalter(cmdNeuRaum, cmdAendernRaum, cmdLoeschenRaum, True)
        If flgrRaum.Item(0, 2) = Me.cmdNeuRaum.Name Or flgrRaum.Item(0, 2) = Me.cmdAendernRaum.Name Or flgrRaum.Item(0, 2) = Me.cmdLoeschenRaum.Name Then
            ' Button ist enabled
            Me.cmdUebernehmenRaum.Enabled = True
            flgrRaum.Item(0, 2) = Nothing
            Me.cmdUebernehmenAllgemein.Enabled = True
        Else
            ' Button ist disabled
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as flgrFach_LeaveCell, applied to the Aufsichtsbereich grid and its buttons.
    ''' </summary>
    Private Sub flgrAufsichtsbereich_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles flgrAufsichtsbereich.LeaveCell
        ' Aufsichtsbereich
        flgrAufsichtsbereich.AllowEditing = False
        Grundeinstellungen.cmdSchalter(cmdNeuAufsichtsbereich, cmdAendernAufsichtsbereich, cmdLoeschenAufsichtsbereich, True)
        If flgrAufsichtsbereich.Item(0, 2) = Me.cmdNeuAufsichtsbereich.Name Or flgrAufsichtsbereich.Item(0, 2) = Me.cmdAendernAufsichtsbereich.Name Or flgrAufsichtsbereich.Item(0, 2) = Me.cmdLoeschenAufsichtsbereich.Name Then
            ' Button ist enabled
            Me.cmdUebernehmenAufsichtsbereich.Enabled = True
            flgrAufsichtsbereich.Item(0, 2) = Nothing
            Me.cmdUebernehmenAllgemein.Enabled = True
        Else
            ' Button ist disabled
        End If
    End Sub

    ''' <summary>
    ''' Repeats the LeaveCell logic, but only when the grid has exactly two rows and row 1 is
    ''' selected. With a single data row, clicking it cannot move the selection to another row.
    ''' </summary>
    Private Sub flgrFach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flgrFach.Click
        If flgrFach.Rows.Count = 2 And flgrFach.Row = 1 Then

            ' Fach
            flgrFach.AllowEditing = False
            Grundeinstellungen.cmdSchalter(cmdNeuFach, cmdAendernFach, cmdLoeschenFach, True)
            If flgrFach.Item(0, 2) = Me.cmdNeuFach.Name Or flgrFach.Item(0, 2) = Me.cmdAendernFach.Name Or flgrFach.Item(0, 2) = Me.cmdLoeschenFach.Name Then
                ' Button ist enabled
                Me.cmdUebernehmenFach.Enabled = True
                flgrFach.Item(0, 2) = Nothing
                Me.cmdUebernehmenAllgemein.Enabled = True
            Else
                ' Button ist disabled
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same single-data-row case as flgrFach_Click, for the Raum grid.
    ''' </summary>
    Private Sub flgrRaum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flgrRaum.Click
        If flgrRaum.Rows.Count = 2 And flgrRaum.Row = 1 Then
            ' Raum
            flgrRaum.AllowEditing = False
            Grundeinstellungen.cmdSchalter(cmdNeuRaum, cmdAendernRaum, cmdLoeschenRaum, True)
            If flgrRaum.Item(0, 2) = Me.cmdNeuRaum.Name Or flgrRaum.Item(0, 2) = Me.cmdAendernRaum.Name Or flgrRaum.Item(0, 2) = Me.cmdLoeschenRaum.Name Then
                ' Button ist enabled
                Me.cmdUebernehmenRaum.Enabled = True
                flgrRaum.Item(0, 2) = Nothing
                Me.cmdUebernehmenAllgemein.Enabled = True
            Else
                ' Button ist disabled
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-data-row case as flgrFach_Click, for the Aufsichtsbereich grid.
    ''' </summary>
    Private Sub flgrAufsichtsbereich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flgrAufsichtsbereich.Click
        If flgrAufsichtsbereich.Rows.Count = 2 And flgrAufsichtsbereich.Row = 1 Then
            ' Aufsichtsbereich
            flgrAufsichtsbereich.AllowEditing = False
            Grundeinstellungen.cmdSchalter(cmdNeuAufsichtsbereich, cmdAendernAufsichtsbereich, cmdLoeschenAufsichtsbereich, True)
            If flgrAufsichtsbereich.Item(0, 2) = Me.cmdNeuAufsichtsbereich.Name Or flgrAufsichtsbereich.Item(0, 2) = Me.cmdAendernAufsichtsbereich.Name Or flgrAufsichtsbereich.Item(0, 2) = Me.cmdLoeschenAufsichtsbereich.Name Then
                ' Button ist enabled
                Me.cmdUebernehmenAufsichtsbereich.Enabled = True
                flgrAufsichtsbereich.Item(0, 2) = Nothing
                Me.cmdUebernehmenAllgemein.Enabled = True
            Else
                ' Button ist disabled
            End If
        End If
    End Sub

#End Region

#Region " /// Tab Allgemein - Buttons ///"

    ''' <summary>
    ''' Copies both general settings into column 0 of flgrAllgemein, calling Aendern after each
    ''' write. The Bundesland goes to row 1 and the end of the first half-year to row 2. Col is set
    ''' to 0 first because both writes use the current Col.
    ''' </summary>
    Private Sub cmdAendernAllgemein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAendernAllgemein.Click
        flgrAllgemein.Row = 1
        flgrAllgemein.Col = 0
        flgrAllgemein.Item(flgrAllgemein.Row, flgrAllgemein.Col) = Me.cboBundeslandGEin.Text
        Grundeinstellungen.Aendern(flgrAllgemein, cmdAendernAllgemein, cmdUebernehmenAllgemein, cmdUebernehmenAllgemein)
        flgrAllgemein.Row = 2
        flgrAllgemein.Item(flgrAllgemein.Row, flgrAllgemein.Col) = Me.txtErstesHalbJahrEnde.Text
        Grundeinstellungen.Aendern(flgrAllgemein, cmdAendernAllgemein, cmdUebernehmenAllgemein, cmdUebernehmenAllgemein)
        Me.cboBundeslandGEin.Enabled = True
        Me.txtErstesHalbJahrEnde.Enabled = True
        ' The general tab's New/Change/Delete buttons go through cmdSchalter with False, while the
        ' two input controls stay enabled for editing.
        Grundeinstellungen.cmdSchalter(cmdNeuAllgemein, cmdAendernAllgemein, cmdLoeschenAllgemein, False)
        Me.cmdUebernehmenAllgemein.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes into row 1 at whatever Col is current; cmdAendernAllgemein_Click sets it to 0. The
    ''' apply button is enabled only while cmdAendernAllgemein is disabled. While it is enabled, a
    ''' selection change only updates the grid.
    ''' </summary>
    Private Sub cboBundeslandGEin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBundeslandGEin.SelectedIndexChanged
        flgrAllgemein.Row = 1
        flgrAllgemein.Item(flgrAllgemein.Row, flgrAllgemein.Col) = Me.cboBundeslandGEin.Text
        If Me.cmdAendernAllgemein.Enabled = True Then
        Else
            Me.cmdUebernehmenAllgemein.Enabled = True
        End If
    End Sub

    Private Sub txtErstesHalbJahrEnde_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtErstesHalbJahrEnde.Leave
        ' An empty or blank entry leaves both the grid value and the apply button unchanged.
        If Me.txtErstesHalbJahrEnde.Text = Nothing Or IsBlank(Me.txtErstesHalbJahrEnde.Text) Then
            Exit Sub
        Else
            ' The format check runs before CDate, because CDate throws on text it cannot parse as
            ' a date. A failed check shows a message and restores the last accepted value from
            ' grid row 2.
            If LanrotoTools.DatumFormat(Me.txtErstesHalbJahrEnde.Text) = False Then
                Message.Grundeinstellungen.DatumFormat()
                Me.txtErstesHalbJahrEnde.Text = flgrAllgemein.Item(2, flgrAllgemein.Col)
            ElseIf Schuljahr.HalbjahrIntrvall(CDate(Me.txtErstesHalbJahrEnde.Text)) = False Then
                Message.Schuljahr.Intervall()
                Me.txtErstesHalbJahrEnde.Text = flgrAllgemein.Item(2, flgrAllgemein.Col)
            Else
                ' Only a date that passes both checks is written to row 2 and enables the apply
                ' button.
                flgrAllgemein.Item(2, flgrAllgemein.Col) = Me.txtErstesHalbJahrEnde.Text
                Me.cmdUebernehmenAllgemein.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The order is Neu first, then cmdSchalter with False. The grid handlers later call
    ''' cmdSchalter with True.
    ''' </summary>
    Private Sub cmdNeuFach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeuFach.Click
        Grundeinstellungen.Neu(flgrFach, cmdNeuFach, cmdUebernehmenFach, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter(cmdNeuFach, cmdAendernFach, cmdLoeschenFach, False)
    End Sub

    Private Sub cmdAendernFach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAendernFach.Click
        Grundeinstellungen.Aendern(flgrFach, cmdAendernFach, cmdUebernehmenFach, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter(cmdNeuFach, cmdAendernFach, cmdLoeschenFach, False)
    End Sub

    ''' <summary>
    ''' Delete does not call cmdSchalter here. It only passes the grid and the apply buttons to
    ''' Loeschen.
    ''' </summary>
    Private Sub cmdLoeschenFach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoeschenFach.Click
        Grundeinstellungen.Loeschen(flgrFach, cmdLoeschenFach, cmdUebernehmenFach, cmdUebernehmenAllgemein)
    End Sub

#End Region

#Region " /// Tab Klasse - Buttons ///"

    ''' <summary>
    ''' Saves the current row in intRowOld after Neu has run. The grid is made editable, and default
    ''' values go into the last row of the grid.
    ''' </summary>
    Private Sub cmdNeuKlasse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeuKlasse.Click
        Grundeinstellungen.Neu(flgrKlasse, cmdNeuKlasse, cmdUebernehmenKlasse, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter(cmdNeuKlasse, cmdAendernKlasse, cmdLoeschenKlasse, False)
        flgrKlasse.AllowEditing = True
        intRowOld = flgrKlasse.Row
        flgrKlasse.Select(0, 0)

        ' The placeholder text goes in column 0 and the value "1-6" in column 1.
        flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 0) = "Klasse eingeben"

        flgrKlasse.Item(flgrKlasse.Rows.Count - 1, 1) = "1-6"
        ' A pipe-separated ComboList turns every cell of column 1 into a drop-down with these four
        ' strings. The default "1-6" written above is the first of them.
        CType(flgrKlasse.Cols.Item(1), C1.Win.C1FlexGrid.RowCol).ComboList = "1-6|0-15|1-5|6-1"
        ' Ends with the cursor on column 1 of the last row, where the drop-down applies.
        flgrKlasse.Select(flgrKlasse.Rows.Count - 1, 1)
    End Sub

    ''' <summary>
    ''' The row is saved in intRowOld before Aendern runs, unlike the New handler, which saves it
    ''' afterwards.
    ''' </summary>
    Private Sub cmdAendernKlasse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAendernKlasse.Click
        intRowOld = flgrKlasse.Row
        Grundeinstellungen.Aendern(flgrKlasse, cmdAendernKlasse, cmdUebernehmenKlasse, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter(cmdNeuKlasse, cmdAendernKlasse, cmdLoeschenKlasse, False)


        ' Gives column 1 the same four-value drop-down as a new class. The selection moves to
        ' column 1 and back, so the cursor ends in column 0 of the row being changed.
        flgrKlasse.Select(flgrKlasse.Row, 0)
        CType(flgrKlasse.Cols.Item(1), C1.Win.C1FlexGrid.RowCol).ComboList = "1-6|0-15|1-5|6-1"
        flgrKlasse.Select(flgrKlasse.Row, 1)
        flgrKlasse.Select(flgrKlasse.Row, 0)
    End Sub

    ''' <summary>
    ''' Delete for classes only hands the grid and apply buttons to Loeschen. It does not touch
    ''' intRowOld or the button state here.
    ''' </summary>
    Private Sub cmdLoeschenKlasse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoeschenKlasse.Click
        Grundeinstellungen.Loeschen(flgrKlasse, cmdLoeschenKlasse, cmdUebernehmenKlasse, cmdUebernehmenAllgemein)
    End Sub

#End Region

#Region " /// Tab Raum - Buttons ///"

    ''' <summary>
    ''' Same New sequence as for Fach: Neu, then cmdSchalter with False for the Raum buttons.
    ''' </summary>
    Private Sub cmdNeuRaum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeuRaum.Click
        Grundeinstellungen.Neu(flgrRaum, cmdNeuRaum, cmdUebernehmenRaum, cmdUebernehmenAllgemein)
        Grundeinstellungen.cmdSchalter(cmdNeuRaum, cmdAendernRaum, cmdLoeschenRaum, False)
    End Sub

#End Region

End Class
