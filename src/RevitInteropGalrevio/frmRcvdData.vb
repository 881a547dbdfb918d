Imports Microsoft.Win32
Imports System.IO

Public Class frmRcvdData


#Region "Variables"

    ''' <summary>
    ''' mPos is the last seen screen mouse position and dPos is the drag step applied to Location.
    ''' </summary>
    Private mPos As Point
    Private dPos As Point


    'MENÚ DE VERSIONES DE GALREVIO ('ShcVersions)'--------------------------------------------------------------------------------------------------------

    Public ShcVersionToOpenIndex As Integer          'Versión de Galrevio a ejecutar, 
    'ESTE INDICE CONTIENE EL INDICE DE LA VERSIÓN A EJECUTAR, ESTÁ PREVISTO PARA QUE SE CAMBIE DESDE ALGUNA OPCIÓN DEL MENÚ PRINCIPAL
    Public ShcLastVersionIndex As Integer            'última versión seleccionada dentro del menú de ShcVersions

    ''' <summary>
    ''' These arrays start with one empty slot and are only filled by GetShcInstalledVersions, which
    ''' resizes both of them on every call. Index i of the name array and index i of the path array
    ''' always describe the same version.
    ''' </summary>
    Public ShcInstalledVersionsName(0) As String     'Versiones instaladas de Galrevio que son compatibles (número +)
    Public ShcInstalledVersionsPath(0) As String     'Rutas de las versiones de Galrevio instaladas y compatibles

#End Region

