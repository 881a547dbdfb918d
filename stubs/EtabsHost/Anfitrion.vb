' SUSTITUTO DE ETABS: no es ETABS. Hace lo que ETABS hace al lanzar el plug-in: crea el programa,
' lo arranca, abre el modelo dado y llama a cPlugin.Main; Finish termina el proceso con su código.

Public Module Anfitrion

    Private Class Retorno
        Implements cPluginCallback

        Public Codigo As Integer = -1

        Public Sub Finish(ByVal iVal As Integer) Implements cPluginCallback.Finish
            Codigo = iVal
            Application.ExitThread()
        End Sub
    End Class

    Public Function Main(ByVal Args() As String) As Integer
        If Args.Length < 1 Then
            Console.Error.WriteLine("Uso: EtabsHost <fichero del modelo>")
            Return 2
        End If
        Dim programa As cOAPI = New Helper().CreateObjectProgID("CSI.ETABS.API.ETABSObject")
        programa.ApplicationStart()
        If programa.SapModel.File.OpenFile(Args(0)) <> 0 Then
            Console.Error.WriteLine("No se pudo abrir el modelo " & Args(0))
            Return 1
        End If
        Dim retorno As New Retorno
        Dim plugin As New Puente_ETABSv17_GalreVio_AnyCPU.cPlugin
        plugin.Main(programa.SapModel, retorno)
        If retorno.Codigo = -1 Then Application.Run()
        Console.WriteLine("Finish(" & retorno.Codigo & ")")
        Return retorno.Codigo
    End Function
End Module
