' Provides shared helpers for showing a data-receipt dialog, copying a processed file to a
' destination, and finding a command path in the registry. CopyFile first tries the destination
' name and, if the copy throws, hands off to RenameAndCopyFile, which retries under a
' tick-prefixed name. Paths are joined by plain concatenation, so folder arguments need a trailing
' separator.
Imports System.IO
Imports System.IO.MemoryStream
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class pFunctions
    Public Shared Function ExecuteMForm() As Boolean
        Dim frm As New frmRcvdData

        GalreVioMod.WorkMod.sMod = Nothing
        GalreVioMod.WorkMod.tMod = Nothing
        ' Only an OK result returns True; any other result returns False, and the form is closed
        ' and disposed either way.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frm.Close()
            frm.Dispose()
            Return True
        Else
            frm.Close()
            frm.Dispose()
            Return False
        End If
    End Function
    Public Shared Function CopyFile(FileName As String, sourcePath As String, outFileName As String, outFileExtension As String, DestinationPath As String) As String
        'Copy Files from processing folder return the destination path
        Try
            ' The target name is the base name of outFileName plus outFileExtension: outFileName
            ' "report.txt" with ".pdf" copies to DestinationPath & "report.pdf", overwriting any
            ' existing file.
            My.Computer.FileSystem.CopyFile(sourcePath & FileName, DestinationPath + Path.GetFileNameWithoutExtension(outFileName) & outFileExtension, True)
        Catch ex As Exception
            ' Any copy failure retries under a new name, so the caller gets that path or an empty
            ' string.
            Return pFunctions.RenameAndCopyFile(FileName, sourcePath, outFileName, outFileExtension, DestinationPath)
        End Try
        Return DestinationPath + Path.GetFileNameWithoutExtension(outFileName) & outFileExtension
    End Function
    Public Shared Function RenameAndCopyFile(FileName As String, sourcePath As String, outFileName As String, outFileExtension As String, DestinationPath As String) As String
        ' Prefixing the current tick count gives a name that differs from the one that failed,
        ' e.g. "638000000000000000report.pdf".
        Dim renameFileName = DateTime.Now.Ticks.ToString + Path.GetFileNameWithoutExtension(outFileName) & outFileExtension
        Try
            My.Computer.FileSystem.CopyFile(sourcePath & FileName, DestinationPath & renameFileName, True)
        Catch ex As Exception
            'this will be caused if the destination folder cant be accessed
            Return ""
        End Try
        Return DestinationPath & renameFileName
    End Function
    Public Shared Function GetRvtCommandPath() As String
        Dim x86RevitCommandPathKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\GalreVio\InstalledVersions"
        Dim x64RevitCommandPathKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions"
        Dim RevitCommandPath As String = ""

        '1) 32 bit first (Win 7 64 and Win 7 32)
        If My.Computer.Registry.GetValue(x86RevitCommandPathKey, "RevitCommands", Nothing) IsNot Nothing Then
            ' The WOW6432Node key is checked first; a missing or empty value there falls through
            ' to the second key.
            If My.Computer.Registry.GetValue(x86RevitCommandPathKey, "RevitCommands", Nothing) <> "" Then
                RevitCommandPath = My.Computer.Registry.GetValue(x86RevitCommandPathKey, "RevitCommands", Nothing)
            End If
        End If

        If RevitCommandPath = "" Then
            '2) check 64 bit version (32 and 64 bit Revit)
            If My.Computer.Registry.GetValue(x64RevitCommandPathKey, "RevitCommands", Nothing) IsNot Nothing Then
                If My.Computer.Registry.GetValue(x64RevitCommandPathKey, "RevitCommands", Nothing) <> "" Then
                    RevitCommandPath = My.Computer.Registry.GetValue(x64RevitCommandPathKey, "RevitCommands", Nothing)
                End If
            End If
        End If
        ' An empty result means neither key held a non-empty value.
        Return RevitCommandPath
    End Function

End Class
