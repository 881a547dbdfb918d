''' <summary>
''' Pantalla de presentación que se muestra mientras el plug-in conecta con GalreVio. Se cierra sola
''' al cabo de un momento.
''' </summary>
Public Class FormSplash

    Private Sub tmCerrar_Tick(sender As Object, e As EventArgs) Handles tmCerrar.Tick
        tmCerrar.Stop()
        Me.Close()
    End Sub
End Class
