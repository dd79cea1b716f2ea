''' <summary>
''' Reads the integer in column 3 of a C1FlexGrid row, using the grid's current row when no row is
''' given and returning 0 when that current row is 3 or less.
''' </summary>
Public Class Stammdaten

    ' SS 2016 21.10.15 Neu 
    Public Shared Function Schuelernummer(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal lastRow As Integer) As Integer

        Dim iSNr As Integer = 0
        If lastRow = 0 Then
            ' Row = 3 returns 0, while Row = 4 reads cell (4, 3).
            If FlexGrid.Row <= 3 Then Return 0
            lastRow = FlexGrid.Row
        End If

        iSNr = CInt(FlexGrid(lastRow, 3))
        Return iSNr

    End Function

    Public Shared Function Schuelernummer(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Integer

        Dim iSNr As Integer
        Dim lastRow As Integer = 0

        ' lastRow is always 0 here, so this overload always reads the current grid row.
        If lastRow = 0 Then
            If FlexGrid.Row <= 3 Then Return 0
            lastRow = FlexGrid.Row
        End If

        iSNr = 0
        iSNr = CInt(FlexGrid(lastRow, 3))
        Return iSNr

    End Function

End Class
