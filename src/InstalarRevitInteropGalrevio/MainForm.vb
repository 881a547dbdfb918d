Public Class MainForm

    ''' <summary>
    ''' This is both the registry value name and the version shown to the user.
    ''' </summary>
    Dim GalrevioVersion As String = "11.3.0"

    ''' <summary>
    ''' Returns the value named GalrevioVersion from the WOW6432Node key first and the plain key
    ''' second. Returns "" when neither key holds a non-empty value.
    ''' </summary>
    Function GetGalrevioPath() As String
        Dim subKey_x64 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\GalreVio\InstalledVersions"
        Dim subKey_x86 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions"

        Dim path As String = ""

        If My.Computer.Registry.GetValue(subKey_x64, GalrevioVersion, Nothing) IsNot Nothing Then
            If My.Computer.Registry.GetValue(subKey_x64, GalrevioVersion, Nothing) <> "" Then
                path = CStr(My.Computer.Registry.GetValue(subKey_x64, GalrevioVersion, Nothing))
            End If
        End If

        ' The second key is read only when the first gave nothing.
        If path = "" Then
            If My.Computer.Registry.GetValue(subKey_x86, GalrevioVersion, Nothing) IsNot Nothing Then
                If My.Computer.Registry.GetValue(subKey_x86, GalrevioVersion, Nothing) <> "" Then
                    path = CStr(My.Computer.Registry.GetValue(subKey_x86, GalrevioVersion, Nothing))
                End If
            End If
        End If

        Return path
    End Function

    Dim plgPath1 As String = ""
    Dim plgPath2 As String = "\Galrevio.plg\ADSK\Revit_Interop_Galrevio.dll"
    Function CreateAddIns(ByVal plgPath As String) As Boolean
        Dim addInFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Autodesk\Revit\Addins\"
        Dim notError As Boolean = False

        Dim PLGPATH_VALUE As String = plgPath
        Dim CLIENTID_VALUE As String = "5A0846D9-CBB3-4674-9ED9-894EEA0DFC72"
        Dim FULLCLASSNAME_VALUE As String = "Revit.Interop.Galrevio.RvtCmd_RcDataFromShcCima"
        Dim TEXT_VALUE As String = "Galrevio"
        Dim DESCRIPTION_VALUE As String = "Complemento que permite exportar hacia Revit los elementos diseñados en Galrevio"
        Dim VISIBILITYMODE_VALUE As String = "AlwaysVisible"
        Dim VENDORID_VALUE As String = "Galrevio"
        Dim VENDORDESCRIPTION_VALUE As String = "Galrevio, autor1@example.com; autor2@example.com"

        ' Writes one manifest in each of the five year folders, 2016 to 2020, overwriting any
        ' existing one. A failure in one year does not stop the rest, but it makes the result
        ' False.
        For i = 2016 To 2020
            Try
                IO.Directory.CreateDirectory(addInFolder & i.ToString)

                Dim path As String = addInFolder & i.ToString & "\Galrevio.addin"
                ' Written in UTF-8, the encoding that the header declares.
                Dim AddInStreamWriter As New IO.StreamWriter(path, False, New System.Text.UTF8Encoding(False))

                AddInStreamWriter.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
                AddInStreamWriter.WriteLine("<RevitAddIns> ")
                AddInStreamWriter.WriteLine("  <AddIn Type=""Command"">")
                ' The values go into the XML unescaped, so none may contain < or &.
                AddInStreamWriter.WriteLine("    <Assembly>" & PLGPATH_VALUE & "</Assembly>")
                AddInStreamWriter.WriteLine("    <ClientId>" & CLIENTID_VALUE & "</ClientId>")
                AddInStreamWriter.WriteLine("    <FullClassName>" & FULLCLASSNAME_VALUE & "</FullClassName>")
                AddInStreamWriter.WriteLine("    <Text>" & TEXT_VALUE & "</Text>")
                AddInStreamWriter.WriteLine("    <Description>" & DESCRIPTION_VALUE & "</Description>")
                AddInStreamWriter.WriteLine("    <VisibilityMode>" & VISIBILITYMODE_VALUE & "</VisibilityMode>")
                AddInStreamWriter.WriteLine("    <VendorId>" & VENDORID_VALUE & "</VendorId>")
                AddInStreamWriter.WriteLine("    <VendorDescription>" & VENDORDESCRIPTION_VALUE & "</VendorDescription>")
                AddInStreamWriter.WriteLine("  </AddIn>")
                AddInStreamWriter.WriteLine("</RevitAddIns>")
                AddInStreamWriter.Close()
            Catch ex As Exception
                notError = True
            End Try
        Next

        Return Not notError
    End Function

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ComadLineArg As String = ""
        Dim galrevioPath As String = ""
        Dim notError As Boolean = False

        Try
            ' Item(0) throws when there are no arguments, which means interactive mode. Any
            ' non-empty argument means silent mode.
            ComadLineArg = My.Application.CommandLineArgs.Item(0)
        Catch ex As Exception
            ComadLineArg = ""
        End Try

        ' The registry value must name an existing file, because its folder, not the value itself,
        ' is the base of the plug-in path. If the file is absent, plgPath1 keeps its previous
        ' value.
        If System.IO.File.Exists(GetGalrevioPath()) Then
            plgPath1 = System.IO.Path.GetDirectoryName(GetGalrevioPath())
        End If

        ' For example, a value of "C:\SC\Galrevio.exe" gives
        ' "C:\SC\Galrevio.plg\ADSK\Revit_Interop_Galrevio.dll".
        galrevioPath = plgPath1 & plgPath2

        If IO.File.Exists(galrevioPath) Then
            If CreateAddIns(galrevioPath) Then
                If ComadLineArg = "" Then
                    TextBox1.Text = "Plugins instalado con exito en el equipo"
                Else
                    Me.Close()
                End If
            Else
                If ComadLineArg = "" Then
                    TextBox1.Text = "Ocurrió un error al instalar el plugins"
                Else
                    Me.Close()
                End If
            End If
        Else
            If ComadLineArg = "" Then
                TextBox1.Text = "La versión " & GalrevioVersion & " de Galrevio no está instalada en el equipo"
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