#Region "Formularios de Windows"

    Private Sub pbClose_Click(sender As Object, e As EventArgs) Handles pbClose.Click
        ' Cancel tells the caller that no data was taken.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub pbMinimize_Click(sender As Object, e As EventArgs) Handles pbMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub pbBackGround_MouseDown(sender As Object, e As MouseEventArgs) Handles pbBackGround.MouseDown
        mPos = MousePosition
    End Sub

    ''' <summary>
    ''' Dragging only applies in the top 72 px of the background image, with the left button held.
    ''' </summary>
    Private Sub pbBackGround_MouseMove(sender As Object, e As MouseEventArgs) Handles pbBackGround.MouseMove
        'Si el puntero está dentro del área operativa...
        If e.Y < 72 Then
            If MouseButtons = System.Windows.Forms.MouseButtons.Left Then
                dPos = MousePosition - mPos
                Location = Location + dPos
            End If
        End If
        ' mPos is refreshed on every move, so dPos is the movement since the previous event, not
        ' since the press.
        mPos = MousePosition
    End Sub

    Private Sub pbClose_MouseDown(sender As Object, e As MouseEventArgs) Handles pbClose.MouseDown
        pbClose.Image = My.Resources.close_pressed
    End Sub

    Private Sub pbClose_MouseEnter(sender As Object, e As EventArgs) Handles pbClose.MouseEnter
        pbClose.Image = My.Resources.close_hover
    End Sub

    Private Sub pbClose_MouseLeave(sender As Object, e As EventArgs) Handles pbClose.MouseLeave
        pbClose.Image = My.Resources.close_normal
    End Sub

    Private Sub pbMinimize_MouseDown(sender As Object, e As MouseEventArgs) Handles pbMinimize.MouseDown
        pbMinimize.Image = My.Resources.min_pressed
    End Sub

    Private Sub pbMinimize_MouseEnter(sender As Object, e As EventArgs) Handles pbMinimize.MouseEnter
        pbMinimize.Image = My.Resources.min_hover
    End Sub

    Private Sub pbMinimize_MouseLeave(sender As Object, e As EventArgs) Handles pbMinimize.MouseLeave
        pbMinimize.Image = My.Resources.min_normal
    End Sub


    Private Sub frmRcvdData_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Cargamos las imagenes del inicio
        pbClose.Image = My.Resources.close_normal
        pbMinimize.Image = My.Resources.min_normal
        pbMaximize.Image = My.Resources.max_unavailable
        pbMainLogo.Image = My.Resources.Galrevio_Revit
        pbPresentation.Image = My.Resources.sp_all
        ImagWaiting.Image = My.Resources.load
        ImagWaiting.Top = 350
        ImagWaiting.Left = (Me.Width - ImagWaiting.Width) / 2

        lbInfo.Top = 490
        lbInfo.Left = (Me.Width - lbInfo.Width) / 2

        'EL DIÁLOGO ARRANCA TEMPORIZACIÓN PARA BUSCAR DATOS
        tiCheckData.Start()

        'Borramos las entradas de registro de GalreVio, previendo errores en la ejecución --------------------------------------------------------------
        Try
            Dim regKey As String = "Software\GalreVio\RevitCommands"
            ' Clearing HKCU\Software\GalreVio\RevitCommands at startup stops an "Action" = "Sent"
            ' left over from an earlier session from being read on the first tick. The call throws
            ' when the key is missing, and the catch ignores that.
            My.Computer.Registry.CurrentUser.DeleteSubKey(regKey)
        Catch ex As Exception
            'No se borra nada
        End Try


        'MANEJO DEL MENÚ DE SELECCIÓN DE VERSIONES ------------------------------------------------------------------------------------------------

        'Obtener el índice de la versión de Galrevio a ejecutar
        Me.ShcVersionToOpenIndex = Me.GetShcInstalledVersions("HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\GalreVio\InstalledVersions")
        ' The native key is only searched when the WOW6432Node key gave no usable version. That
        ' second call resizes the arrays again.
        If Me.ShcVersionToOpenIndex = -1 Then
            Me.ShcVersionToOpenIndex = Me.GetShcInstalledVersions("HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions")
        End If

        'Añadimos las versiones al combobox -----------------------------------------------------
        Me.cbShcVersions.Items.Clear()
        For index = 0 To Me.ShcInstalledVersionsName.Length - 1
            Me.cbShcVersions.Items.Add(Me.ShcInstalledVersionsName(index))
        Next

        'Seleccionar en la combobox la última opción = la versión más alta de galrevio instalada
        Me.cbShcVersions.SelectedIndex = Me.ShcVersionToOpenIndex
        Me.ShcLastVersionIndex = Me.ShcVersionToOpenIndex

    End Sub

#End Region

#Region "Botón Cancelar"

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region


    'IDENTIFICACIÓN DE VERSIONES INSTALADAS DE GALREVIO ---------------------------------------------------------------------------------------------

    Public Function GetShcInstalledVersions(H As String) As Integer
        Dim r As Integer           'índice de versión
        Dim s As Integer           'índice de subversión
        Dim t As Integer           'índice de versión menor
        Dim niv As String = "v"    'String auxiliar con el texto de cada nivel.
        Dim N As Integer = -1      'Contador del número de versiones instaladas compatibles

        'Hay un máximo de 9 versiones por nivel
        'Se identifican dos niveles (cuatro pero los dos últimos normalmente son 0)
        'La última versión compatible es la 9.6, pero se realiza el cálculo
        'con un máximo de 20.

        'Búsqueda del número de versiones instaladas --------------------------------------------------------------------------------------------------
        For r = 9 To 20
            For s = 0 To 9
                For t = 0 To 9

                    ' Each value name has the form "r.s.t", e.g. "9.6.0", and its data is the path
                    ' of that version's executable. With r from 9 to 20 and s and t from 0 to 9,
                    ' each pass makes 12 x 10 x 10 = 1200 lookups, so one call makes 2400. Passing
                    ' Nothing as the default makes a missing key and a missing value look the
                    ' same.
                    If My.Computer.Registry.GetValue(H, r.ToString & "." & s.ToString & "." & t.ToString, Nothing) IsNot Nothing Then
                        '2.En el registro existe la versión
                        If File.Exists(My.Computer.Registry.GetValue(H, r.ToString & "." & s.ToString & "." & t.ToString, Nothing)) Then
                            '3.Existe el archivo .exe
                            N = N + 1
                        End If
                    End If

                Next t
            Next s
        Next r

        'Guardar los datos de las versions instaladas -------------------------------------------------------------------------------------------------
        ReDim ShcInstalledVersionsName(N)
        ReDim ShcInstalledVersionsPath(N)

        ' The second pass walks the same ascending order as the counting pass, so N ends at the
        ' last slot of the ReDim'd arrays. The highest installed version therefore always lands in
        ' the last position.
        N = -1
        For r = 9 To 20
            For s = 0 To 9
                For t = 0 To 9
                    If My.Computer.Registry.GetValue(H, r.ToString & "." & s.ToString & "." & t.ToString, Nothing) IsNot Nothing Then
                        '2.En el registro existe la versión
                        If File.Exists(My.Computer.Registry.GetValue(H, r.ToString & "." & s.ToString & "." & t.ToString, Nothing)) Then
                            '3.Existe el archivo .exe
                            N = N + 1
                            ShcInstalledVersionsName(N) = niv & r.ToString & "." & s.ToString & "." & t.ToString
                            ShcInstalledVersionsPath(N) = My.Computer.Registry.GetValue(H, r.ToString & "." & s.ToString & "." & t.ToString, Nothing)
                        End If
                    End If
                Next t
            Next s
        Next r

        ' This is the index of the highest installed version, e.g. 1 when "v9.6.0" and "v10.0.0"
        ' are both present. When nothing was found, N stayed -1, the arrays were ReDim'd to zero
        ' length, and this returns -1.
        Return ShcInstalledVersionsName.Length - 1
    End Function

#Region "Abrir Galrevio"


    ''' <summary>
    ''' Parametro is appended after a space to the quoted executable path, e.g. "OpenMod:CIMA"; an empty
    ''' string starts the main window. VersionIndex is -1 when GetShcInstalledVersions found no
    ''' version.
    ''' </summary>
    Public Sub OpenGalreVio(Parametro As String, VersionIndex As Integer)
        'Abre Galrevio (Todo lo bueno empieza con este método)

        '1.Si no se encontro ninguna versión con la clave de registro se muestra un mensaje ------------------------------------------------------------
        If VersionIndex = -1 Then
            MsgBox("La acción no se puede completar porque no se encontró ninguna versión de Galrevio compatible instalada en el equipo." +
                   vbCr +
                   vbCr +
                   "Galrevio es compatible con este plugin a partir de la versión 9.6.0")
            Exit Sub
        End If

        '2.Se comprueba que existe el .exe ------------------------------------------------------------------------------------------------------------
        If File.Exists(ShcInstalledVersionsPath(VersionIndex)) Then
            ' The file is checked again here, because it can disappear after the registry scan
            ' done at load.
            Call Shell("""" + ShcInstalledVersionsPath(VersionIndex) + """ " & Parametro, AppWinStyle.NormalFocus, True, 0)
        Else
            MsgBox("La acción no se puede completar porque no se encuentra el archivo especificado" +
                   vbCr +
                   vbCr +
                   "Ruta: " + ShcInstalledVersionsPath(VersionIndex))
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' This also fires when Load assigns SelectedIndex, so both indices start out equal.
    ''' </summary>
    Private Sub cbShcVersions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbShcVersions.SelectedIndexChanged
        'SEGUIMIENTO DEL ELEMENTO SELECCIONADO EN LA VENTANA PRINCIPAL --------------------------------------------------------------------------------
        'Esta subrutina mantiene una tracza del elemento seleccionado en cada momento para disponer de información preparada cuando
        'se lance Galrevio. Estado de variable: PREVISTO

        Me.ShcLastVersionIndex = Me.cbShcVersions.SelectedIndex     'variable de pruebas
    End Sub


    Private Sub btOpenGalrevio_Click(sender As Object, e As EventArgs) Handles btOpenGalrevio.Click
        ' Abre el menú que elije la versión con la que se abre Galrevio y que DA SALIDA A LA EJECUCIÓN DE GALREVIO
        Dim MenuPosition As New Point()
        MenuPosition.X = Me.Left + Me.btOpenGalrevio.Left
        MenuPosition.Y = Me.Top + Me.btOpenGalrevio.Top
        ' The form has no border, so Left and Top plus the button offset give the button's screen
        ' position. AboveRight opens the menu upward from the button's top edge.
        Me.MenuGalrevio.Show(MenuPosition, ToolStripDropDownDirection.AboveRight)
    End Sub

#End Region

#Region "Leer datos de Galrevio"

    ''' <summary>
    ''' The timer polls the exchange key. The Designer sets no Interval, so the default of 100 ms
    ''' applies. A payload is only taken when "Action" is "Sent"; a missing key or value compares
    ''' unequal and the tick does nothing. Any exception is swallowed. If one happens before
    ''' "Action" is set to "Received", the same payload is tried again on the next tick.
    ''' </summary>
    Private Sub tiCheckData_Tick(sender As Object, e As EventArgs) Handles tiCheckData.Tick

        'TEMPORIZADOR DE CONTROL DEL INTERCAMBIO (TECNOLOGÍA DEL REGISTRO) -----------------------------------------------------------------------------

        'DEFINIENDO COMPATIBILIDAD
        Dim compatible As Boolean = True        'Variable de compatibilidad del módulo con Galrevio

        'DEFINIENDO EL PROCESO
        Dim regKey As String = "HKEY_CURRENT_USER\Software\GalreVio\RevitCommands"

        'Identificador del proceso
        Const mod_pilotes As String = "MPIL"
        Const mod_cimientos_excentricos As String = "CIMA"
        Const mod_cimiento_combinado As String = "CIMC"
        Const mod_murcont As String = "MURC"
        Const mod_vigas_flecha As String = "DEFO"
        Const mod_flexion_simple As String = "FLEX"
        Const mod_cortante As String = "CORT"
        Const mod_flexion_fisuras As String = "FISU"
        Const mod_columnas As String = "FCOM"

        '2º.- Control de acción desde Galrevio
        '2.1º.- Llena el registro con el valor "calculado"
        '2.2º.- Arranca el temporizador y espera datos
        '2.3º.- Recibe los datos, actualiza el Dataset (WorkMod?) y para la temporización
        '2.4º.- Lanza el comando (pero antes abre...?) FLEX, CORT, FISU, CIMC modifican el LC antes

        Try


            '2.1º.- VERIFICA LA ACCIÓN HECHA POR EL USUARIO EN GALREVIO ------------------------------------------------------------------------------------
            If Registry.GetValue(regKey, "Action", Nothing) = "Sent" Then
                ' sMod selects the branch below. tMod is only shown to the user, in lbModulo and
                ' in the incompatibility message.
                GalreVioMod.WorkMod.sMod = Registry.GetValue(regKey, "sMod", Nothing)
                GalreVioMod.WorkMod.tMod = Registry.GetValue(regKey, "tMod", Nothing)


                If GalreVioMod.WorkMod.sMod = mod_pilotes Then
                    'Llamada desde el módulo de pilotes
                    GalreVioMod.WorkMod.ModelName = "mpil"

                    GalreVioMod.mpil.FamilyName = "Pilote"

                    GalreVioMod.mpil.Diametro = Registry.GetValue(regKey, "Diametro", Nothing)
                    GalreVioMod.mpil.LongitudBT = Registry.GetValue(regKey, "LongitudBT", Nothing)
                    GalreVioMod.mpil.LongitudST = Registry.GetValue(regKey, "LongitudST", Nothing)
                ElseIf GalreVioMod.WorkMod.sMod = mod_cimientos_excentricos Then
                    'Llamada desde el módulo de cimientos excéntricos

                    If Registry.GetValue(regKey, "tCim", Nothing) = "CC" Then
                        GalreVioMod.WorkMod.ModelName = "cimacc"
                    Else
                        'CIMENTACIÓN NO COMPATIBLE
                    End If

                    If Registry.GetValue(regKey, "tCim", Nothing) = "EB" Then
                        GalreVioMod.WorkMod.ModelName = "cimaeb"
                    Else
                        'CIMENTACIÓN NO COMPATIBLE
                    End If

                    If Registry.GetValue(regKey, "tCim", Nothing) = "EE" Then
                        GalreVioMod.WorkMod.ModelName = "cimaee"
                    ElseIf Registry.GetValue(regKey, "tCim", Nothing) <> "CC" And Registry.GetValue(regKey, "tCim", Nothing) <> "EB" Then
                        'CIMENTACIÓN NO COMPATIBLE
                        compatible = False
                    End If

                    If Registry.GetValue(regKey, "tCim", Nothing) = "CC" Then
                        GalreVioMod.cima.FamilyName = "Cimiento aislado centrado"
                    Else
                        'CIMENTACIÓN NO COMPATIBLE
                    End If

                    If Registry.GetValue(regKey, "tCim", Nothing) = "EB" Then
                        GalreVioMod.cima.FamilyName = "cimiento aislado excéntrico de borde"
                    Else
                        'CIMENTACIÓN NO COMPATIBLE
                    End If

                    If Registry.GetValue(regKey, "tCim", Nothing) = "EE" Then
                        GalreVioMod.cima.FamilyName = "cimiento aislado excéntrico de esquina"
                    End If


                    GalreVioMod.cima.LadoLC = Registry.GetValue(regKey, "LadoLC", Nothing)
                    GalreVioMod.cima.LadoBC = Registry.GetValue(regKey, "LadoBC", Nothing)

                    GalreVioMod.cima.LadoLP = Registry.GetValue(regKey, "LadoLP", Nothing)
                    GalreVioMod.cima.LadoBP = Registry.GetValue(regKey, "LadoBP", Nothing)
                    GalreVioMod.cima.PeraltoB = Registry.GetValue(regKey, "PeraltoB", Nothing)
                    GalreVioMod.cima.LongitudBT = Registry.GetValue(regKey, "LongitudBT", Nothing)
                    GalreVioMod.cima.LongitudST = Registry.GetValue(regKey, "LongitudST", Nothing)

                ElseIf GalreVioMod.WorkMod.sMod = mod_murcont Then

                    If Registry.GetValue(regKey, "TMuro", Nothing) = "Voladizo" Then
                        GalreVioMod.murc.MVoladizo = True
                        If Registry.GetValue(regKey, "Tacon", Nothing) = "Si" Then
                            GalreVioMod.murc.Tacon = True
                            GalreVioMod.WorkMod.ModelName = "murcvct"
                            GalreVioMod.murc.FamilyName = "Muro de contención en voladizo con tacón"
                        ElseIf Registry.GetValue(regKey, "Tacon", Nothing) = "No" Then
                            GalreVioMod.murc.Tacon = False
                            GalreVioMod.WorkMod.ModelName = "murcvst"
                            GalreVioMod.murc.FamilyName = "Muro de contención en voladizo sin tacón"
                        Else
                            compatible = False
                        End If
                    ElseIf Registry.GetValue(regKey, "TMuro", Nothing) = "Gravedad" Then
                        GalreVioMod.murc.MVoladizo = False
                        If Registry.GetValue(regKey, "Tacon", Nothing) = "Si" Then
                            GalreVioMod.murc.Tacon = True
                            GalreVioMod.WorkMod.ModelName = "murcgct"
                            GalreVioMod.murc.FamilyName = "Muro de contención de gravedad con tacón"
                        ElseIf Registry.GetValue(regKey, "Tacon", Nothing) = "No" Then
                            GalreVioMod.murc.Tacon = False
                            GalreVioMod.WorkMod.ModelName = "murcgst"
                            GalreVioMod.murc.FamilyName = "Muro de contención de gravedad sin tacón"
                        Else
                            compatible = False
                        End If
                    Else
                        compatible = False
                    End If

                    GalreVioMod.murc.AltMuro = Registry.GetValue(regKey, "AltMuro", Nothing)
                    GalreVioMod.murc.EspBase = Registry.GetValue(regKey, "EspBase", Nothing)
                    GalreVioMod.murc.EspBotPantalla = Registry.GetValue(regKey, "EspBotPantalla", Nothing)
                    GalreVioMod.murc.EspTopPantalla = Registry.GetValue(regKey, "EspTopPantalla", Nothing)
                    GalreVioMod.murc.LongBase = Registry.GetValue(regKey, "LongBase", Nothing)
                    GalreVioMod.murc.LongPunta = Registry.GetValue(regKey, "LongPunta", Nothing)
                    GalreVioMod.murc.LongMuro = Registry.GetValue(regKey, "LongMuro", Nothing)

                    ' The heel dimensions are only read for "Si", and EspPunta and InclPantalla
                    ' only for "Gravedad". Otherwise those properties are not written by this
                    ' handler.
                    If Registry.GetValue(regKey, "Tacon", Nothing) = "Si" Then
                        GalreVioMod.murc.AltTacon = Registry.GetValue(regKey, "AltTacon", Nothing)
                        GalreVioMod.murc.EspTacon = Registry.GetValue(regKey, "EspTacon", Nothing)
                        GalreVioMod.murc.PosTacon = Registry.GetValue(regKey, "PosTacon", Nothing)
                    End If

                    If Registry.GetValue(regKey, "TMuro", Nothing) = "Gravedad" Then
                        GalreVioMod.murc.EspPunta = Registry.GetValue(regKey, "EspPunta", Nothing)
                        GalreVioMod.murc.InclPantalla = Registry.GetValue(regKey, "InclPantalla", Nothing)
                    End If

                ElseIf GalreVioMod.WorkMod.sMod = mod_columnas Then
                    GalreVioMod.WorkMod.ModelName = "colsr"

                    GalreVioMod.fcom.FamilyName = "Columna sección rectangular"

                    GalreVioMod.fcom.Longitud = Registry.GetValue(regKey, "Longitud", Nothing)
                    GalreVioMod.fcom.Peralto = Registry.GetValue(regKey, "Peralto", Nothing)
                    GalreVioMod.fcom.Ancho = Registry.GetValue(regKey, "Ancho", Nothing)

                ElseIf GalreVioMod.WorkMod.sMod = mod_vigas_flecha Then
                    ' Any tSecc other than "ST", including a missing value, is treated as a
                    ' rectangular section. The flange values are only read for the T section.
                    If Registry.GetValue(regKey, "tSecc", Nothing) = "ST" Then
                        GalreVioMod.WorkMod.ModelName = "vigast"

                        GalreVioMod.defo.FamilyName = "Viga sección T"
                        GalreVioMod.defo.SectionType = GalreVioMod.ST

                    Else
                        GalreVioMod.WorkMod.ModelName = "vigasr"

                        GalreVioMod.defo.FamilyName = "Viga sección rectangular"
                        GalreVioMod.defo.SectionType = GalreVioMod.SR

                    End If

                    GalreVioMod.defo.Longitud = Registry.GetValue(regKey, "Longitud", Nothing)
                    GalreVioMod.defo.PeraltoTotal = Registry.GetValue(regKey, "PeraltoTotal", Nothing)
                    GalreVioMod.defo.AnchoAlma = Registry.GetValue(regKey, "AnchoAlma", Nothing)

                    If GalreVioMod.defo.SectionType = GalreVioMod.ST Then
                        GalreVioMod.defo.AnchoAla = Registry.GetValue(regKey, "AnchoAla", Nothing)
                        GalreVioMod.defo.PeraltoAla = Registry.GetValue(regKey, "PeraltoAla", Nothing)
                    End If


                ElseIf GalreVioMod.WorkMod.sMod = mod_flexion_simple Then
                    If Registry.GetValue(regKey, "tSecc", Nothing) = "ST" Then
                        GalreVioMod.WorkMod.ModelName = "vigast"

                        GalreVioMod.Flex.FamilyName = "Viga sección T"
                        GalreVioMod.Flex.SectionType = GalreVioMod.ST

                    Else

                        GalreVioMod.WorkMod.ModelName = "vigasr"

                        GalreVioMod.Flex.FamilyName = "Viga sección rectangular"
                        GalreVioMod.Flex.SectionType = GalreVioMod.SR

                    End If

                    GalreVioMod.Flex.Longitud = Registry.GetValue(regKey, "Longitud", Nothing)
                    GalreVioMod.Flex.PeraltoTotal = Registry.GetValue(regKey, "PeraltoTotal", Nothing)
                    GalreVioMod.Flex.AnchoAlma = Registry.GetValue(regKey, "AnchoAlma", Nothing)

                    If GalreVioMod.Flex.SectionType = GalreVioMod.ST Then
                        GalreVioMod.Flex.AnchoAla = Registry.GetValue(regKey, "AnchoAla", Nothing)
                        GalreVioMod.Flex.PeraltoAla = Registry.GetValue(regKey, "PeraltoAla", Nothing)
                    End If

                ElseIf GalreVioMod.WorkMod.sMod = mod_cortante Then
                    If Registry.GetValue(regKey, "tSecc", Nothing) = "ST" Then
                        GalreVioMod.WorkMod.ModelName = "vigast"

                        GalreVioMod.Cort.FamilyName = "Viga sección T"
                        GalreVioMod.Cort.SectionType = GalreVioMod.ST

                    Else

                        GalreVioMod.WorkMod.ModelName = "vigasr"

                        GalreVioMod.Cort.FamilyName = "Viga sección rectangular"
                        GalreVioMod.Cort.SectionType = GalreVioMod.SR

                    End If

                    GalreVioMod.Cort.Longitud = Registry.GetValue(regKey, "Longitud", Nothing)
                    GalreVioMod.Cort.PeraltoTotal = Registry.GetValue(regKey, "PeraltoTotal", Nothing)
                    GalreVioMod.Cort.AnchoAlma = Registry.GetValue(regKey, "AnchoAlma", Nothing)

                    If GalreVioMod.Cort.SectionType = GalreVioMod.ST Then
                        GalreVioMod.Cort.AnchoAla = Registry.GetValue(regKey, "AnchoAla", Nothing)
                        GalreVioMod.Cort.PeraltoAla = Registry.GetValue(regKey, "PeraltoAla", Nothing)
                    End If

                ElseIf GalreVioMod.WorkMod.sMod = mod_flexion_fisuras Then
                    If Registry.GetValue(regKey, "tSecc", Nothing) = "ST" Then
                        GalreVioMod.WorkMod.ModelName = "vigast"

                        GalreVioMod.Fisu.FamilyName = "Viga sección T"
                        GalreVioMod.Fisu.SectionType = GalreVioMod.ST

                    Else

                        GalreVioMod.WorkMod.ModelName = "vigasr"

                        GalreVioMod.Fisu.FamilyName = "Viga sección rectangular"
                        GalreVioMod.Fisu.SectionType = GalreVioMod.SR

                    End If

                    GalreVioMod.Fisu.Longitud = Registry.GetValue(regKey, "Longitud", Nothing)
                    GalreVioMod.Fisu.PeraltoTotal = Registry.GetValue(regKey, "PeraltoTotal", Nothing)
                    GalreVioMod.Fisu.AnchoAlma = Registry.GetValue(regKey, "AnchoAlma", Nothing)

                    If GalreVioMod.Fisu.SectionType = GalreVioMod.ST Then
                        GalreVioMod.Fisu.AnchoAla = Registry.GetValue(regKey, "AnchoAla", Nothing)
                        GalreVioMod.Fisu.PeraltoAla = Registry.GetValue(regKey, "PeraltoAla", Nothing)
                    End If

                ElseIf GalreVioMod.WorkMod.sMod = mod_cimiento_combinado Then
                    GalreVioMod.WorkMod.ModelName = "cimc"
                    GalreVioMod.cimc.FamilyName = "Cimiento combinado"

                    ' The registry value names differ from the property names here: LT goes to
                    ' LadoLC, BT to LadoBC, HB to PeraltoB, DF to LongitudBT and NC to LongitudST.
                    GalreVioMod.cimc.LadoLC = Registry.GetValue(regKey, "LT", Nothing)
                    GalreVioMod.cimc.LadoBC = Registry.GetValue(regKey, "BT", Nothing)

                    GalreVioMod.cimc.LadoLP1 = Registry.GetValue(regKey, "LP1", Nothing)
                    GalreVioMod.cimc.LadoBP1 = Registry.GetValue(regKey, "BP1", Nothing)

                    GalreVioMod.cimc.LadoLP2 = Registry.GetValue(regKey, "LP2", Nothing)
                    GalreVioMod.cimc.LadoBP2 = Registry.GetValue(regKey, "BP2", Nothing)

                    GalreVioMod.cimc.PeraltoB = Registry.GetValue(regKey, "HB", Nothing)

                    GalreVioMod.cimc.L1 = Registry.GetValue(regKey, "L1", Nothing)
                    GalreVioMod.cimc.L2 = Registry.GetValue(regKey, "L2", Nothing)
                    GalreVioMod.cimc.L3 = Registry.GetValue(regKey, "L3", Nothing)

                    GalreVioMod.cimc.B1 = Registry.GetValue(regKey, "B1", Nothing)
                    GalreVioMod.cimc.B2 = Registry.GetValue(regKey, "B2", Nothing)
                    GalreVioMod.cimc.B3 = Registry.GetValue(regKey, "B3", Nothing)
                    GalreVioMod.cimc.B4 = Registry.GetValue(regKey, "B4", Nothing)

                    GalreVioMod.cimc.LongitudBT = Registry.GetValue(regKey, "DF", Nothing)
                    GalreVioMod.cimc.LongitudST = Registry.GetValue(regKey, "NC", Nothing)


                Else
                    ' An unknown or missing sMod ends up here. Nothing is stored for it, the timer
                    ' restarts, and the form stays open.
                    compatible = False
                End If


                '2.2.- SE PARA EL TEMPORIZADOR Y SE RECIBEN LOS DATOS 
                Registry.SetValue(regKey, "Action", "Received")     'Se actualiza el registro para impedir el siguiente envío sin autorización
                ' The timer is stopped before any MsgBox or the length panel is shown. A modal box
                ' keeps pumping messages, so a running timer would enter this handler again while
                ' the box is open.
                tiCheckData.Stop()

                'El diálogo se cierra tras agarra los datos, pero no se cerrará si no se encuentra version compatible
                If compatible Then

                    'Si es modificar longitud se ejecuta el diálogo específico.
                    If GalreVioMod.WorkMod.sMod = mod_flexion_simple Or GalreVioMod.WorkMod.sMod = mod_cortante Or GalreVioMod.WorkMod.sMod = mod_flexion_fisuras Then
                        btOpenGalrevio.Enabled = False
                        btOpenGalrevio.Visible = False
                        btCancel.Enabled = False                      'Cancelar (Botón "Cancelar")
                        btCancel.Visible = False
                        ' gb1 takes the same x position and width as pbPresentation (20, 891) and
                        ' covers the lower part of the form.
                        gb1.SetBounds(20, 400, 891, 195)

                        lbModificarLongitudMOD.Left = (gb1.Width - lbModificarLongitudMOD.Width) / 2          'TITULO
                        lbIntLongitud.Left = (gb1.Width - lbIntLongitud.Width) / 2                            'LABEL DE INFORMACIÓN
                        ' Integer properties take the Double result with banker's rounding. For
                        ' example, (891 - 80) / 2 = 405.5 becomes 406.
                        edIntLongitud.Left = (gb1.Width - edIntLongitud.Width) / 2                            'TEXTBIX PARA COLOCAR LA LONGITUD
                        lbModificarLongitud.Left = (gb1.Width - lbModificarLongitud.Width) / 2                'LABEL DE INFORMACION
                        ' With gb1 at 891 px wide: Accept lands at 445.5 - 90 - 2 = 353.5, which
                        ' rounds to 354, and Cancel lands at 447.5, which rounds to 448. That
                        ' leaves a 4 px gap between the two buttons.
                        btAcceptIntLongitud.Left = (gb1.Width / 2) - btAcceptIntLongitud.Width - 2           'Aceptar (Botón "Aceptar")
                        btCancelIntLongitud.Left = (gb1.Width / 2) + 2                        'Cancelar (Botón "Cancelar")
                        ' lbModulo shows the module text sent by Galrevio.
                        lbModulo.Text = GalreVioMod.WorkMod.tMod
                        ' The text is set before this line because lbModulo is AutoSize. Its width
                        ' only becomes final after the text changes, and the centring depends on
                        ' that width.
                        lbModulo.Left = (gb1.Width - lbModulo.Width) / 2                                      'TITULO DEL RECEPTOR Y DEL MÓDULO

                        ' One of the three checks below always matches, because this block is only
                        ' entered for FLEX, CORT or FISU.
                        Dim Longitud As Double

                        'Obtener la longitud del elemento
                        If GalreVioMod.WorkMod.sMod = mod_flexion_simple Then
                            Longitud = GalreVioMod.Flex.Longitud
                        Else
                        End If
                        If GalreVioMod.WorkMod.sMod = mod_cortante Then
                            Longitud = GalreVioMod.Cort.Longitud
                        Else
                        End If
                        If GalreVioMod.WorkMod.sMod = mod_flexion_fisuras Then
                            Longitud = GalreVioMod.Fisu.Longitud
                        End If
                        edIntLongitud.Text = Convert.ToString(Longitud)
                        gb1.Visible = True
                    Else
                        ' All other compatible modules need no input from the user, so the form
                        ' returns OK at once.
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                Else
                    Dim message As String = "No se pueden procesar los datos recibidos desde Galrevio a través del " + GalreVioMod.WorkMod.tMod + " porque esta versión del plugins no es compatible" +
                                            vbCr +
                                            vbCr +
                                            "Cierre Revit y reinstale la versión de Galrevio que está utilizando para corregir este problema"
                    MsgBox(message, MsgBoxStyle.Information)
                    ' "Action" was already set to "Received", so the restarted timer waits for a
                    ' fresh send rather than re-reading this payload.
                    tiCheckData.Start()          'EL TEMPORIZADOR SE VUELVE A ARRANCAR
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Menú del formulario de contacto"

    Private Sub ImagbtInfo_MouseEnter(sender As Object, e As EventArgs) Handles ImagbtInfo.MouseEnter
        ImagbtInfo.Image = My.Resources.MainIconInfo_hover
    End Sub

    Private Sub ImagbtInfo_MouseLeave(sender As Object, e As EventArgs) Handles ImagbtInfo.MouseLeave
        ImagbtInfo.Image = My.Resources.MainIconInfo_normal
    End Sub

    Private Sub ImagbtInfo_Click(sender As Object, e As EventArgs) Handles ImagbtInfo.Click
        Dim OpenInfo As New frmInfo
        ' The timer is stopped while the modal info form is open. ShowDialog still pumps messages,
        ' and a payload arriving then would otherwise be processed behind it. It is started again
        ' only if it was running, so the length panel keeps the payload it is editing.
        Dim Polling As Boolean = tiCheckData.Enabled
        tiCheckData.Stop()
        ImagWaiting.Visible = False
        lbInfo.Visible = False
        OpenInfo.ShowDialog()
        OpenInfo.Dispose()
        lbInfo.Visible = True
        ImagWaiting.Visible = True
        If Polling Then tiCheckData.Start()
    End Sub

#End Region

#Region "Menú de ejecución de GalreVio y módulos"

    'MENÚ DE EJECUCIÓN DE GALREVIO -----------------------------------------------------------------------------------------------------------------

    Private Sub OpenGalrevioMAIN_Click(sender As Object, e As EventArgs) Handles OpenGalrevioMAIN.Click
        ' ShcLastVersionIndex is set at load to the highest installed version. The version combo
        ' is hidden and disabled by the Designer, so that is the version used unless the selection
        ' changes.
        Call Me.OpenGalreVio("", Me.ShcLastVersionIndex)
    End Sub

    Private Sub OpenGalrevioCIMA_Click(sender As Object, e As EventArgs) Handles OpenGalrevioCIMA.Click
        Call Me.OpenGalreVio("OpenMod:CIMA", Me.ShcLastVersionIndex)
    End Sub

    Private Sub OpenGalrevioMPIL_Click(sender As Object, e As EventArgs) Handles OpenGalrevioMPIL.Click
        Call Me.OpenGalreVio("OpenMod:MPIL", Me.ShcLastVersionIndex)
    End Sub

    Private Sub OpenGalrevioMURC_Click(sender As Object, e As EventArgs) Handles OpenGalrevioMURC.Click
        Call Me.OpenGalreVio("OpenMod:MURC", Me.ShcLastVersionIndex)
    End Sub

    Private Sub OpenGalrevioDEFO_Click(sender As Object, e As EventArgs) Handles OpenGalrevioDEFO.Click
        Call Me.OpenGalreVio("OpenMod:DEFO", Me.ShcLastVersionIndex)
    End Sub

    Private Sub OpenGalrevioCIMC_Click(sender As Object, e As EventArgs) Handles OpenGalrevioCIMC.Click
        Call Me.OpenGalreVio("OpenMod:CIMC", Me.ShcLastVersionIndex)
    End Sub

    Private Sub OpenGalrevioFCOMP_Click(sender As Object, e As EventArgs) Handles OpenGalrevioFCOMP.Click
        Call Me.OpenGalreVio("OpenMod:FCOM", Me.ShcLastVersionIndex)
    End Sub

    Private Sub btAcceptIntLongitud_Click(sender As Object, e As EventArgs) Handles btAcceptIntLongitud.Click

        Dim Longitud As Double

        Dim BasicOperationsInfoMessage As String = "Introduzca una longitud válida"
        Dim BasicOperationsInfoTitle As String = "Información"

        If edIntLongitud.Text <> "" Then

            Try

                ' The KeyPress filter allows only digits and Backspace, so the typed text is a
                ' whole number. Text that still fails conversion goes to the catch and shows the
                ' same message as empty input.
                Longitud = Convert.ToDouble(edIntLongitud.Text)

                'Obtener la longitud del elemento
                If GalreVioMod.WorkMod.sMod = "FLEX" Then
                    GalreVioMod.Flex.Longitud = Longitud
                Else
                End If

                If GalreVioMod.WorkMod.sMod = "CORT" Then
                    GalreVioMod.Cort.Longitud = Longitud
                Else
                End If

                If GalreVioMod.WorkMod.sMod = "FISU" Then
                    GalreVioMod.Fisu.Longitud = Longitud
                End If

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

            Catch ex As Exception
                MsgBox(BasicOperationsInfoMessage, MsgBoxStyle.Information, BasicOperationsInfoTitle)
            End Try

        Else
            MsgBox(BasicOperationsInfoMessage, MsgBoxStyle.Information, BasicOperationsInfoTitle)
        End If

    End Sub

    Private Sub btCancelIntLongitud_Click(sender As Object, e As EventArgs) Handles btCancelIntLongitud.Click
        gb1.Visible = False     'Hace invisible el Groupbox
        ' "Action" is already "Received", so the restarted timer waits for a new send from
        ' Galrevio.
        tiCheckData.Start()     'Lanza el temporizador
        btCancel.Visible = True   'Pasa a ser visible el botón de cancelar principal
        btCancel.Enabled = True
        btOpenGalrevio.Visible = True   'Ídem - botón
        btOpenGalrevio.Enabled = True
    End Sub

    Private Sub edIntLongitud_KeyPress(sender As Object, e As KeyPressEventArgs) Handles edIntLongitud.KeyPress
        e.Handled = True

        ' Backspace is let through so the user can still delete. Every other non-digit, including
        ' '.', ',' and '-', is discarded.
        If IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        End If
    End Sub

#End Region

End Class
