' Test helpers: a fresh data folder for the program, the sign-in as a user makes it, and the
' closing of the dialogs that the program opens while a test runs.
'
' Quick start for a test of a job behind the sign-in (each starts from a fresh Daten folder):
'     Dim haupt As Lanroto.frmJahresplan = Umgebung.Beispiel()       ' example user Beispiel/beispiel
'     Dim haupt As Lanroto.frmJahresplan = Umgebung.NeuerBenutzer()  ' new user Lehrer/lehrer, empty data
'     ... work the main window (call its handlers inside Umgebung.Dialoge(answer, Sub() ...)) ...
'     haupt.Dispose()
' Never close frmJahresplan or frmPasswort, nor call Verwaltung.Ende or a path that ends the
' program: their Closing/Closed handlers run VB's End, which ends the test runner. Dispose them.
' A fresh install shows the new-user form first: Anmelden fills it as a user does (see there).
' Each Anmelden is a new start of the program on the same data, so "after a new start" is
' haupt.Dispose() and Umgebung.Anmelden(user, password) again.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Umgebung

    ''' <summary>A fresh copy of the Daten folder that the build made, in the folder of the
    ''' running program (tests/run starts the runner as Programm/Lanroto.exe); the working folder
    ''' points at it, and no user is signed in.</summary>
    Public Function Neu() As String
        Aufraeumen()
        Dim ziel As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
        If IO.Directory.Exists(IO.Path.Combine(ziel, "Daten")) Then IO.Directory.Delete(IO.Path.Combine(ziel, "Daten"), True)
        Kopieren(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten"), IO.Path.Combine(ziel, "Daten"))
        Lanroto.Verwaltung.ExecutableVerzeichnisname = ziel & IO.Path.DirectorySeparatorChar
        Environment.CurrentDirectory = ziel
        Neustart()
        Return ziel
    End Function

    ''' <summary>The dialogs that Dialoge closed.</summary>
    Private ReadOnly geschlosseneDialoge As New List(Of Form)

    Sub New()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Aufraeumen()
    End Sub

    ''' <summary>The windows and dialogs an earlier test left go before each fresh start and before the
    ''' test domain is unloaded, and their finalizers run here: Mono finalizes an undisposed dialog
    ''' there after its owner's font, which fails and stops the unloading (and the results).</summary>
    Private Sub Aufraeumen()
        For Each fenster As Form In Application.OpenForms.Cast(Of Form).Concat(geschlosseneDialoge).ToArray()
            fenster.Dispose()
        Next
        geschlosseneDialoge.Clear()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>A new start of the program on the same data: its shared state as at its start.
    ''' The Windows folder that the trial check reads (SystemRoot) is a fresh one, so the check
    ''' finds a first start and the trial runs: on this machine a start with the folder of an
    ''' earlier start finds the trial ended (Mono does not set a file's creation time).</summary>
    Private Sub Neustart()
        Dim windows As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "SystemRoot")
        If IO.Directory.Exists(windows) Then IO.Directory.Delete(windows, True)
        IO.Directory.CreateDirectory(windows)
        Environment.SetEnvironmentVariable("SystemRoot", windows)
        ' The shared fields of the sign-in classes get their start values again.
        For Each klasse As Type In {GetType(Lanroto.Passwort), GetType(Lanroto.NeuerBenutzer)}
            For Each feld As FieldInfo In klasse.GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
                If Not feld.IsLiteral AndAlso Not feld.IsInitOnly Then feld.SetValue(Nothing, Nothing)
            Next
            If klasse.TypeInitializer IsNot Nothing Then klasse.TypeInitializer.Invoke(Nothing, Nothing)
        Next
        Lanroto.modLehrerkalenderIni.boolTrzydziesciDni = False
        Lanroto.modLehrerkalenderIni.datAktuellertag = Lanroto.modLehrerkalenderIni.datHeute
    End Sub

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
        Return Dialoge(antwort, aktion, Nothing)
    End Function

    ''' <summary>As above; bedienen first gets each modal dialog (after it has opened, outside the
    ''' timer, so the messages it raises are closed too) and returns True when it has worked the
    ''' dialog itself, False to have it closed with the answer.</summary>
    Public Function Dialoge(ByVal antwort As DialogResult, ByVal aktion As Action, ByVal bedienen As Func(Of Form, Boolean)) As List(Of String)
        Dim texte As New List(Of String)
        Dim gesehen As New HashSet(Of Form)
        Dim fehler As Exception = Nothing
        Dim uhr As New Timer With {.Interval = 50}
        AddHandler uhr.Tick, Sub()
                                 For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If dialog.Modal AndAlso dialog.Visible AndAlso dialog.DialogResult = DialogResult.None AndAlso gesehen.Add(dialog) Then
                                         geschlosseneDialoge.Add(dialog)
                                         Dim meldung As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                         texte.Add(If(meldung Is Nothing, dialog.Text, CStr(meldung.GetValue(dialog))))
                                         If bedienen Is Nothing Then
                                             dialog.DialogResult = antwort
                                         Else
                                             dialog.BeginInvoke(Sub()
                                                                    Try
                                                                        If Not bedienen(dialog) Then dialog.DialogResult = antwort
                                                                    Catch ex As Exception
                                                                        If fehler Is Nothing Then fehler = ex
                                                                        dialog.DialogResult = antwort
                                                                    End Try
                                                                End Sub)
                                         End If
                                     End If
                                 Next
                             End Sub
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

    ''' <summary>Works the new-user form (frmNeuerBenutzer) as a user does: the user name (Nothing
    ''' keeps the proposed one), password and confirmation, each box left so that its check runs,
    ''' then OK. Run it inside Dialoge, which closes the messages it raises.</summary>
    Public Sub NeuerBenutzerEintragen(ByVal form As Lanroto.frmNeuerBenutzer, ByVal benutzer As String, ByVal kennwort As String, Optional ByVal bestaetigung As String = Nothing)
        If benutzer IsNot Nothing Then
            form.txtBenutzer.Focus()
            form.txtBenutzer.Text = benutzer
        End If
        form.txtPasswortNeu.Focus()
        form.txtPasswortNeu.Text = kennwort
        form.txtPasswortBis.Focus()
        form.txtPasswortBis.Text = If(bestaetigung, kennwort)
        form.cmdOKNeuerBenutzer.Focus()
        form.cmdOKNeuerBenutzer.PerformClick()
    End Sub

    ''' <summary>Starts the program anew (Neustart) and signs in through the sign-in form as a
    ''' user does. On a fresh install the new-user
    ''' form comes first: it gets this user and password, or, when the user exists already (as
    ''' Beispiel does), its proposed user name and this password. Returns the main window (the
    ''' day overview frmTagesInfo shown after it is closed), or Nothing when the sign-in was
    ''' refused; meldungen gets the texts of the dialogs and messages shown.</summary>
    Public Function Anmelden(ByVal benutzer As String, ByVal kennwort As String, Optional ByVal meldungen As List(Of String) = Nothing) As Lanroto.frmJahresplan
        Neustart()
        Dim anmeldung As New Lanroto.frmPasswort
        Dim vorher As List(Of Lanroto.frmJahresplan) = Application.OpenForms.OfType(Of Lanroto.frmJahresplan)().ToList()
        Dim ersterBenutzer As Func(Of Form, Boolean) =
            Function(dialog)
                If Not TypeOf dialog Is Lanroto.frmNeuerBenutzer Then Return False
                Dim vorhanden As Boolean = Lanroto.modLehrerkalenderIni.dsLehrerkalender.Tables("Grundeinstellungen").Select("Benutzer='" & benutzer.Replace("'", "''") & "'").Length > 0
                NeuerBenutzerEintragen(DirectCast(dialog, Lanroto.frmNeuerBenutzer), If(vorhanden, Nothing, benutzer), kennwort)
                Return True
            End Function
        Dim texte As List(Of String) = Dialoge(DialogResult.OK, Sub() anmeldung.Show(), ersterBenutzer)
        anmeldung.txtBenutzer.Text = benutzer
        anmeldung.txtPasswort.Text = kennwort
        ' The day overview is closed with OK and then disposed, as its window is no longer needed.
        Dim tagesInfo As Form = Nothing
        texte.AddRange(Dialoge(DialogResult.OK, Sub() anmeldung.cmdOK.PerformClick(),
                               Function(dialog)
                                   If TypeOf dialog Is Lanroto.frmTagesInfo Then tagesInfo = dialog
                                   Return False
                               End Function))
        If tagesInfo IsNot Nothing Then tagesInfo.Dispose()
        If meldungen IsNot Nothing Then meldungen.AddRange(texte)
        Dim haupt As Lanroto.frmJahresplan = Application.OpenForms.OfType(Of Lanroto.frmJahresplan)().Except(vorher).LastOrDefault()
        If Not anmeldung.IsDisposed Then anmeldung.Dispose()
        Return haupt
    End Function

    ''' <summary>Raises a control's event as the user's key, click, mouse button or leaving does
    ''' (the control's protected On... method for those event arguments).</summary>
    Public Sub Ereignis(ByVal ctl As Control, ByVal methode As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(methode, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>The user's mouse button pressed on the middle of a grid cell, scrolled into view first.</summary>
    Public Sub Maus(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal taste As MouseButtons, ByVal zeile As Integer, ByVal spalte As Integer)
        Dim intern As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        grid.GetType().GetMethod("ShowCell", intern).Invoke(grid, {zeile, spalte})
        Dim zelle As Drawing.Rectangle = CType(grid.GetType().GetMethod("CellBounds", intern).Invoke(grid, {zeile, spalte}), Drawing.Rectangle)
        Ereignis(grid, "OnMouseDown", New MouseEventArgs(taste, 1, zelle.X + zelle.Width \ 2, zelle.Y + zelle.Height \ 2, 0))
    End Sub

    ''' <summary>The text typed into the cell's editor, then Enter.</summary>
    Public Sub Eingeben(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal spalte As Integer, ByVal text As String)
        grid.Select(zeile, spalte)
        grid.StartEditing(zeile, spalte)
        Dim editor As TextBox = grid.Controls.OfType(Of TextBox)().Single()
        editor.Text = text
        Ereignis(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>As the user pages the year plan to the school year that begins in jahr (cboJahr).</summary>
    Public Sub Schuljahr(ByVal haupt As Lanroto.frmJahresplan, ByVal jahr As Integer)
        haupt.cboJahr.Items.Add(jahr)
        haupt.cboJahr.SelectedIndex = haupt.cboJahr.Items.Count - 1
    End Sub

    ''' <summary>A fresh install, signed in as the example user Beispiel/beispiel.</summary>
    Public Function Beispiel() As Lanroto.frmJahresplan
        Neu()
        Return Anmelden("Beispiel", "beispiel")
    End Function

    ''' <summary>A fresh install, signed in as the new user Lehrer/lehrer that the new-user form
    ''' created (empty data).</summary>
    Public Function NeuerBenutzer() As Lanroto.frmJahresplan
        Neu()
        Return Anmelden("Lehrer", "lehrer")
    End Function

End Module
