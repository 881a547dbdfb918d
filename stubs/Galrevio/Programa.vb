' SUSTITUTO DE GALREVIO: no es Galrevio. Hace sólo lo que Galrevio hace con estas partes:
'   Galrevio install            registra la versión 11.3.0 y la carpeta de plantillas de Revit;
'   Galrevio send <fichero>     entrega al complemento de Revit los valores name=value del fichero;
'   Galrevio <fichero>          recibe el fichero del plug-in de ETABS (lo imprime y lo anota);
'   Galrevio [OpenMod:<código>] anota la petición de abrir Galrevio o uno de sus módulos.

Public Module Programa

    ReadOnly Registro As String = Path.Combine(Path.GetTempPath(), "Galrevio.log")

    Public Function Main(ByVal Args() As String) As Integer
        Dim propio As String = Reflection.Assembly.GetEntryAssembly().Location
        If Args.Length = 1 AndAlso Args(0) = "install" Then
            Dim plantillas As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(propio), "..", "..", "..", "Revit", "RevitCommands")) & Path.DirectorySeparatorChar
            Using clave As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\GalreVio\InstalledVersions")
                clave.SetValue("11.3.0", propio)
                clave.SetValue("RevitCommands", plantillas)
            End Using
            Console.WriteLine("Galrevio 11.3.0 registrado: " & propio)
            Console.WriteLine("Plantillas de Revit: " & plantillas)
        ElseIf Args.Length = 2 AndAlso Args(0) = "send" Then
            Using clave As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\GalreVio\RevitCommands")
                For Each linea In File.ReadAllLines(Args(1))
                    Dim i As Integer = linea.IndexOf("="c)
                    If i > 0 Then clave.SetValue(linea.Substring(0, i).Trim(), linea.Substring(i + 1).Trim())
                Next
                clave.SetValue("Action", "Sent")
            End Using
            Console.WriteLine("Enviado al complemento de Revit: " & Args(1))
        ElseIf Args.Length >= 1 AndAlso File.Exists(Args(0)) Then
            Dim lineas = File.ReadAllLines(Args(0))
            lineas.ToList().ForEach(AddressOf Console.WriteLine)
            File.AppendAllLines(Registro, {"Recibido " & Args(0)}.Concat(lineas))
        Else
            File.AppendAllLines(Registro, {"Abrir Galrevio " & String.Join(" ", Args)})
            Console.WriteLine("Abrir Galrevio " & String.Join(" ", Args))
        End If
        Return 0
    End Function
End Module
