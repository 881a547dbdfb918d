' SUSTITUTO DE REVIT: no es Revit. Hace lo que Revit hace con un comando externo: lee el
' manifiesto Galrevio.addin del año dado, carga su ensamblado, crea su clase, llama a Execute e
' imprime el resultado y el contenido del documento activo.

Public Module Anfitrion

    Public Function Main(ByVal Args() As String) As Integer
        Dim anio As String = If(Args.Length > 0, Args(0), "2020")
        Dim manifiesto As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Autodesk", "Revit", "Addins", anio, "Galrevio.addin")
        If Not File.Exists(manifiesto) Then
            Console.Error.WriteLine("No hay complemento instalado para Revit " & anio & ": " & manifiesto)
            Return 2
        End If
        Dim addin As XElement = XDocument.Load(manifiesto).Root.Element("AddIn")
        Dim ensamblado As Assembly = Assembly.LoadFrom(addin.Element("Assembly").Value.Trim().Replace("\", "/"))
        Dim comando = CType(ensamblado.CreateInstance(addin.Element("FullClassName").Value.Trim()), IExternalCommand)

        Dim aplicacion As New UIApplication
        Dim mensaje As String = ""
        Dim resultado As Result = comando.Execute(New ExternalCommandData(aplicacion), mensaje, New Autodesk.Revit.DB.ElementSet)
        Console.WriteLine("Result: " & resultado.ToString)
        If aplicacion.ActiveUIDocument IsNot Nothing Then
            Console.WriteLine("Documento activo: " & aplicacion.ActiveUIDocument.Document.PathName)
            Console.WriteLine(aplicacion.ActiveUIDocument.Document.ToString)
        End If
        Return 0
    End Function
End Module
