
''' <summary>
''' Drives the Revit import command end to end against the Revit stub. Each test runs
''' RvtCmd_RcDataFromShcCima.Execute on a shared UIApplication, acts on its frmRcvdData dialog while
''' that dialog is open, and then reads the text of the document the command left active. Galrevio
''' is imitated through the registry: Enviar writes the sent values and then Action = Sent under the
''' user's RevitCommands key, and the machine key holds the template folder and the installed
''' versions. Each value set with FijarValor is recorded in Restaurar, which Dispose undoes in
''' reverse order before deleting the temp folder. Lengths are sent in millimetres and compared as
''' feet.
''' </summary>
Public Class ComplementoRevitTests
    Implements IDisposable

    Const Versiones As String = "HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions"
    Const Comandos As String = "HKEY_CURRENT_USER\Software\GalreVio\RevitCommands"
    ''' <summary>
    ''' Three levels above the test output folder lies the stub templates folder. The value keeps a
    ''' trailing separator, as the Galrevio stub's install writes it, so a file name can be appended
    ''' directly.
    ''' </summary>
    ReadOnly Plantillas As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "stubs", "Revit", "RevitCommands")) & Path.DirectorySeparatorChar
    ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "ComplementoRevitTests")
    ReadOnly Restaurar As New List(Of Action)
    ''' <summary>
    ''' Each command run through OpenAndActivateDocument replaces ActiveUIDocument, so Documento
    ''' reads the last document opened. It stays Nothing when no run opened one.
    ''' </summary>
    ReadOnly Aplicacion As New UIApplication

    Public Sub New()
        Directory.CreateDirectory(Carpeta)
        ' This gives every test the stub templates and no version 11.3.0, since FijarValor with
        ' Nothing deletes the value. The returned actions put the machine's own values back.
        Restaurar.Add(FijarValor(Versiones, "RevitCommands", Plantillas))
        Restaurar.Add(FijarValor(Versiones, "11.3.0", Nothing))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Reverse order matters when a test sets a value the constructor already set. Say
        ' RevitCommands was A, the constructor set P and the test set its own folder: undoing in
        ' reverse restores P first and A last, so the machine ends as it began.
        Restaurar.Reverse()
        Restaurar.ForEach(Sub(r) r())
        Directory.Delete(Carpeta, True)
    End Sub

    ''' <summary>Bombea mensajes hasta que se cumple la condición (o pasan 10 s).</summary>
    Private Shared Sub Esperar(Condicion As Func(Of Boolean))
        ' The wait never fails on timeout; after 10 s it returns, and the caller's next assertion
        ' reports the problem. DoEvents lets the dialog's timers and the message-box closer run
        ' while the test holds the UI thread.
        Dim limite = Date.Now.AddSeconds(10)
        Do Until Condicion() OrElse Date.Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Lo que hace Galrevio al enviar un diseño: cada valor y, al final, Action = Sent.</summary>
    Private Shared Sub Enviar(Valores As String)
        ' Each pair needs an '='; without one, Split(...)(1) throws. Action is written after every
        ' value, as the Galrevio stub's send does.
        For Each par In Valores.Split(";"c)
            Registry.SetValue(Comandos, par.Split("="c)(0), par.Split("="c)(1))
        Next
        Registry.SetValue(Comandos, "Action", "Sent")
    End Sub

    ''' <summary>Ejecuta el comando como Revit; Durante actúa sobre el diálogo que espera los datos.</summary>
    Private Function Ejecutar(Durante As Action(Of frmRcvdData)) As Result
        Dim resultado As Result
        ' Execute blocks in the modal dialog, so Durante runs from ConDialogo's timer and must get
        ' the dialog closed; otherwise Execute never returns. The literal "" is passed ByRef
        ' through a temporary, so any message the command sets is dropped.
        ConDialogo(Of frmRcvdData)(Sub() resultado = New RvtCmd_RcDataFromShcCima().Execute(New ExternalCommandData(Aplicacion), "", New ElementSet), Durante)
        Return resultado
    End Function

    Private Function Documento() As String()
        ' Document.ToString joins its lines with vbLf, so splitting on Lf gives one entry per
        ' FAMILIA, PARAMETRO, NIVEL or VIGA line. This throws if no document is active.
        Return Aplicacion.ActiveUIDocument.Document.ToString.Split(ControlChars.Lf)
    End Function

    Private Shared Function Pies(mm As Double) As String
        ' Uses 304.8 mm to the foot and the same round-trip invariant format as the stub's
        ' ToString, so exact string matches work; for example, 600 gives 600/304.8 ≈ 1.9685.
        Return (mm / 304.8).ToString("R", CultureInfo.InvariantCulture)
    End Function

    <Theory>
    <InlineData("sMod=MPIL;Diametro=600;LongitudBT=9000;LongitudST=500", "Pilote", "Diámetro=600;Longitud de enterramiento=9000;Longitud sobre terreno=500")>
    <InlineData("sMod=CIMA;tCim=CC;LadoLC=2000;LadoBC=1500;LadoLP=400;LadoBP=300;PeraltoB=500;LongitudBT=1200;LongitudST=100", "Cimiento aislado centrado", "Lado L del Plato=2000;Lado B del Plato=1500;Lado L del Pedestal=400;Peralto del Plato=500;Distancia sobre terreno=100")>
    <InlineData("sMod=CIMA;tCim=EB;LadoLC=2000;LadoBC=1500;LadoLP=400;LadoBP=300;PeraltoB=500;LongitudBT=1200;LongitudST=100", "cimiento aislado excéntrico de borde", "Lado B del Pedestal=300")>
    <InlineData("sMod=CIMA;tCim=EE;LadoLC=2000;LadoBC=1500;LadoLP=400;LadoBP=300;PeraltoB=500;LongitudBT=1200;LongitudST=100", "cimiento aislado excéntrico de esquina", "Profundidad de Cimentación=1200")>
    <InlineData("sMod=CIMC;LT=5000;BT=2000;LP1=400;BP1=400;LP2=500;BP2=500;HB=600;L1=800;L2=3000;L3=700;B1=900;B2=0;B3=600;B4=0;DF=1500;NC=200", "Cimiento combinado", "Lado L del Plato=5000;Lado L del Pedestal P2=500;L3=700;B1=900;Peralto del Plato=600;Profundidad de Cimentación=1500;Distancia sobre terreno=200")>
    <InlineData("sMod=MURC;TMuro=Voladizo;Tacon=Si;AltMuro=4000;EspBase=500;EspBotPantalla=400;EspTopPantalla=300;LongBase=3000;LongPunta=800;LongMuro=10000;AltTacon=600;EspTacon=400;PosTacon=1500", "Muro de contención en voladizo con tacón", "Altura del Muro=4000;Longitud del Muro=10000;Posición del Tacón=1500")>
    <InlineData("sMod=MURC;TMuro=Voladizo;Tacon=No;AltMuro=4000;EspBase=500;EspBotPantalla=400;EspTopPantalla=300;LongBase=3000;LongPunta=800;LongMuro=10000", "Muro de contención en voladizo sin tacón", "Espesor de Pantalla Superior=300")>
    <InlineData("sMod=MURC;TMuro=Gravedad;Tacon=Si;AltMuro=3000;EspBase=600;EspBotPantalla=1200;EspTopPantalla=400;LongBase=2500;LongPunta=300;LongMuro=8000;EspPunta=500;InclPantalla=100;AltTacon=500;EspTacon=400;PosTacon=1000", "Muro de contención de gravedad con tacón", "Inclinación de la Cara Delantera de la Pantalla=100;Altura del Tacón=500")>
    <InlineData("sMod=MURC;TMuro=Gravedad;Tacon=No;AltMuro=3000;EspBase=600;EspBotPantalla=1200;EspTopPantalla=400;LongBase=2500;LongPunta=300;LongMuro=8000;EspPunta=500;InclPantalla=100", "Muro de contención de gravedad sin tacón", "Espesor de la Punta=500;Longitud de la Base=2500")>
    <InlineData("sMod=DEFO;tSecc=ST;Longitud=6000;PeraltoTotal=600;AnchoAlma=300;AnchoAla=1200;PeraltoAla=150", "Viga sección T", "Ancho Efectivo=1200;Peralto del Ala=150;VIGA=6000")>
    <InlineData("sMod=DEFO;tSecc=SR;Longitud=5000;PeraltoTotal=500;AnchoAlma=250", "Viga sección rectangular", "Ancho del Alma=250;Peralto Total=500;VIGA=5000")>
    <InlineData("sMod=FCOM;Longitud=3500;Peralto=500;Ancho=300", "Columna sección rectangular", "bw=300;h=500;Nivel 2=3500")>
    Public Sub CreaElProyectoDelModuloEnviado(Envio As String, Familia As String, Esperado As String)
        ' Durante only sends the values, so the command must finish on its own once it has built
        ' the project.
        Assert.Equal(Result.Succeeded, Ejecutar(Sub(f) Enviar(Envio)))

        Dim lineas = Documento()
        Assert.Equal("FAMILIA" & vbTab & Familia, lineas(0))
        For Each par In Esperado.Split(";"c)
            ' The values are whole millimetres, so CDbl reads them alike in any culture. Only
            ' presence is checked, so other lines may also exist.
            Dim nombre = par.Split("="c)(0), mm = CDbl(par.Split("="c)(1))
            ' VIGA expects the beam centred on the origin along X: VIGA=6000 needs a line from
            ' Pies(-3000) to Pies(3000) with y and z at 0. Nivel 2 is a level whose elevation is
            ' the given height. Any other name is a family parameter in feet.
            If nombre = "VIGA" Then
                Assert.Contains(String.Join(vbTab, "VIGA", Familia, Pies(-mm / 2), "0", "0", Pies(mm / 2), "0", "0"), lineas)
            ElseIf nombre = "Nivel 2" Then
                Assert.Contains(String.Join(vbTab, "NIVEL", nombre, Pies(mm)), lineas)
            Else
                Assert.Contains(String.Join(vbTab, "PARAMETRO", Familia, nombre, Pies(mm)), lineas)
            End If
        Next
    End Sub

    <Fact>
    Public Sub LasVigasAFlexionCortanteYFisurasPasanPorElPanelDeLongitud()
        Dim valores = ";tSecc=SR;Longitud=6000;PeraltoTotal=500;AnchoAlma=250"
        ' FLEX: se acepta la longitud enviada.
        Ejecutar(Sub(f)
                     Enviar("sMod=FLEX" & valores)
                     ' The length panel shows only after the sent values are picked up, so
                     ' messages are pumped until gb1 is visible. The sent Longitud must already be
                     ' in the box.
                     Esperar(Function() f.gb1.Visible)
                     Assert.Equal("6000", f.edIntLongitud.Text)
                     f.btAcceptIntLongitud.PerformClick()
                 End Sub)
        Assert.Contains(String.Join(vbTab, "VIGA", "Viga sección rectangular", Pies(-3000), "0", "0", Pies(3000), "0", "0"), Documento())
        ' CORT: el usuario la cambia.
        Ejecutar(Sub(f)
                     Enviar("sMod=CORT" & valores)
                     Esperar(Function() f.gb1.Visible)
                     f.edIntLongitud.Text = "4000"
                     f.btAcceptIntLongitud.PerformClick()
                 End Sub)
        Assert.Contains(String.Join(vbTab, "VIGA", "Viga sección rectangular", Pies(-2000), "0", "0", Pies(2000), "0", "0"), Documento())
        ' FISU: vacía se rechaza con su mensaje y el panel sigue abierto.
        Ejecutar(Sub(f)
                     Enviar("sMod=FISU" & valores)
                     Esperar(Function() f.gb1.Visible)
                     f.edIntLongitud.Text = ""
                     ' Mensajes closes the message box with OK. The panel must still be open
                     ' afterwards so that a valid length can be entered.
                     Assert.Equal({"Introduzca una longitud válida"}, Mensajes(Sub() f.btAcceptIntLongitud.PerformClick()))
                     Assert.True(f.Visible)
                     f.edIntLongitud.Text = "2000"
                     f.btAcceptIntLongitud.PerformClick()
                 End Sub)
        Assert.Contains(String.Join(vbTab, "VIGA", "Viga sección rectangular", Pies(-1000), "0", "0", Pies(1000), "0", "0"), Documento())
    End Sub

    <Theory>
    <InlineData("DEFO")>
    <InlineData("FLEX")>
    <InlineData("CORT")>
    <InlineData("FISU")>
    Public Sub UnaVigaQueNoSePuedeAlargarSeAvisa(Modulo As String)
        Dim textos = Mensajes(Sub() Ejecutar(Sub(f)
                                                 ' Longitud=0 puts both beam ends at one point, and
                                                 ' Line.CreateBound rejects anything shorter than
                                                 ' 1/256 ft; that exception's text must be the only
                                                 ' message shown. DEFO has no length panel, so it
                                                 ' stops after sending, while the other modules
                                                 ' accept the prefilled 0.
                                                 Enviar("sMod=" & Modulo & ";tSecc=SR;Longitud=0;PeraltoTotal=500;AnchoAlma=250")
                                                 If Modulo = "DEFO" Then Return
                                                 Esperar(Function() f.gb1.Visible)
                                                 f.btAcceptIntLongitud.PerformClick()
                                             End Sub))

        Assert.Equal({"Curve length is too small for Revit's tolerance."}, textos)
    End Sub

    <Theory>
    <InlineData("sMod=LMDD")>
    <InlineData("sMod=CIMA;tCim=XX;LadoLC=2000")>
    <InlineData("sMod=MURC;TMuro=Contrafuerte;Tacon=No;AltMuro=4000")>
    Public Sub UnModuloOUnTipoDesconocidoSeAvisaYSigueEsperandoHastaCancelar(Envio As String)
        Dim textos As List(Of String) = Nothing
        Dim resultado = Ejecutar(Sub(f)
                                     textos = Mensajes(Sub()
                                                           Enviar(Envio & ";tMod=MÓDULO DE LOSAS")
                                                           ' This waits until the command has marked the send
                                                           ' Received and re-enabled its check timer, that is,
                                                           ' until it has reported the error and gone back to
                                                           ' waiting.
                                                           Esperar(Function() CStr(Registry.GetValue(Comandos, "Action", Nothing)) = "Received" AndAlso f.tiCheckData.Enabled)
                                                       End Sub)
                                     Assert.True(f.Visible)
                                     f.btCancel.PerformClick()
                                 End Sub)

        ' The appended tMod makes the message name the module. There must be exactly one message,
        ' the dialog must stay open until Cancel, and cancelling must give Cancelled with no
        ' document opened.
        Assert.StartsWith("No se pueden procesar los datos recibidos desde Galrevio a través del MÓDULO DE LOSAS porque", Assert.Single(textos))
        Assert.Equal(Result.Cancelled, resultado)
        Assert.Null(Aplicacion.ActiveUIDocument)
    End Sub

    <Fact>
    Public Sub SinPlantillaLoDiceYNoAbreNada()
        ' Points the templates at the empty temp folder; Dispose undoes this before the
        ' constructor's change. The missing MPIL template is then reported as that folder followed
        ' by mpil.shcrv.
        Restaurar.Add(FijarValor(Versiones, "RevitCommands", Carpeta & Path.DirectorySeparatorChar))
        Dim textos = Mensajes(Sub() Ejecutar(Sub(f) Enviar("sMod=MPIL;Diametro=600;LongitudBT=9000;LongitudST=500")))

        Assert.StartsWith("La acción no se puede completar porque falta el archivo """ & Carpeta & Path.DirectorySeparatorChar & "mpil.shcrv""", Assert.Single(textos))
        Assert.Null(Aplicacion.ActiveUIDocument)
    End Sub

    <Fact>
    Public Sub ElMenuAbreGalrevioConLaVersionMasAlta()
        Dim recibido As String = Path.Combine(Carpeta, "recibido.txt")
        Directory.CreateDirectory(Path.Combine(Carpeta, "Archivos de programa"))
        ' Sin versión, "Archivos": el programa que abriría la ruta con espacios si no fuera entre comillas.
        For Each version In {"", "10.0.0", "11.3.0"}
            ' Each script writes "<version> <first argument>" into recibido. Only the versioned
            ' scripts are registered, with the version as the value name and the script path as
            ' the data.
            Dim exe As String = If(version = "", Path.Combine(Carpeta, "Archivos"), Path.Combine(Carpeta, "Archivos de programa", version & ".sh"))
            File.WriteAllText(exe, "#!/bin/sh" & vbLf & "echo """ & version & " $1"" > " & recibido & vbLf)
            ' The command can start a script only once it is executable, and WaitForExit ensures
            ' chmod has finished.
            Process.Start("chmod", "+x """ & exe & """").WaitForExit()
            If version <> "" Then Restaurar.Add(FijarValor(Versiones, version, exe))
        Next

        Ejecutar(Sub(f)
                     f.OpenGalrevioCIMA.PerformClick()
                     f.btCancel.PerformClick()
                 End Sub)
        ' Shell no espera al programa que abre: se espera a que el guion escriba su línea.
        Esperar(Function() File.Exists(recibido) AndAlso File.ReadAllText(recibido).EndsWith(vbLf))
        ' With 10.0.0 and 11.3.0 both registered, 11.3.0 must be the one started, with
        ' OpenMod:CIMA as its argument.
        Assert.Equal("11.3.0 OpenMod:CIMA", File.ReadAllText(recibido).Trim())
    End Sub

    <Fact>
    Public Sub ElMenuDiceQueNoHayGalrevioInstalado()
        Dim textos As List(Of String) = Nothing
        Ejecutar(Sub(f)
                     textos = Mensajes(Sub() f.OpenGalrevioMAIN.PerformClick())
                     f.btCancel.PerformClick()
                 End Sub)
        ' The constructor removed 11.3.0, so the menu must report, in a single message, that no
        ' Galrevio is installed.
        Assert.StartsWith("La acción no se puede completar porque no se encontró ninguna versión de Galrevio", Assert.Single(textos))
    End Sub

    <Fact>
    Public Sub ElBotonDeInformacionMuestraLaDescripcion()
        Dim texto As String = Nothing, fondos As Boolean
        Ejecutar(Sub(f)
                     fondos = f.pbBackGround.Image IsNot Nothing
                     ' OnClick is protected on Control, so reflection is used to raise the click
                     ' as a user would. A nested ConDialogo handles the info form it opens
                     ' modally: it reads the form's text and closes it with OK.
                     ConDialogo(Of frmInfo)(Sub() f.ImagbtInfo.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ImagbtInfo, {EventArgs.Empty}),
                                            Sub(i)
                                                texto = i.Label1.Text
                                                fondos = fondos AndAlso i.pbBG.Image IsNot Nothing
                                                i.btOK.PerformClick()
                                            End Sub)
                     f.btCancel.PerformClick()
                 End Sub)
        Assert.Equal("Complemento que permite exportar hacia Revit los elementos diseñados en Galrevio", texto)
        ' fondos stays true only if both the main dialog and the info form show a background
        ' image.
        Assert.True(fondos)
    End Sub

End Class
