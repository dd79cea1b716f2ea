Public Class LanrotoTools

    ''' <summary>
    ''' Betreffende Felder werden dem flexgrid übergeben. TABLES Feld_GrundOn wird aufgeteilt.
    ''' </summary>
    ''' <param name="strTables">Tables aus Data.Tabels zu selectieren auf Grund der Spalte, Ein Tabelle kann mehrere Spalten haben.</param>
    ''' <param name="strFeld">Feld auf Grund der Spalte</param>
    ''' <param name="strSelect">Select für das Data.Tabels</param>
    ''' <returns>Nicht einwandfreier Datenimport False.</returns>
    ''' <history>
    ''' 20.11.2006 Erstellt
    ''' 27.04.2007 DataSetNotSpalte Prüfung
    ''' 09.07.2008 FlowChartEditor - Fertigstellung
    ''' </history>
    Public Shared Function flgrDataSet(ByVal strTables As String _
                                    , ByVal strFeld As String _
                                    , ByVal strSelect As String _
                                    , ByRef FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid _
                                    , ByVal InCol As Integer) As Boolean

        ' InCol must be an existing column index of the grid.
        If InCol < 0 Or InCol > FlexGrid.Cols.Count - 1 Then
            Return False
        End If

        Dim DsR() As DataRow = dsLehrerkalender.Tables(strTables).Select(strSelect)

        ' True here means the column is missing.
        If DataSetNotSpalte(strTables, strFeld) Then
            flgrDataSet = False
            Exit Function
        Else
        End If

        ' Return False wenn kein Eintrag gefunden wurde
        If DsR.Length = 0 Then
            Return False
        End If

        ' Grid row i + 1 takes result row i, so row 0 is never written. A row whose field is null
        ' leaves its grid row unchanged. The grid grows to row i + 1 whenever that row does not
        ' exist yet.
        For i As Integer = 0 To DsR.Length - 1
            ' Prüfen, ob Zelldaten verarbeitet werden dürfen ...
            If RaldeRix.DataRowNotNull(DsR(i), strFeld) Then
                If i + 1 > FlexGrid.Rows.Count - 1 Then FlexGrid.Rows.Count = i + 2
                FlexGrid.Item(i + 1, InCol) = CStr(DsR(i).Item(strFeld))
            End If
        Next

        ' True is returned even when every selected value was null.
        Return True

    End Function

    ''' <summary>
    ''' Überprüfen, ob return DateOK False bei ungültigem Datum
    ''' 05.07.2009 DateOK Nothing erlaubt
    ''' 08.05.2008 Dirty Vorweihnachtsüberstunden
    ''' 04.08.2009 IsNothig raus, Ua.
    ''' 25.05.2012 LanrotoTools.DatumFormat Vorbereitung neuer Regioin class
    ''' </summary>
    ''' <returns>True wenn Datumangeabe OK, vor allen nach bitte testen.</returns>
    ''' <history>
    ''' 10.04.2007 Neu erstellt
    ''' 01.04.2008 Nothing erlaubt
    ''' </history>
    Public Shared Function DatumFormat(ByVal Datum As String) As Boolean

        ' IsDate follows the current culture. Nothing, or text that is not a date, gives False.
        If IsDate(Datum) Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Testen ob der Feldname in der Data.Tabels in   vorhanden ist.
    ''' </summary>
    ''' <param name="strTables">Table</param>
    ''' <param name="strFeld">Spaltename</param>
    ''' <returns>True wenn Datenfeld nicht vorhanden ist.</returns>
    ''' <history>
    ''' 27.04.2007 Erstellt
    ''' </history>
    Public Shared Function DataSetNotSpalte(ByVal strTables As String, ByVal strFeld As String) As Boolean

        Dim dsRow() As DataRow

        dsRow = dsLehrerkalender.Tables(strTables).Select

        For i As Integer = 0 To dsLehrerkalender.Tables(strTables).Columns.Count - 1
            ' Column names are compared in lowercase, so case differences are ignored.
            If dsLehrerkalender.Tables(strTables).Columns(i).ColumnName.ToLower = strFeld.ToLower Then
                Return False
            End If
        Next

        Return True

    End Function

End Class
