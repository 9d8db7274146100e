Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The net's radius in pixels: Diagrama's size follows from it.
            Geral.R = 200
            ' The ten recent-file slots that AdicionarRecente copies through.
            ReDim Geral.Recentes(9)
            verificar_idiomas()
            AbrirConfigs()
        End Sub

    End Class
End Namespace
