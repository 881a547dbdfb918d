' Builds a Revit project from a bundled template, choosing the builder by the code in
' GalreVioMod.WorkMod.sMod. Each Create method checks that the template exists, copies it into a
' new temporary folder, and opens and activates the copy. It then opens the named family from the
' copy for editing, writes sizes from the matching GalreVioMod record into family parameters
' inside a transaction, and loads the family back through FamilyOption. The beam builders then set
' the length of the structural framing in the active view, and the column builder moves the level
' named "Nivel 2". Every length goes through FactorDeConversion before Revit receives it, and that
' field is the only state the methods share apart from the GalreVioMod data they read.
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.DB
Imports System.IO
Imports Autodesk.Revit.Attributes

''' <summary>
''' Manual mode means Revit opens no transaction around Execute, so each Create method must start
''' and commit its own transactions, on the family document and on the project copy, before any
''' model change is accepted.
''' </summary>
<Transaction(TransactionMode.Manual)>
Public Class RvtCmd_RcDataFromShcCima
    Implements IExternalCommand

    ''' <summary>
    ''' Revit stores lengths internally in feet, and 304.8 is the number of millimetres in one foot,
    ''' so dividing by it turns the millimetre values in GalreVioMod into feet; for example 1500 /
    ''' 304.8 ≈ 4.921, which Revit then shows as 1500 mm.
    ''' </summary>
    Private FactorDeConversion As Double = 304.8

    ''' <summary>
    ''' Returns Cancelled when the form step reports False or when sMod matches none of the codes
    ''' below; otherwise it returns Succeeded once the chosen builder returns, even if that builder
    ''' stopped early after a message box. Exceptions raised outside the beam and column Try blocks
    ''' are not caught here and reach Revit.
    ''' </summary>
    Public Function Execute(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByRef message As String, ByVal elements As Autodesk.Revit.DB.ElementSet) As Autodesk.Revit.UI.Result Implements Autodesk.Revit.UI.IExternalCommand.Execute


        ' This check comes first, so a False result returns before any template is checked, copied
        ' or opened by this class.
        If pFunctions.ExecuteMForm() = False Then
            Execute = Result.Cancelled
            Exit Function
        End If

        ' Each recognised code calls exactly one builder and passes the same four values: the
        ' command data, the folder from GetRvtCommandPath, and the model name and extension from
        ' WorkMod.
        If GalreVioMod.WorkMod.sMod = "MPIL" Then
            CreateMPilProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        ElseIf GalreVioMod.WorkMod.sMod = "CIMA" Then
            CreateCimaProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        ElseIf GalreVioMod.WorkMod.sMod = "CIMC" Then
            CreateCimcProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        ElseIf GalreVioMod.WorkMod.sMod = "MURC" Then
            ' MURC is the only code that chooses between two builders: MVoladizo True calls
            ' CreateMConVolProy and False calls CreateMConGraProy, and both read their sizes and
            ' family name from the same murc record.
            If GalreVioMod.murc.MVoladizo = True Then
                CreateMConVolProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
            Else
                CreateMConGraProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
            End If
        ElseIf GalreVioMod.WorkMod.sMod = "DEFO" Then
            CreateBeamDefoProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)

        ElseIf GalreVioMod.WorkMod.sMod = "FLEX" Then
            CreateBeamFlexProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        ElseIf GalreVioMod.WorkMod.sMod = "CORT" Then
            CreateBeamCortProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        ElseIf GalreVioMod.WorkMod.sMod = "FISU" Then
            CreateBeamFisuProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        ElseIf GalreVioMod.WorkMod.sMod = "FCOM" Then
            CreateColumnProy(commandData, pFunctions.GetRvtCommandPath, GalreVioMod.WorkMod.ModelName, GalreVioMod.WorkMod.ModelDocExt)
        Else
            ' An empty or unknown sMod ends here, before any file is touched, and Revit receives
            ' Cancelled.
            Execute = Result.Cancelled
            Exit Function
        End If

        ' This line is reached only after a recognised branch has run. No builder reports failure
        ' back to Execute; their problems show up only as message boxes.
        Execute = Result.Succeeded
    End Function

