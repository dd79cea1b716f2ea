' Starts a bundled demo program from the Daten\Demo folder under the executable's directory. If no
' demo program is there, it passes a found demo archive to a message routine, or reports that no
' demo is available.
Imports System.IO

Public Class Hilfe

    Public Shared Sub Demo()
        Dim DemoVerzeichnis As String = Verwaltung.ExecutableVerzeichnisname & "Daten\Demo"
        ' Directory.CreateDirectory leaves an existing folder untouched, so running this branch
        ' when the folder already exists does no harm.
        If Not System.IO.File.Exists(DemoVerzeichnis) Then
            Directory.CreateDirectory(DemoVerzeichnis)
        End If
        ' The checks run in a fixed order: an executable is preferred over an archive, and at each
        ' stage the DSL file is preferred over the analog one.
        If System.IO.File.Exists(DemoVerzeichnis & "\LanrotoDemoDSL.exe") Then
            ' Shell returns without waiting for the demo to exit.
            Shell(DemoVerzeichnis & "\LanrotoDemoDSL.exe", AppWinStyle.MinimizedFocus)
        ElseIf System.IO.File.Exists(DemoVerzeichnis & "\LANROTODemoAnalog.exe") Then
            Shell(DemoVerzeichnis & "\LANROTODemoAnalog.exe", AppWinStyle.MinimizedFocus)
        ElseIf System.IO.File.Exists(DemoVerzeichnis & "\LanrotoDemoDSL.zip") Then
            Lanroto.Message.Hilfe.DemoZip("LanrotoDemoDSL.zip")
        ElseIf System.IO.File.Exists(DemoVerzeichnis & "\LANROTODemoAnalog.zip") Then
            Lanroto.Message.Hilfe.DemoZip("LANROTODemoAnalog.zip")
        Else
            Message.Hilfe.KeineDemo()
        End If
    End Sub

End Class
