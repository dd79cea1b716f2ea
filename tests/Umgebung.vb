' Test helpers: a fresh data folder for the program, the sign-in as a user makes it, and the
' closing of the dialogs that the program opens while a test runs.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Umgebung

    ''' <summary>A fresh copy of the Daten folder that the build made, in the folder of the
    ''' running program (tests/run starts the runner as Programm/Lanroto.exe); the working folder
    ''' points at it, and no user is signed in.</summary>
    Public Function Neu() As String
        Dim ziel As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
        If IO.Directory.Exists(IO.Path.Combine(ziel, "Daten")) Then IO.Directory.Delete(IO.Path.Combine(ziel, "Daten"), True)
        Kopieren(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten"), IO.Path.Combine(ziel, "Daten"))
        Lanroto.Verwaltung.ExecutableVerzeichnisname = ziel & IO.Path.DirectorySeparatorChar
        Environment.CurrentDirectory = ziel
        Lanroto.Passwort.BenutzerPfad = Nothing
        Lanroto.NeuerBenutzer.Besitzername = Nothing
        Return ziel
    End Function

    Private Sub Kopieren(ByVal von As String, ByVal nach As String)
        IO.Directory.CreateDirectory(nach)
        For Each datei As String In IO.Directory.GetFiles(von)
            IO.File.Copy(datei, IO.Path.Combine(nach, IO.Path.GetFileName(datei)))
        Next
        For Each ordner As String In IO.Directory.GetDirectories(von)
            Kopieren(ordner, IO.Path.Combine(nach, IO.Path.GetFileName(ordner)))
        Next
    End Sub

    ''' <summary>Runs the action; each modal dialog or message box it opens is closed with the
    ''' answer. Returns the texts of those dialogs (for a message box its message).</summary>
    Public Function Dialoge(ByVal antwort As DialogResult, ByVal aktion As Action) As List(Of String)
        Dim texte As New List(Of String)
        Dim uhr As New Timer With {.Interval = 50}
        AddHandler uhr.Tick, Sub()
                                 For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If dialog.Modal AndAlso dialog.DialogResult = DialogResult.None Then
                                         Dim meldung As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                         texte.Add(If(meldung Is Nothing, dialog.Text, CStr(meldung.GetValue(dialog))))
                                         dialog.DialogResult = antwort
                                     End If
                                 Next
                             End Sub
        Dim fehler As Exception = Nothing
        Dim fehlerMelden As Threading.ThreadExceptionEventHandler = Sub(sender, e) If fehler Is Nothing Then fehler = e.Exception
        AddHandler Application.ThreadException, fehlerMelden
        uhr.Start()
        Try
            aktion()
        Finally
            uhr.Dispose()
            RemoveHandler Application.ThreadException, fehlerMelden
        End Try
        ' An exception in an event of a window would otherwise end the program (Application.Exit).
        If fehler IsNot Nothing Then Throw New Exception("Fehler im Programm", fehler)
        Return texte
    End Function

    ''' <summary>Signs in through the sign-in form as a user does (on a fresh install the new-user
    ''' form comes first and is closed with OK). Returns the main window, or Nothing when the
    ''' sign-in was refused; meldungen gets the texts of the messages shown.</summary>
    Public Function Anmelden(ByVal benutzer As String, ByVal kennwort As String, Optional ByVal meldungen As List(Of String) = Nothing) As Lanroto.frmJahresplan
        Dim anmeldung As New Lanroto.frmPasswort
        Dim texte As List(Of String) = Dialoge(DialogResult.OK, Sub() anmeldung.Show())
        anmeldung.txtBenutzer.Text = benutzer
        anmeldung.txtPasswort.Text = kennwort
        texte.AddRange(Dialoge(DialogResult.OK, Sub() anmeldung.cmdOK.PerformClick()))
        If meldungen IsNot Nothing Then meldungen.AddRange(texte)
        Dim haupt As Lanroto.frmJahresplan = Application.OpenForms.OfType(Of Lanroto.frmJahresplan)().LastOrDefault()
        If Not anmeldung.IsDisposed Then anmeldung.Dispose()
        Return haupt
    End Function

End Module
