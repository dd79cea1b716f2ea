Namespace My

    Partial Friend Class MyApplication

        ' The library is present when Jg_lanroto returns its title; otherwise the program does not start.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If ClassLibraryLehrerNotenKalender.ClassLANROTO.Jg_lanroto() <> "LehrerNotenKalender Programmbibliotek" Then
                e.Cancel = True
            End If
        End Sub

    End Class

End Namespace
