''' <summary>
''' Registers a Revit add-in for one installed Galrevio version. When the form loads, it reads that
''' version's install path from the registry and takes the folder of that path. It appends a fixed
''' relative path to that folder to locate the plug-in DLL. If the DLL exists, it writes an add-in
''' manifest into each Revit year folder under the common application data folder. The fields
''' GalrevioVersion, galrevioFolder and plgRelativePath carry state between these steps. With no
''' command-line argument the outcome is shown in edInfo; with any argument the form closes instead.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Serves both as the registry value name that is looked up and as the version named in the
    ''' not-installed message, so changing it retargets which install is found.
    ''' </summary>
    Dim GalrevioVersion As String = "11.3.0"

    ''' <summary>
    ''' Returns the value named GalrevioVersion from the WOW6432Node key first and the plain key
    ''' second. Returns "" when neither key holds a non-empty value.
    ''' </summary>
    Function GetGalrevioPath() As String
        Dim subKey_x86 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\GalreVio\InstalledVersions"
        Dim subKey_x64 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions"

        Dim path As String = ""

        ' GetValue returns Nothing when the key or value is absent, so that test comes before the
        ' empty-string comparison; each branch reads the registry again rather than reusing the
        ' first result.
        If My.Computer.Registry.GetValue(subKey_x86, GalrevioVersion, Nothing) IsNot Nothing Then
            If My.Computer.Registry.GetValue(subKey_x86, GalrevioVersion, Nothing) <> "" Then
                path = My.Computer.Registry.GetValue(subKey_x86, GalrevioVersion, Nothing)
            End If
        End If

        If path = "" Then
            If My.Computer.Registry.GetValue(subKey_x64, GalrevioVersion, Nothing) IsNot Nothing Then
                If My.Computer.Registry.GetValue(subKey_x64, GalrevioVersion, Nothing) <> "" Then
                    path = My.Computer.Registry.GetValue(subKey_x64, GalrevioVersion, Nothing)
                End If
            End If
        End If

        Return path
    End Function

    Dim galrevioFolder As String = ""
    Dim plgRelativePath As String = "\Galrevio.plg\ADSK\Revit_Interop_Galrevio.dll"
    ''' <summary>
    ''' Returns True only if every year's manifest was written; returns False if any year failed,
    ''' though the other years may still have been written.
    ''' </summary>
    Function CreateAddIns(ByVal plgPath As String) As Boolean
        Dim addInFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Autodesk\Revit\Addins\"
        Dim hasError As Boolean = False

        Dim CLIENTID_VALUE As String = "5A0846D9-CBB3-4674-9ED9-894EEA0DFC72"
        Dim FULLCLASSNAME_VALUE As String = "Revit.Interop.Galrevio.RvtCmd_RcDataFromShcCima"
        Dim TEXT_VALUE As String = "Galrevio"
        Dim DESCRIPTION_VALUE As String = "Complemento que permite exportar hacia Revit los elementos diseñados en Galrevio"
        Dim VISIBILITYMODE_VALUE As String = "AlwaysVisible"
        Dim VENDORID_VALUE As String = "Galrevio"
        Dim VENDORDESCRIPTION_VALUE As String = "Galrevio, autor1@example.com; autor2@example.com"

        ' Runs five times, 2016 through 2020; for example, 2018 gives the folder
        ' "...\Autodesk\Revit\Addins\2018" and the file "...\Addins\2018\Galrevio.addin".
        For i = 2016 To 2020
            Try
                ' CreateDirectory does nothing if the folder already exists, so repeated installs
                ' reuse it.
                IO.Directory.CreateDirectory(addInFolder & i.ToString)

                ' The False argument below overwrites any previous manifest instead of appending
                ' to it.
                Dim path As String = addInFolder & i.ToString & "\Galrevio.addin"
                ' Written in UTF-8, the encoding that the header declares.
                Dim AddInStreamWriter As New IO.StreamWriter(path, False, New System.Text.UTF8Encoding(False))

                AddInStreamWriter.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
                AddInStreamWriter.WriteLine("<RevitAddIns> ")
                AddInStreamWriter.WriteLine("  <AddIn Type=""Command"">")
                ' The path is inserted verbatim, with no XML escaping.
                AddInStreamWriter.WriteLine("    <Assembly>" & plgPath & "</Assembly>")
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
                ' A failure for one year is recorded and the loop moves on, so the remaining years
                ' are still attempted.
                hasError = True
            End Try
        Next

        Return Not hasError
    End Function

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim CommandLineArg As String = ""
        Dim plgPath As String = ""

        Try
            ' Item(0) throws when no argument was passed; the catch turns that into "", which
            ' selects the interactive mode below.
            CommandLineArg = My.Application.CommandLineArgs.Item(0)
        Catch ex As Exception
            CommandLineArg = ""
        End Try

        ' The registry value must name an existing file, because its folder, not the value itself,
        ' is the base of the plug-in path. If the file is absent, galrevioFolder keeps its previous
        ' value.
        If System.IO.File.Exists(GetGalrevioPath()) Then
            galrevioFolder = System.IO.Path.GetDirectoryName(GetGalrevioPath())
        End If

        ' For example, a value of "C:\SC\Galrevio.exe" gives
        ' "C:\SC\Galrevio.plg\ADSK\Revit_Interop_Galrevio.dll".
        plgPath = galrevioFolder & plgRelativePath

        ' Three outcomes are possible: plug-in missing, manifests failed, or success; each either
        ' shows a message or closes, depending on the argument.
        If IO.File.Exists(plgPath) Then
            If CreateAddIns(plgPath) Then
                If CommandLineArg = "" Then
                    edInfo.Text = "Plugins instalado con exito en el equipo"
                Else
                    Me.Close()
                End If
            Else
                If CommandLineArg = "" Then
                    edInfo.Text = "Ocurrió un error al instalar el plugins"
                Else
                    Me.Close()
                End If
            End If
        Else
            If CommandLineArg = "" Then
                edInfo.Text = "La versión " & GalrevioVersion & " de Galrevio no está instalada en el equipo"
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The only action left to the user after the message is shown is to close the form.
    ''' </summary>
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
