
' The start compares the library's title before the splash screen opens.
Public Class StartTests

    <Fact>
    Public Sub StartFindsTheLibrary()
        Dim app As Type = GetType(Lanroto.frmSplashScreen).Assembly.GetType("Lanroto.My.MyApplication")
        Dim startup As MethodInfo = app.GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim e As New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))
        ' Makes an instance through the non-public constructor and invokes the private Startup
        ' handler with no sender and no arguments; the test passes while Cancel stays False.
        startup.Invoke(Activator.CreateInstance(app, True), New Object() {Nothing, e})
        Assert.False(e.Cancel)
    End Sub

End Class
