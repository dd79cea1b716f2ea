' Job 3 and 4: sign-in.
Public Class AnmeldungTests

    <Fact>
    Public Sub BeispielMeldetSichAn()
        Umgebung.Neu()
        Dim haupt As Lanroto.frmJahresplan = Umgebung.Anmelden("Beispiel", "beispiel")
        Assert.NotNull(haupt)
        haupt.Dispose()
    End Sub

End Class
