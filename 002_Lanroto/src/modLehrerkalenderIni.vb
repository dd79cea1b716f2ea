' Holds program-wide state as module fields: the current date, the current lesson's subject and
' class, the title strings, and the shared DataSet and OleDb command. LehrerNotenkalenderIni must
' run before the command is used. It creates the command, binds it to the given connection, adopts
' the caller's DataSet and sets the demo day count.
Option Explicit On

Module modLehrerkalenderIni


    Public datHeute As Date = Date.Today
    ''' <summary>
    ''' Starts equal to datHeute; both are set when the module is first initialized and are not
    ''' refreshed afterwards.
    ''' </summary>
    Public datAktuellertag As Date = datHeute


    Public strProgrammAktuell As String
    Public strFachAktuelleStunde As String
    Public strKlasseAktuelleStunde As String
    Public intAktuelleStundeAlsRowCol As Integer

    Public boolLanrotoStandard As Boolean = True
    Public boolLanrotoStandardChange As Boolean = False

    Public boolTest As Boolean = False
    Public boolTrzydziesciDni As Boolean = False

    Public strProgrammName As String = "Lehrer-Noten-Kalender"
    Public strProgrammJahr As String = "2006"
    Public CopyRight As String = "Copyright © 2004-" & strProgrammJahr & "  LanrotoSoftware. Alle Rechte vorbehalten."
    Public strVersion As String = "1.26"
    Public strFirma As String = "LanrotoSoftware"
    ''' <summary>
    ''' Built from strProgrammName, strProgrammJahr and strVersion at initialization, so later
    ''' changes to those fields do not reach this text.
    ''' </summary>
    Public LanrotoSoftwareText As String = strFirma & _
                    "     " & strProgrammName & "  " & strProgrammJahr & _
                    "      Version  " & strVersion
    Public strwww As String = "www." & strProgrammName & ".example"
    Public strwwwlnkde As String = "www.notenplaner.example"

    Public strTest30Dni As String

    Public dsLehrerkalender As New DataSet

    Public cmdLehrerNotenKalender As System.Data.OleDb.OleDbCommand
    Public dReaderLehrerkalender As System.Data.OleDb.OleDbDataReader

    Public Sub LehrerNotenkalenderIni(ByVal adoDataSetLehrerkalender As DataSet, _
                                      ByVal adoConnection As System.Data.OleDb.OleDbConnection)

        cmdLehrerNotenKalender = New System.Data.OleDb.OleDbCommand

        ' Replaces the DataSet created at declaration with the caller's instance, so this module
        ' and the caller refer to the same object.
        dsLehrerkalender = adoDataSetLehrerkalender

        cmdLehrerNotenKalender.Connection = adoConnection

        ' boolTest shortens the demo period from 30 days to 1, and strTest30Dni reflects whichever
        ' value was set, e.g. "1 Tage Demoversion".
        If Not boolTest Then
            Verwaltung.TestDni = 30
        Else
            Verwaltung.TestDni = 1
        End If
        strTest30Dni = CStr(Verwaltung.TestDni) & " Tage Demoversion"

    End Sub

    Public intPhi1M As Integer = 14


End Module
