
''' <summary>
''' Checks that the installer form writes add-in manifests only when version 11.3.0 is registered.
''' The constructor builds a fake install tree under a temp folder, then saves and deletes the
''' existing manifest for each year from 2016 to 2020, queuing an action to put each one back. Each
''' test sets the registry value through FijarValor and queues the action it returns. It then shows
''' MainForm, which is expected to have done its work and filled edInfo by the time Show returns.
''' Dispose runs the queued actions newest first and deletes the temp folder.
''' </summary>
Public Class InstaladorTests
    Implements IDisposable

    Const Clave As String = "HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions"
    ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "InstaladorTests")
    ReadOnly Addins As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Autodesk", "Revit", "Addins")
    ''' <summary>
    ''' Dispose reverses this list, so a registry value set by a test is undone before the manifests
    ''' from the constructor are restored.
    ''' </summary>
    ReadOnly Restaurar As New List(Of Action)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Carpeta, "Galrevio.plg", "ADSK"))
        File.WriteAllText(Path.Combine(Carpeta, "Galrevio.exe"), "")
        File.WriteAllText(Path.Combine(Carpeta, "Galrevio.plg", "ADSK", "Revit_Interop_Galrevio.dll"), "")
        For anio = 2016 To 2020
            Dim manifiesto As String = Path.Combine(Addins, anio.ToString, "Galrevio.addin")
            ' Nothing marks a manifest that did not exist, so restoring deletes it rather than
            ' writing an empty file.
            Dim anterior As String = If(File.Exists(manifiesto), File.ReadAllText(manifiesto), Nothing)
            File.Delete(manifiesto)
            ' Both locals are declared inside the loop body, so each lambda captures its own
            ' year's path and content.
            Restaurar.Add(Sub() If anterior Is Nothing Then File.Delete(manifiesto) Else File.WriteAllText(manifiesto, anterior))
        Next
        FijarArgumentos(GetType(Instalar_Revit_Interop_Galrevio.MainForm).Assembly)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Restaurar.Reverse()
        Restaurar.ForEach(Sub(r) r())
        Directory.Delete(Carpeta, True)
    End Sub

    ''' <summary>
    ''' The Using block disposes the form only after its text has been read.
    ''' </summary>
    Private Function Cargar() As String
        Using f As New Instalar_Revit_Interop_Galrevio.MainForm
            f.Show()
            Return f.edInfo.Text
        End Using
    End Function

    <Fact>
    Public Sub InstalaLosManifiestosDeRevit2016a2020()
        Restaurar.Add(FijarValor(Clave, "11.3.0", Path.Combine(Carpeta, "Galrevio.exe")))

        Assert.Equal("Plugins instalado con exito en el equipo", Cargar())
        For anio = 2016 To 2020
            Dim manifiesto As String = File.ReadAllText(Path.Combine(Addins, anio.ToString, "Galrevio.addin"))
            ' The registered exe sits in Carpeta, and the expected assembly path is the plugin DLL
            ' under Galrevio.plg\ADSK beside it.
            Assert.Contains("<Assembly>" & Carpeta & "\Galrevio.plg\ADSK\Revit_Interop_Galrevio.dll</Assembly>", manifiesto)
            Assert.Contains("<FullClassName>Revit.Interop.Galrevio.RvtCmd_RcDataFromShcCima</FullClassName>", manifiesto)
        Next
    End Sub

    <Fact>
    Public Sub SinGalrevio1130NoInstalaNada()
        ' A Nothing value stands for a missing install, and the form's message names the version
        ' it looked for.
        Restaurar.Add(FijarValor(Clave, "11.3.0", Nothing))

        Assert.Equal("La versión 11.3.0 de Galrevio no está instalada en el equipo", Cargar())
        Assert.False(File.Exists(Path.Combine(Addins, "2020", "Galrevio.addin")))
    End Sub

    <Fact>
    Public Sub ConArgumentoSeCierraAlInstalar()
        Restaurar.Add(FijarValor(Clave, "11.3.0", Path.Combine(Carpeta, "Galrevio.exe")))
        ' With the extra argument the form must end closed or hidden with an empty edInfo, yet
        ' still write the manifests.
        FijarArgumentos(GetType(Instalar_Revit_Interop_Galrevio.MainForm).Assembly, "silent")

        Using f As New Instalar_Revit_Interop_Galrevio.MainForm
            f.Show()
            Assert.True(f.IsDisposed OrElse Not f.Visible)
            Assert.Equal("", f.edInfo.Text)
        End Using
        Assert.True(File.Exists(Path.Combine(Addins, "2016", "Galrevio.addin")))
    End Sub

End Class
