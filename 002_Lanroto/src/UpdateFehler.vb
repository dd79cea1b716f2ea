' Contains two data updates. UpdateBeispiel replaces the database of the user "beispiel" with the
' file Lanroto02.blnk when that file is newer, keeping three settings across the copy. F_Zeugniss
' renames two Notenart values in the Beurteilungen table of dsLehrerkalender.
Option Strict On

Imports System.IO

Public Class UpdateFehler
    Public Shared Sub UpdateBeispiel()
        ' The user name is compared case-insensitively through ToLower.
        If Passwort.Benutzernamen.ToLower = "beispiel" Then
            'Update von Beispiellnk
            Dim blnkdatenbank As String, mdbdatenbank As String
            Dim kundennummer As String, phn As String, lnkversion As String
            blnkdatenbank = Verwaltung.ExecutableVerzeichnisname & _
                                             "Daten\" & "Lanroto02.blnk"

            mdbdatenbank = Verwaltung.ExecutableVerzeichnisname & _
                           "Daten\" & Passwort.BenutzerPfad & "\Lanroto02.mdb"

            If File.Exists(Verwaltung.ExecutableVerzeichnisname & _
                                             "Daten\" & "Lanroto02.blnk") _
               And File.Exists(Verwaltung.ExecutableVerzeichnisname & _
                           "Daten\" & Passwort.BenutzerPfad & "\Lanroto02.mdb") Then

                ' The copy runs only when the .blnk write time plus one day is later than the .mdb
                ' write time. For example, .blnk written at 10:00 one day and .mdb at 09:00 the
                ' next day gives 10:00 > 09:00, so the copy runs; an .mdb written at 11:00 is left
                ' alone.
                If DateTime.Compare( _
                 CType(File.GetLastWriteTime(blnkdatenbank).AddDays(1), DateTime), _
                 File.GetLastWriteTime(mdbdatenbank)) > 0 Then

                    ' The three values are read before the overwrite and saved again after it, so
                    ' the values held before the copy are stored once more.
                    kundennummer = Verwaltung.KundenNummerLesen()
                    phn = Verwaltung.PHNLesen()
                    lnkversion = Verwaltung.LanrotoVersionLesen()

                    ' The final True lets File.Copy overwrite the existing .mdb.
                    File.Copy(blnkdatenbank, mdbdatenbank, True)

                    Verwaltung.KundenNummerSpeichern(kundennummer)
                    Verwaltung.PHNSpeichern(phn)
                    Verwaltung.LanrotoVersionSpeichern(lnkversion)
                End If
            End If
        End If
    End Sub

    Public Shared Sub F_Zeugniss()
        Dim rowBeurteilungen() As DataRow, i As Integer
        Dim strSelect As String

        strSelect = "Notenart='" & "Jahreszeugniss" & "'" & _
                    " OR " & _
                    "Notenart='" & "Zwischenzeugniss" & "'"
        ' Only rows holding one of the two double-s values are selected, so the Else branch always
        ' sees Zwischenzeugniss. A second run finds no rows and exits early.
        rowBeurteilungen = dsLehrerkalender.Tables("Beurteilungen").Select(strSelect)

        If rowBeurteilungen.Length <= 0 Then Exit Sub
        For i = 0 To rowBeurteilungen.Length - 1
            If CStr(rowBeurteilungen(i)("Notenart")) = "Jahreszeugniss" Then
                rowBeurteilungen(i)("Notenart") = "Jahreszeugnis"
            Else
                rowBeurteilungen(i)("Notenart") = "Zwischenzeugnis"
            End If
        Next
    End Sub
End Class
