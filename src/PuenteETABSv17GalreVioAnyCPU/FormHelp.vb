''' <summary>
''' Ayuda del plug-in: explica en pocas líneas cómo se usa.
''' </summary>
Public Class FormHelp

    Private Sub btCerrar_Click(sender As Object, e As EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub
End Class