#Region "mpil"

    ''' <summary>
    ''' Creates the MPIL project by sizing the mpil family in a copy of the template and loading it
    ''' back into that copy. The three path parts are joined exactly as given, so ModelDocPath must
    ''' already end with a path separator for sModelPath to name a real file.
    ''' </summary>
    Public Sub CreateMPilProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)
        '' Verificar si el archivo fuente existe

        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        ' Only the template's existence is checked. It is never opened; every later step works on
        ' the copy that CopyFile returns.
        If Not File.Exists(sModelPath) Then
            ' After the message the method returns before any temporary folder or copy is made, so
            ' nothing is left open.
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''Crear folder temporal
        ' Ticks give each run its own temporary folder, so an earlier copy is not picked up by a
        ' later import.
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' For MPIL the copy is named after the same mpil.FamilyName that is searched for below,
        ' whereas the foundation and wall builders give the copy a fixed literal name.
        Dim FileName As String = GalreVioMod.mpil.FamilyName

        ' Arguments are the template name with extension, its folder, the name and extension for
        ' the copy, and the destination folder. The returned path is opened next, and an empty
        ' string is the only failure signal checked here.
        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        ' Failure is detected by the empty return alone, and the method stops before
        ' OpenAndActivateDocument, so no document is opened on this path.
        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document

        '' Buscar una familia del archivo
        Dim familyCollector As New FilteredElementCollector(doc_cp)
        ' OfClass narrows the collector in place, so its return value need not be kept. Iteration
        ' then yields only Family elements, which is why the DirectCast below cannot fail.
        familyCollector.OfClass(GetType(Family))
        Dim searchFamily As String = GalreVioMod.mpil.FamilyName
        Dim familyDoc As Document = Nothing
        ' The first family whose Name equals searchFamily is taken and the loop stops. EditFamily
        ' opens it as a separate family document and needs no transaction open on doc_cp, which
        ' holds here because none has been started.
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        ' When no family matches, the copied project is already open and active, and it stays open
        ' without edits after the message.
        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ' Parameters are looked up by exact name, accents included, so the family must define all
        ' three; a missing name gives Nothing, and the matching Set below then fails with an
        ' exception that Execute does not catch.
        Dim ParamD As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Diámetro")
        Dim ParamBT As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud de enterramiento")
        Dim ParamST As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud sobre terreno")

        ' FamilyManager.Set changes the family document, so it has to run between Start and Commit
        ' of a transaction on familyDoc, not on doc_cp. The values go to the family's current
        ' type.
        Dim tx As New Transaction(familyDoc, "ChangeParameters")
        tx.Start()
        ' Each millimetre value becomes feet; for example LongitudBT of 12000 becomes 12000 /
        ' 304.8 ≈ 39.37.
        familyDoc.FamilyManager.Set(ParamBT, GalreVioMod.mpil.LongitudBT / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamST, GalreVioMod.mpil.LongitudST / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamD, GalreVioMod.mpil.Diametro / FactorDeConversion)
        ' Committing makes the three new values part of the family document that LoadFamily sends
        ' back to the project.
        tx.Commit()

        ''Cargar el proyecto 
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        ' Close(False) discards the family document without saving it to disk. It must come after
        ' LoadFamily, or the edits would be lost before they reached doc_cp, which stays open and
        ' active for the user.
        familyDoc.Close(False)

    End Sub

#End Region

#Region "pila"

    ''' <summary>
    ''' Creates the CIMA project with the same copy, open, edit and reload sequence as
    ''' CreateMPilProy, writing seven size parameters from the cima record.
    ''' </summary>
    Public Sub CreateCimaProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        ' Only the template is checked here; the family's presence is checked later, after the
        ' copy has been opened.
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' This literal names only the copy on disk; the family is found through cima.FamilyName,
        ' so the two names are independent.
        Dim FileName As String = "Cimiento aislado"

        ' If CopyFile returns an empty string, the check below stops the method with the temporary
        ' folder path shown in the message.
        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document


        '' Buscar una familia del archivo
        Dim familyCollector As New FilteredElementCollector(doc_cp)
        ' As in the MPIL builder, the collector lists Family elements only, and the loop below
        ' stops at the first one whose Name matches.
        familyCollector.OfClass(GetType(Family))
        Dim searchFamily As String = GalreVioMod.cima.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        ' The copy stays open and active when the family is missing, because the document was
        ' opened before the search.
        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ' The seven names cover both sides of the plate and the pedestal, the plate depth, the
        ' foundation depth and the distance above ground. Each must exist in the family exactly as
        ' spelled, or its Set call below fails.
        Dim ParamLC As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado L del Plato")
        Dim ParamBC As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado B del Plato")
        Dim ParamLP As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado L del Pedestal")
        Dim ParamBP As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado B del Pedestal")

        Dim ParamPB As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto del Plato")
        Dim ParamBT As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Profundidad de Cimentación")
        Dim ParamST As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Distancia sobre terreno")

        ' All seven values are written in one transaction, so the family changes in a single
        ' commit before it is reloaded.
        Dim tx As New Transaction(familyDoc, "ChangeParameters")
        tx.Start()
        ' For example, LadoLC of 2000 is written as 2000 / 304.8 ≈ 6.562.
        familyDoc.FamilyManager.Set(ParamLC, GalreVioMod.cima.LadoLC / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBC, GalreVioMod.cima.LadoBC / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamLP, GalreVioMod.cima.LadoLP / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBP, GalreVioMod.cima.LadoBP / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamPB, GalreVioMod.cima.PeraltoB / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBT, GalreVioMod.cima.LongitudBT / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamST, GalreVioMod.cima.LongitudST / FactorDeConversion)
        tx.Commit()


        ''Cargar el proyecto 
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        ' The family document is closed unsaved only after LoadFamily has pushed the new sizes
        ' into doc_cp.
        familyDoc.Close(False)


    End Sub

#End Region

#Region "pila miembro común"

    ''' <summary>
    ''' Creates the CIMC project with the same sequence as CreateCimaProy, writing thirteen size
    ''' parameters from the cimc record, including separate L and B sides for pedestals P1 and P2.
    ''' </summary>
    Public Sub CreateCimcProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' Fixed file name for the copy; the family itself is found below through cimc.FamilyName.
        Dim FileName As String = "Cimiento combinado"

        ' The copy goes into a new folder under the temp path, built from the tick count just
        ' above.
        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document

        '' Buscar una familia del archivo
        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' The family name comes from the cimc record, so a template whose family has another name
        ' ends at the message below.
        Dim searchFamily As String = GalreVioMod.cimc.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ' Thirteen lookups, each by exact name. "L1", "L3", "B1" and "B3" are used exactly as the
        ' family names them, and each of the thirteen must exist for its Set call below to
        ' succeed.
        Dim ParamLC As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado L del Plato")
        Dim ParamBC As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado B del Plato")
        Dim ParamLP1 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado L del Pedestal P1")
        Dim ParamBP1 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado B del Pedestal P1")
        Dim ParamLP2 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado L del Pedestal P2")
        Dim ParamBP2 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Lado B del Pedestal P2")
        Dim ParamL1 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("L1")
        Dim ParamL3 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("L3")
        Dim ParamB1 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("B1")
        Dim ParamB3 As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("B3")
        Dim ParamPB As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto del Plato")
        Dim ParamBT As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Profundidad de Cimentación")
        Dim ParamST As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Distancia sobre terreno")

        ' All thirteen values are written inside one transaction on familyDoc. The order of the
        ' Set calls differs from the order of the lookups, but every value is committed together.
        Dim tx As New Transaction(familyDoc, "ChangeParameters")
        tx.Start()
        familyDoc.FamilyManager.Set(ParamLC, GalreVioMod.cimc.LadoLC / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBC, GalreVioMod.cimc.LadoBC / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamLP1, GalreVioMod.cimc.LadoLP1 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBP1, GalreVioMod.cimc.LadoBP1 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamLP2, GalreVioMod.cimc.LadoLP2 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBP2, GalreVioMod.cimc.LadoBP2 / FactorDeConversion)
        ' The L1 and L3 and the B1 and B3 values are converted the same way as the sides; for
        ' example 500 becomes 500 / 304.8 ≈ 1.640.
        familyDoc.FamilyManager.Set(ParamL1, GalreVioMod.cimc.L1 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamL3, GalreVioMod.cimc.L3 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamB1, GalreVioMod.cimc.B1 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamB3, GalreVioMod.cimc.B3 / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamBT, GalreVioMod.cimc.LongitudBT / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamST, GalreVioMod.cimc.LongitudST / FactorDeConversion)
        familyDoc.FamilyManager.Set(ParamPB, GalreVioMod.cimc.PeraltoB / FactorDeConversion)
        tx.Commit()

        ''Cargar el proyecto 
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        ' The family document is closed without saving after the reload; the copy with the updated
        ' family remains the active document.
        familyDoc.Close(False)


    End Sub

#End Region

#Region "muro de contencion en voladizo"

    ''' <summary>
    ''' Creates the MURC project when murc.MVoladizo is True. It always writes seven wall sizes and
    ''' writes three more tacón sizes only when murc.Tacon is True.
    ''' </summary>
    Public Sub CreateMConVolProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' Fixed literal name for the copy; this builder and CreateMConGraProy both look up the
        ' family through murc.FamilyName.
        Dim FileName As String = "Muro de Contención en Voladizo"

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document

        '' Buscar una familia del archivo
        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' Both wall builders search for the same murc.FamilyName, so the template given by WorkMod
        ' decides which wall family is actually found.
        Dim searchFamily As String = GalreVioMod.murc.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ' These seven names must exist in every template used here. The three tacón parameters
        ' start as Nothing and are looked up only when Tacon is set.
        Dim H As FamilyParameter = familyDoc.FamilyManager.Parameter("Altura del Muro")
        Dim AlTa As FamilyParameter = Nothing '' Altura del Tacón
        Dim EsBa As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de la Base")
        Dim EsTa As FamilyParameter = Nothing '' Espesor del Tacón
        Dim EsBP As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de Pantalla Inferior")
        Dim EsTP As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de Pantalla Superior")
        Dim Lbas As FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud de la Base")
        Dim Lpun As FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud de la Punta")
        Dim LTot As FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud del Muro")
        Dim PosiTa As FamilyParameter = Nothing '' Posición del Tacón

        ' The tacón lookups and the tacón writes below are guarded by the same flag, so a family
        ' without tacón parameters works as long as murc.Tacon is False; if the flag is True, all
        ' three names must exist.
        If GalreVioMod.murc.Tacon Then
            AlTa = familyDoc.FamilyManager.Parameter("Altura del Tacón")
            EsTa = familyDoc.FamilyManager.Parameter("Espesor del Tacón")
            PosiTa = familyDoc.FamilyManager.Parameter("Posición del Tacón")
        End If

        ' One transaction covers the seven base values and, when present, the three tacón values,
        ' so they are committed together.
        Dim tx As New Transaction(familyDoc, "ChangeParameters")
        tx.Start()

        ' For example, AltMuro of 3000 becomes 3000 / 304.8 ≈ 9.843 in feet.
        familyDoc.FamilyManager.Set(H, GalreVioMod.murc.AltMuro / FactorDeConversion)
        familyDoc.FamilyManager.Set(EsBa, GalreVioMod.murc.EspBase / FactorDeConversion)
        familyDoc.FamilyManager.Set(Lpun, GalreVioMod.murc.LongPunta / FactorDeConversion)
        familyDoc.FamilyManager.Set(Lbas, GalreVioMod.murc.LongBase / FactorDeConversion)
        familyDoc.FamilyManager.Set(EsBP, GalreVioMod.murc.EspBotPantalla / FactorDeConversion)
        familyDoc.FamilyManager.Set(EsTP, GalreVioMod.murc.EspTopPantalla / FactorDeConversion)
        familyDoc.FamilyManager.Set(LTot, GalreVioMod.murc.LongMuro / FactorDeConversion)
        ' This second Tacon check matches the lookup above, so Set never receives the Nothing that
        ' the tacón variables hold when the flag is False.
        If GalreVioMod.murc.Tacon Then
            familyDoc.FamilyManager.Set(AlTa, GalreVioMod.murc.AltTacon / FactorDeConversion)
            familyDoc.FamilyManager.Set(EsTa, GalreVioMod.murc.EspTacon / FactorDeConversion)
            familyDoc.FamilyManager.Set(PosiTa, GalreVioMod.murc.PosTacon / FactorDeConversion)

        End If

        tx.Commit()

        ''Cargar el proyecto 
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        ' The reload happens before the family document is closed, so the wall sizes reach the
        ' open copy.
        familyDoc.Close(False)


    End Sub

#End Region

#Region "muro de contencion de gravedad"

    ''' <summary>
    ''' Creates the MURC project when murc.MVoladizo is False. It writes the same seven wall sizes
    ''' and optional tacón sizes as CreateMConVolProy, plus EspPunta and InclPantalla.
    ''' </summary>
    Public Sub CreateMConGraProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' Fixed literal name for the copy of the template; the family is found through
        ' murc.FamilyName.
        Dim FileName As String = "Muro de Contención de Gravedad"

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document


        '' Buscar una familia del archivo
        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' Same murc.FamilyName as the cantilever builder, so only the template chosen by WorkMod
        ' separates the two cases.
        Dim searchFamily As String = GalreVioMod.murc.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        Dim H As FamilyParameter = familyDoc.FamilyManager.Parameter("Altura del Muro")
        Dim AlTa As FamilyParameter = Nothing '' Altura del Tacón
        Dim EsBa As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de la Base")
        Dim EsTa As FamilyParameter = Nothing '' Espesor del Tacón
        Dim EsBP As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de Pantalla Inferior")
        Dim EsTP As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de Pantalla Superior")
        Dim Lbas As FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud de la Base")
        Dim Lpun As FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud de la Punta")
        Dim LTot As FamilyParameter = familyDoc.FamilyManager.Parameter("Longitud del Muro")
        Dim PosiTa As FamilyParameter = Nothing '' Posición del Tacón
        ' EsPu and IncPan are looked up only in this builder, so its template must define "Espesor
        ' de la Punta" and the long inclination name exactly as written.
        Dim EsPu As FamilyParameter = familyDoc.FamilyManager.Parameter("Espesor de la Punta")
        Dim IncPan As FamilyParameter = familyDoc.FamilyManager.Parameter("Inclinación de la Cara Delantera de la Pantalla")

        ' As in CreateMConVolProy, the three tacón parameters are looked up only when murc.Tacon
        ' is True and are written under the same condition below.
        If GalreVioMod.murc.Tacon Then
            AlTa = familyDoc.FamilyManager.Parameter("Altura del Tacón")
            EsTa = familyDoc.FamilyManager.Parameter("Espesor del Tacón")
            PosiTa = familyDoc.FamilyManager.Parameter("Posición del Tacón")
        End If

        Dim tx As New Transaction(familyDoc, "ChangeParameters")
        tx.Start()

        familyDoc.FamilyManager.Set(H, GalreVioMod.murc.AltMuro / FactorDeConversion)
        familyDoc.FamilyManager.Set(EsBa, GalreVioMod.murc.EspBase / FactorDeConversion)
        familyDoc.FamilyManager.Set(Lpun, GalreVioMod.murc.LongPunta / FactorDeConversion)
        familyDoc.FamilyManager.Set(Lbas, GalreVioMod.murc.LongBase / FactorDeConversion)
        familyDoc.FamilyManager.Set(EsBP, GalreVioMod.murc.EspBotPantalla / FactorDeConversion)
        familyDoc.FamilyManager.Set(EsTP, GalreVioMod.murc.EspTopPantalla / FactorDeConversion)
        familyDoc.FamilyManager.Set(LTot, GalreVioMod.murc.LongMuro / FactorDeConversion)
        ' EspPunta is converted like the other lengths; for example 400 becomes 400 / 304.8 ≈
        ' 1.312.
        familyDoc.FamilyManager.Set(EsPu, GalreVioMod.murc.EspPunta / FactorDeConversion)
        ' InclPantalla is divided by the same factor as the lengths before it is written.
        familyDoc.FamilyManager.Set(IncPan, GalreVioMod.murc.InclPantalla / FactorDeConversion)
        If GalreVioMod.murc.Tacon Then
            familyDoc.FamilyManager.Set(AlTa, GalreVioMod.murc.AltTacon / FactorDeConversion)
            familyDoc.FamilyManager.Set(EsTa, GalreVioMod.murc.EspTacon / FactorDeConversion)
            familyDoc.FamilyManager.Set(PosiTa, GalreVioMod.murc.PosTacon / FactorDeConversion)

        End If

        ' The commit covers all nine base values and, when Tacon is True, the three tacón values.
        tx.Commit()

        ''Cargar el proyecto 
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        familyDoc.Close(False)


    End Sub

#End Region

#Region "Vigas de concreto armado con refuerzo rigido - Esbeltas - defo"

    ''' <summary>
    ''' Copies and opens the template, sizes the beam section by SectionType, reloads the family,
    ''' then resizes the framing in the active view of the copy to defo.Longitud.
    ''' </summary>
    Public Sub CreateBeamDefoProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        ' The command folder, model name and extension are joined as given, so this check fails if
        ' ModelDocPath lacks its trailing separator.
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' The beam builders name the copy after the family they search for, here defo.FamilyName.
        Dim FileName As String = GalreVioMod.defo.FamilyName

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document


        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Buscar una familia del archivo
        '''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' The search uses the same defo.FamilyName as the copy's name; a template without a family
        ' of that name stops at the message below with the copy open.
        Dim searchFamily As String = GalreVioMod.defo.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Configurar los parametros de secciones T o Rectangulares 
        ' '' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If GalreVioMod.defo.SectionType = GalreVioMod.ST Then

            ' Used only when SectionType is exactly GalreVioMod.ST. A value matching neither branch
            ' sets no section parameters, but the family is still reloaded and the beam still
            ' resized.
            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            ' "Ancho Efectivo" is filled from defo.AnchoAla below, so the family parameter and the
            ' record field have different names.
            Dim AnchoTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho Efectivo")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")
            Dim PeraAla As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto del Ala")

            ' Only this branch writes the four section values; each branch opens its own
            ' transaction, so exactly one runs.
            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            ' For example, AnchoAla of 1000 becomes 1000 / 304.8 ≈ 3.281.
            familyDoc.FamilyManager.Set(AnchoTotal, GalreVioMod.defo.AnchoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.defo.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraAla, GalreVioMod.defo.PeraltoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.defo.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        ElseIf GalreVioMod.defo.SectionType = GalreVioMod.SR Then

            ' This branch sets only the web width and total depth; "Ancho Efectivo" and "Peralto
            ' del Ala" keep the values already in the family.
            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")

            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.defo.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.defo.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        End If


        '''''''''''''''''''''''
        ''Cargar el proyecto 
        '''''''''''''''''''''''
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        ' After this Close only the project copy stays open, and the framing below is edited
        ' there.
        familyDoc.Close(False)

        ' OpenAndActivateDocument made the copy the active document, so doc here is the same
        ' project as doc_cp, with the reloaded family.
        Dim uiapp As Autodesk.Revit.UI.UIApplication = commandData.Application
        Dim uidoc As Autodesk.Revit.UI.UIDocument = uiapp.ActiveUIDocument
        Dim doc As Autodesk.Revit.DB.Document = uidoc.Document
        ' t is declared outside the Try so the Catch can see the transaction in progress when an
        ' exception occurred.
        Dim t As Transaction = Nothing

        Try

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' L requiere otro metodo
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


            Dim collector As New FilteredElementCollector(doc, doc.ActiveView.Id)
            ' Because the collector was built with the active view's Id, only framing elements
            ' visible in that view are collected; OfClass and OfCategory each narrow the same
            ' collector in place.
            collector.OfClass(GetType(FamilyInstance))
            collector.OfCategory(BuiltInCategory.OST_StructuralFraming)

            Dim famInstance As FamilyInstance
            ' Every collected instance gets the same line, so several framing elements in the view
            ' all end up on one segment along X centred on the origin.
            For Each element As Element In collector

                ' The OfClass filter means every element here is a FamilyInstance, so the TryCast
                ' always succeeds.
                famInstance = TryCast(element, FamilyInstance)

                ' Location is converted to LocationCurve; a framing instance placed by a point
                ' would make the conversion throw and jump to the Catch.
                Dim LoCu As LocationCurve = famInstance.Location
                ' The ends sit at -Longitud/2 and +Longitud/2 on the X axis with Y and Z at 0;
                ' Longitud of 6000 gives ±9.843, a 19.685 ft line, which is 6000 mm.
                Dim secPC As XYZ = New XYZ(-GalreVioMod.defo.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim primePC As XYZ = New XYZ(GalreVioMod.defo.Longitud / 2 / FactorDeConversion, 0, 0)
                ' CreateBound throws when the two points are too close to form a line, so Longitud
                ' of 0 stops the loop in the Catch.
                Dim newLine As Line = Line.CreateBound(secPC, primePC)

                ' Each instance gets its own transaction, so beams committed earlier in the loop
                ' stay changed if a later one fails.
                t = New Transaction(doc, "Modify Beam Length")

                t.Start()

                ' Assigning Curve replaces the beam's path with the new line, and the project can
                ' only be changed while t is started.
                LoCu.Curve = newLine


                t.Commit()
            Next

        Catch ex As Exception
            ' The error is shown to the user, as the other failures are, and a transaction that
            ' the failure left started is rolled back.
            If t IsNot Nothing AndAlso t.HasStarted() AndAlso Not t.HasEnded() Then t.RollBack()
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "viga esbelta con refuerzo de alambre y tubo de acero - Esbeltas - Flex"

    ''' <summary>
    ''' Creates the FLEX beam project the same way as CreateBeamDefoProy, reading section type,
    ''' sizes, family name and length from the Flex record.
    ''' </summary>
    Public Sub CreateBeamFlexProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' The copy's file name is the Flex family name, the same name searched for below.
        Dim FileName As String = GalreVioMod.Flex.FamilyName

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document


        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Buscar una familia del archivo
        '''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' The first family in the copy whose Name equals Flex.FamilyName is opened for editing.
        Dim searchFamily As String = GalreVioMod.Flex.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Configurar los parametros de secciones T o Rectangulares 
        ' '' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If GalreVioMod.Flex.SectionType = GalreVioMod.ST Then

            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim AnchoTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho Efectivo")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")
            Dim PeraAla As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto del Ala")

            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            ' The Flex value AnchoAla is written to "Ancho Efectivo"; for example 1200 becomes
            ' 1200 / 304.8 ≈ 3.937.
            familyDoc.FamilyManager.Set(AnchoTotal, GalreVioMod.Flex.AnchoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.Flex.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraAla, GalreVioMod.Flex.PeraltoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.Flex.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        ElseIf GalreVioMod.Flex.SectionType = GalreVioMod.SR Then

            ' In this branch only the web width and total depth change, with both values taken
            ' from the Flex record.
            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")


            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.Flex.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.Flex.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        End If

        '''''''''''''''''''''''
        ''Cargar el proyecto 
        '''''''''''''''''''''''
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        ' The edited family reaches the copy through LoadFamily before this Close discards the
        ' family document.
        familyDoc.Close(False)

        ' After OpenAndActivateDocument the active document is the opened copy, so the length
        ' change below applies there.
        Dim uiapp As Autodesk.Revit.UI.UIApplication = commandData.Application
        Dim uidoc As Autodesk.Revit.UI.UIDocument = uiapp.ActiveUIDocument
        Dim doc As Autodesk.Revit.DB.Document = uidoc.Document
        Dim t As Transaction = Nothing

        Try

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' L requiere otro metodo
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


            Dim collector As New FilteredElementCollector(doc, doc.ActiveView.Id)
            ' Only structural framing instances in the active view of the copy are collected,
            ' because the view Id was given to the collector.
            collector.OfClass(GetType(FamilyInstance))
            collector.OfCategory(BuiltInCategory.OST_StructuralFraming)

            Dim famInstance As FamilyInstance
            For Each element As Element In collector

                famInstance = TryCast(element, FamilyInstance)

                ' A framing instance without a curve location makes this conversion throw, and the
                ' Catch below reports it.
                Dim LoCu As LocationCurve = famInstance.Location
                ' The new line is centred on the origin along X; for example Flex.Longitud of 4000
                ' gives ends at ±6.562 and a length of 13.123 ft.
                Dim secPC As XYZ = New XYZ(-GalreVioMod.Flex.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim primePC As XYZ = New XYZ(GalreVioMod.Flex.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim newLine As Line = Line.CreateBound(secPC, primePC)

                ' Each beam gets a separate transaction, so t ends up holding the last one
                ' started.
                t = New Transaction(doc, "Modify Beam Length")

                t.Start()

                LoCu.Curve = newLine


                t.Commit()
            Next

        Catch ex As Exception
            ' Only the transaction that was in progress can be rolled back here; those committed
            ' for earlier beams keep their new length.
            If t IsNot Nothing AndAlso t.HasStarted() AndAlso Not t.HasEnded() Then t.RollBack()
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "viga corta - Esbeltas - Cort"

    ''' <summary>
    ''' Creates the CORT beam project in the same steps as CreateBeamDefoProy, with every value read
    ''' from the Cort record.
    ''' </summary>
    Public Sub CreateBeamCortProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' The copy is named after Cort.FamilyName, which is also the family searched for below.
        Dim FileName As String = GalreVioMod.Cort.FamilyName

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document


        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Buscar una familia del archivo
        '''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' A family whose Name does not equal Cort.FamilyName is skipped; when none matches, the
        ' method stops at the message with the copy open.
        Dim searchFamily As String = GalreVioMod.Cort.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Configurar los parametros de secciones T o Rectangulares 
        ' '' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If GalreVioMod.Cort.SectionType = GalreVioMod.ST Then

            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim AnchoTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho Efectivo")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")
            Dim PeraAla As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto del Ala")

            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            ' "Ancho Efectivo" gets Cort.AnchoAla; the four writes share one transaction on the
            ' family document.
            familyDoc.FamilyManager.Set(AnchoTotal, GalreVioMod.Cort.AnchoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.Cort.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraAla, GalreVioMod.Cort.PeraltoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.Cort.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        ElseIf GalreVioMod.Cort.SectionType = GalreVioMod.SR Then

            ' Only "Ancho del Alma" and "Peralto Total" are looked up here, so a family for this
            ' branch needs only those two names.
            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")

            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.Cort.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.Cort.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        End If

        '''''''''''''''''''''''
        ''Cargar el proyecto 
        '''''''''''''''''''''''
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        familyDoc.Close(False)

        Dim uiapp As Autodesk.Revit.UI.UIApplication = commandData.Application
        Dim uidoc As Autodesk.Revit.UI.UIDocument = uiapp.ActiveUIDocument
        ' doc is taken from the active UI document, which OpenAndActivateDocument set to the copy.
        Dim doc As Autodesk.Revit.DB.Document = uidoc.Document
        Dim t As Transaction = Nothing

        Try

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' L requiere otro metodo
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


            Dim collector As New FilteredElementCollector(doc, doc.ActiveView.Id)
            collector.OfClass(GetType(FamilyInstance))
            collector.OfCategory(BuiltInCategory.OST_StructuralFraming)

            Dim famInstance As FamilyInstance
            For Each element As Element In collector

                famInstance = TryCast(element, FamilyInstance)

                Dim LoCu As LocationCurve = famInstance.Location
                ' Half of Cort.Longitud on each side of the origin; for example 2000 gives ends at
                ' ±3.281 and a 6.562 ft line.
                Dim secPC As XYZ = New XYZ(-GalreVioMod.Cort.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim primePC As XYZ = New XYZ(GalreVioMod.Cort.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim newLine As Line = Line.CreateBound(secPC, primePC)

                t = New Transaction(doc, "Modify Beam Length")

                t.Start()

                ' The beam's location curve is replaced inside transaction t on the project
                ' document.
                LoCu.Curve = newLine


                t.Commit()
            Next

        Catch ex As Exception
            ' The rollback applies only to a transaction left started by the failure; the message
            ' then shows the exception text.
            If t IsNot Nothing AndAlso t.HasStarted() AndAlso Not t.HasEnded() Then t.RollBack()
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Viga de acero corrugado con sección I de una ala - Esbeltas - Fisu"

    ''' <summary>
    ''' Creates the FISU beam project in the same steps as CreateBeamDefoProy, with every value read
    ''' from the Fisu record.
    ''' </summary>
    Public Sub CreateBeamFisuProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)


        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' Fisu.FamilyName names both the copy and the family searched for in it.
        Dim FileName As String = GalreVioMod.Fisu.FamilyName

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document


        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Buscar una familia del archivo
        '''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        ' The search stops at the first matching family, and EditFamily opens it as a separate
        ' document that must be closed after the reload.
        Dim searchFamily As String = GalreVioMod.Fisu.FamilyName
        Dim familyDoc As Document = Nothing
        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Configurar los parametros de secciones T o Rectangulares 
        ' '' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If GalreVioMod.Fisu.SectionType = GalreVioMod.ST Then

            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim AnchoTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho Efectivo")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")
            Dim PeraAla As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto del Ala")

            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            ' "Ancho Efectivo" gets Fisu.AnchoAla, converted like the other sizes; for example 800
            ' becomes 800 / 304.8 ≈ 2.625.
            familyDoc.FamilyManager.Set(AnchoTotal, GalreVioMod.Fisu.AnchoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.Fisu.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraAla, GalreVioMod.Fisu.PeraltoAla / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.Fisu.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        ElseIf GalreVioMod.Fisu.SectionType = GalreVioMod.SR Then

            ' Only the web width and total depth are written in this branch; the other section
            ' parameters keep their family values.
            Dim AnchoAlma As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Ancho del Alma")
            Dim PeraTotal As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("Peralto Total")

            Dim tx As New Transaction(familyDoc, "ChangeParameters")
            tx.Start()
            familyDoc.FamilyManager.Set(AnchoAlma, GalreVioMod.Fisu.AnchoAlma / FactorDeConversion)
            familyDoc.FamilyManager.Set(PeraTotal, GalreVioMod.Fisu.PeraltoTotal / FactorDeConversion)
            tx.Commit()

        End If

        '''''''''''''''''''''''
        ''Cargar el proyecto 
        '''''''''''''''''''''''
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        familyDoc.Close(False)


        Dim uiapp As Autodesk.Revit.UI.UIApplication = commandData.Application
        Dim uidoc As Autodesk.Revit.UI.UIDocument = uiapp.ActiveUIDocument
        ' doc is the active copy, which holds the family just reloaded.
        Dim doc As Autodesk.Revit.DB.Document = uidoc.Document
        Dim t As Transaction = Nothing

        Try

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' L requiere otro metodo
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


            Dim collector As New FilteredElementCollector(doc, doc.ActiveView.Id)
            collector.OfClass(GetType(FamilyInstance))
            collector.OfCategory(BuiltInCategory.OST_StructuralFraming)

            Dim famInstance As FamilyInstance
            ' Each framing instance visible in the active view gets its own transaction and the
            ' same centred line.
            For Each element As Element In collector

                famInstance = TryCast(element, FamilyInstance)

                Dim LoCu As LocationCurve = famInstance.Location
                ' The start point is the negative half-length; with Fisu.Longitud of 5000 the ends
                ' are ±8.202 and the line is 16.404 ft long.
                Dim secPC As XYZ = New XYZ(-GalreVioMod.Fisu.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim primePC As XYZ = New XYZ(GalreVioMod.Fisu.Longitud / 2 / FactorDeConversion, 0, 0)
                Dim newLine As Line = Line.CreateBound(secPC, primePC)

                t = New Transaction(doc, "Modify Beam Length")

                t.Start()

                LoCu.Curve = newLine


                ' Committing inside the loop keeps each beam's change, even if a later iteration
                ' throws.
                t.Commit()
            Next

        Catch ex As Exception
            If t IsNot Nothing AndAlso t.HasStarted() AndAlso Not t.HasEnded() Then t.RollBack()
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Columnas"

    ''' <summary>
    ''' Creates the FCOM column project. It sets the column's width and depth in the family, reloads
    ''' it, then sets the elevation of the level named "Nivel 2" in the copy to fcom.Longitud.
    ''' </summary>
    Public Sub CreateColumnProy(ByVal commandData As Autodesk.Revit.UI.ExternalCommandData, ByVal ModelDocPath As String, ByVal ModelDocName As String, ByVal ModelDocExt As String)

        ''Verificar si el archivo fuente existe
        Dim sModelPath As String = ModelDocPath + ModelDocName + ModelDocExt
        If Not File.Exists(sModelPath) Then
            MsgBox("La acción no se puede completar porque falta el archivo """ + sModelPath + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ''Crear folder temporal
        Dim PathBackupFolder As String = System.IO.Path.GetTempPath + "Rvt_Galrevio_ModelProj_" + Date.Now.Ticks.ToString + "\"

        ''Hacer copia del archivo
        Dim ModelCopyDocPath As String = ""
        Dim FileExt As String = ".rvt"

        ' The copy is named after fcom.FamilyName, which is also the family searched for below.
        Dim FileName As String = GalreVioMod.fcom.FamilyName

        ModelCopyDocPath = pFunctions.CopyFile(ModelDocName + ModelDocExt, ModelDocPath, FileName, FileExt, PathBackupFolder)

        If ModelCopyDocPath = "" Then
            MsgBox("Falló la copia de """ + ModelDocName + ModelDocExt + """ hacia """ + PathBackupFolder + """" + vbLf + vbLf + "Póngase en contacto con los desarrolladores de Galrevio", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If


        ''abrir archivo
        Dim doc_cp As Autodesk.Revit.DB.Document = commandData.Application.OpenAndActivateDocument(ModelCopyDocPath).Document

        '' Buscar una familia del archivo
        Dim familyCollector As New FilteredElementCollector(doc_cp)
        familyCollector.OfClass(GetType(Family))
        Dim searchFamily As String = GalreVioMod.fcom.FamilyName

        Dim familyDoc As Document = Nothing

        For Each element As Element In familyCollector
            If DirectCast(element, Family).Name = searchFamily Then
                familyDoc = doc_cp.EditFamily(DirectCast(element, Family))
                Exit For
            End If
        Next

        If familyDoc Is Nothing Then
            MsgBox("La acción no se puede completar porque no se encontró la familia """ + searchFamily + """ en el proyecto """ + System.IO.Path.GetFileNameWithoutExtension(ModelCopyDocPath) + """" + vbLf + vbLf + "Reinstale Galrevio para solucionar este problema", vbOKOnly + vbInformation, "Información")
            Exit Sub
        End If

        ' The family must define the parameters "bw" and "h" under exactly these names, or the Set
        ' calls below fail.
        Dim Bw As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("bw")
        Dim h As Autodesk.Revit.DB.FamilyParameter = familyDoc.FamilyManager.Parameter("h")
        Dim tx As New Transaction(familyDoc, "ChangeParameters")
        tx.Start()
        ' Ancho goes to "bw" and Peralto to "h"; for example 400 becomes 400 / 304.8 ≈ 1.312.
        familyDoc.FamilyManager.Set(Bw, GalreVioMod.fcom.Ancho / FactorDeConversion)
        familyDoc.FamilyManager.Set(h, GalreVioMod.fcom.Peralto / FactorDeConversion)
        tx.Commit()


        ''Cargar el proyecto 
        familyDoc.LoadFamily(doc_cp, New FamilyOption())
        familyDoc.Close(False)

        ' The active document is the opened copy, so the level change below applies there.
        Dim uiapp As Autodesk.Revit.UI.UIApplication = commandData.Application
        Dim uidoc As Autodesk.Revit.UI.UIDocument = uiapp.ActiveUIDocument
        Dim doc As Autodesk.Revit.DB.Document = uidoc.Document

        Try
            ' This collector is not limited to a view: it covers every Level in the document, and
            ' OfClass narrows it in place.
            Dim collector As New FilteredElementCollector(doc)
            collector.OfClass(GetType(Level))

            For Each element As Element In collector
                ' Levels are matched by name; any level named "Nivel 2" is moved, and when none
                ' has that name nothing changes and no message appears.
                If element.Name = "Nivel 2" Then

                    Dim tr As New Transaction(doc, "Modify Level Elevation")

                    tr.Start()
                    ' The elevation comes straight from fcom.Longitud; for example 3000 sets it to
                    ' 3000 / 304.8 ≈ 9.843 ft.
                    DirectCast(element, Level).Elevation = GalreVioMod.fcom.Longitud / FactorDeConversion
                    tr.Commit()

                End If
            Next

        Catch ex As Exception
            ' Any exception from the level loop is shown as a message box, and the method returns
            ' normally to Execute.
            MsgBox(ex.Message)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Supplies the answers Revit needs during LoadFamily. The family being loaded already exists
    ''' in the project copy, so these callbacks decide how it is replaced.
    ''' </summary>
    Public Class FamilyOption
        Implements IFamilyLoadOptions
        ''' <summary>
        ''' Returning True continues the load over the existing family, and setting
        ''' overwriteParameterValues to True makes the project take the new parameter values instead
        ''' of keeping its old ones.
        ''' </summary>
        Public Function OnFamilyFound(ByVal familyInUse As Boolean, ByRef overwriteParameterValues As Boolean) As Boolean Implements IFamilyLoadOptions.OnFamilyFound
            overwriteParameterValues = True
            Return True
        End Function

        ''' <summary>
        ''' For a shared nested family already in the project, source = FamilySource.Family takes
        ''' the version inside the loaded family, and the overwrite flag and True result continue
        ''' the load with its parameter values.
        ''' </summary>
        Public Function OnSharedFamilyFound(ByVal sharedFamily As Family, ByVal familyInUse As Boolean, ByRef source As FamilySource, ByRef overwriteParameterValues As Boolean) As Boolean Implements IFamilyLoadOptions.OnSharedFamilyFound
            source = FamilySource.Family
            overwriteParameterValues = True
            Return True
        End Function

    End Class

End Class
