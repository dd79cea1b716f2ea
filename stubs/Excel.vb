' Stand-in for Microsoft Excel's automation objects (COM ProgId "Excel.Application"), which are
' not on this machine: the application, workbooks, workbook, sheets and cells that
' ExcelAutomation.process_xl_file reads late-bound, over the real workbook file read by the
' ExcelDataReader package (.xls and .xlsx). Also stands in for GetObject(path) on a workbook
' file, which has no COM to open it here.
Namespace Global.Excel

    <System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        ' Ends the instance: its workbooks are closed.
        Public Sub Quit()
            For Each wb As Workbook In New System.Collections.Generic.List(Of Workbook)(Workbooks)
                wb.Close()
            Next
            Visible = False
        End Sub
    End Class

    Public Class Workbooks
        Inherits System.Collections.ObjectModel.Collection(Of Workbook)
        Private ReadOnly app As Global.Excel.Application

        Friend Sub New(ByVal app As Global.Excel.Application)
            Me.app = app
        End Sub

        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(app, Filename)
            Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Application As Global.Excel.Application
        Private ReadOnly blaetter As New System.Collections.Generic.List(Of Worksheet)

        ' Reads every sheet of the file: one array of cell values per row, from row 1 and column A.
        Friend Sub New(ByVal app As Global.Excel.Application, ByVal Filename As String)
            Application = app
            Dim pfad As String = Filename.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            Using stream As System.IO.Stream = System.IO.File.Open(pfad, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Using reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    Do
                        Dim zeilen As New System.Collections.Generic.List(Of Object())
                        While reader.Read()
                            Dim zeile(reader.FieldCount - 1) As Object
                            For i As Integer = 0 To zeile.Length - 1
                                zeile(i) = reader.GetValue(i)
                            Next
                            zeilen.Add(zeile)
                        End While
                        blaetter.Add(New Worksheet(zeilen))
                    Loop While reader.NextResult()
                End Using
            End Using
        End Sub

        ' Sheets(1) is the first sheet.
        Public ReadOnly Property Sheets(ByVal Index As Integer) As Worksheet
            Get
                Return blaetter(Index - 1)
            End Get
        End Property

        ' A hidden instance shows no window, so a further window of the workbook changes nothing.
        Public Sub NewWindow()
        End Sub

        Public Sub Close()
            Application.Workbooks.Remove(Me)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly zeilen As System.Collections.Generic.List(Of Object())

        Friend Sub New(ByVal zeilen As System.Collections.Generic.List(Of Object()))
            Me.zeilen = zeilen
        End Sub

        ' Cells(row, column), both counted from 1 as in Excel.
        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Dim wert As Object = Nothing
                If RowIndex >= 1 AndAlso RowIndex <= zeilen.Count AndAlso ColumnIndex >= 1 AndAlso ColumnIndex <= zeilen(RowIndex - 1).Length Then
                    wert = zeilen(RowIndex - 1)(ColumnIndex - 1)
                End If
                Return New Range(wert)
            End Get
        End Property
    End Class

    Public Class Range
        ' As from Excel: Nothing for an empty cell, else a Double, Date, String or Boolean.
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal Value As Object)
            Me.Value = Value
        End Sub
    End Class

End Namespace

Namespace Global.Lanroto

    ' An unqualified GetObject in namespace Lanroto finds this module's member before the
    ' imported Microsoft.VisualBasic.Interaction.GetObject.
    Friend Module ExcelGetObject
        ' GetObject(path) on a workbook file: a hidden Excel instance opens it.
        Public Function GetObject(ByVal PathName As String) As Object
            Dim app As New Global.Excel.Application With {.Visible = False}
            Return app.Workbooks.Open(PathName)
        End Function
    End Module

End Namespace
