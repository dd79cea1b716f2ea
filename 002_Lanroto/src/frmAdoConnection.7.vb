' Prepares the program's database access while this form loads, then hides and disposes the form.
' It opens the shared connections, then branches on whether a user path is set. Both branches bind
' the same list of data adapters, set up the teacher calendar dataset and then fill and read
' settings. Only the user branch opens the user connections.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports DavidVidmar.Windows.Forms
Partial Public Class frmAdoConnection
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub frmAdoConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AllowTransparency = True
        ' The shared connections are opened in both branches, ahead of any adapter binding or
        ' fill.
        DBAccess.ConnectionAll(OleDbConnection3, OleDbConnection5, OleDbConnection6)
        If Passwort.BenutzerPfad = Nothing Then 'Benutzerverwaltung
            Call Verwaltung.PathExecutableVerzeichnisname()
            DBAccess.Verbindungen(adoAdapterDarstellungschema, adoAdapterGrundeinstellungen, adoAdapterStunden, _
                adoAdapterSchueler, adoAdapterFach, adoAdapterKlasse, adoAdapterRaum, adoAdapterFerien, _
                 adoAdapterFreieTage, adoAdapterBeurteilungen, adoAdapterAufsichtRaum, _
                 adoAdapterNotenDaten, adoAdapterSchuelerDaten, _
                 OleDbDataAdapterAnwesenheitsDaten, OleDbDataAdapterHalbjahr, OleDbDataAdapterRozpoznawcza, OleDbDataAdapterStunden1, _
                 OleDbDataAdapterStunden7)
            ' Here the calendar dataset is set up on OleDbConnection6; the user branch uses
            ' OleDbConnection2.
            Call modLehrerkalenderIni.LehrerNotenkalenderIni(adoDataSetLehrerkalender, OleDbConnection6)
            ' Only these two tables are filled in this branch, and SchemaDarstellung.lesen runs
            ' after both fills.
            DBAccess.AdoAdapterFill("Grundeinstellungen")
            DBAccess.AdoAdapterFill("Darstellungschema")
            SchemaDarstellung.lesen()
        Else
            ' The user connections are opened before the same adapter list is bound.
            DBAccess.ConnectionUser(OleDbConnection1, OleDbConnection2, OleDbConnection4, OleDbConnection7)
            DBAccess.Verbindungen(adoAdapterDarstellungschema, adoAdapterGrundeinstellungen, adoAdapterStunden, _
                adoAdapterSchueler, adoAdapterFach, adoAdapterKlasse, adoAdapterRaum, adoAdapterFerien, _
                 adoAdapterFreieTage, adoAdapterBeurteilungen, adoAdapterAufsichtRaum, _
                 adoAdapterNotenDaten, adoAdapterSchuelerDaten, _
                 OleDbDataAdapterAnwesenheitsDaten, OleDbDataAdapterHalbjahr, OleDbDataAdapterRozpoznawcza, OleDbDataAdapterStunden1, _
                 OleDbDataAdapterStunden7)
            Call modLehrerkalenderIni.LehrerNotenkalenderIni(adoDataSetLehrerkalender, _
                                            OleDbConnection2)
            ' No table name is passed here, unlike the named fills above; Bundesland and FreieTage
            ' are read after this fill.
            DBAccess.AdoAdapterFill()
            Bundesland.lesen()
            FreieTage.lesen()
        End If
        ' The form is hidden and disposed in the same load handler, so it is never left open for
        ' input.
        Hide()
        Dispose()
    End Sub
End Class
