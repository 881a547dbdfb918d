
''' <summary>
''' Runs the plugin entry point against small wall models and checks the reaction table, analysis,
''' export and hand-back. The test class is the callback, so Finish records its code in Codigo,
''' where -1 means Finish has not been called. The constructor clears the 11.3.0 value in both
''' registry views, so no install is found unless a test registers one. Modelo builds the model
''' through the API, and Arrancar calls Main and takes the single FormDatas it opens. Dispose closes
''' any form still open, undoes the registry changes newest first and deletes the temp folder.
''' </summary>
Public Class PluginEtabsTests
    Implements IDisposable, cPluginCallback

    ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "PluginEtabsTests")
    ReadOnly Restaurar As New List(Of Action)
    ''' <summary>
    ''' -1 means Finish has not been called yet, and tests expect 0 once the form closes.
    ''' </summary>
    Dim Codigo As Integer = -1
    Dim Form As FormDatas

    Public Sub New()
        Directory.CreateDirectory(Carpeta)
        For Each clave In {"HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions", "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\GalreVio\InstalledVersions"}
            Restaurar.Add(FijarValor(clave, "11.3.0", Nothing))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is closed before the registry values are put back.
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.Close()
        Restaurar.Reverse()
        Restaurar.ForEach(Sub(r) r())
        Directory.Delete(Carpeta, True)
    End Sub

    Public Sub Finish(iVal As Integer) Implements cPluginCallback.Finish
        Codigo = iVal
    End Sub

    ''' <summary>
    ''' Muro de 2 x 3 m en el plano XZ apoyado en sus dos puntos inferiores: DEAD pesa 25 x 0,2 x 6
    ''' = 30 kN y VIENTO empuja 10 kN/m² según su eje local 3, -Y. C1 = DEAD + 1,5 VIENTO.
    ''' </summary>
    Private Function Modelo(Analizar As Boolean, Optional Guardar As Boolean = True) As cSapModel
        ' Each call starts a new program instance through its ProgID.
        Dim m As cSapModel = New Helper().CreateObjectProgID("CSI.ETABS.API.ETABSObject").SapModel
        m.InitializeNewModel(eUnits.kN_m_C)
        m.PropMaterial.SetMaterial("H", eMatType.Concrete)
        m.PropMaterial.SetWeightAndMass("H", 1, 25)
        m.PropArea.SetWall("M", eWallPropType.Specified, eShellType.ShellThin, "H", 0.2)
        m.LoadPatterns.Add("DEAD", eLoadPatternType.Dead, 1)
        m.LoadPatterns.Add("VIENTO", eLoadPatternType.Other, 0)
        m.RespCombo.Add("C1", 0)
        m.RespCombo.SetCaseList("C1", eCNameType.LoadCase, "DEAD", 1)
        m.RespCombo.SetCaseList("C1", eCNameType.LoadCase, "VIENTO", 1.5)
        m.RespCombo.Add("C2", 0)
        m.RespCombo.SetCaseList("C2", eCNameType.LoadCase, "DEAD", 1)
        ' The corners span 2 m in X and 3 m in Z at Y = 0. Points 1 and 2, the two at the base,
        ' are restrained below.
        m.AreaObj.AddByCoord(4, {0, 2, 2, 0}, {0, 0, 0, 0}, {0, 0, 3, 3}, "", "M", "A", "Global")
        m.AreaObj.SetLoadUniform("A", "VIENTO", 10, 3, True, "Local")
        For Each p In {"1", "2"}
            m.PointObj.SetRestraint(p, {True, True, True, True, True, True}, eItemType.Objects)
        Next
        ' Without saving, the analysis is expected to fail, which one test depends on.
        If Guardar Then m.File.Save(Path.Combine(Carpeta, "modelo.txt"))
        If Analizar Then m.Analyze.RunAnalysis()
        ' Units are switched after the model is built, so tests can check that the plugin hands
        ' back kip_in_F while its table shows kN.
        m.SetPresentUnits(eUnits.kip_in_F)
        Return m
    End Function

    Private Sub Arrancar(m As cSapModel)
        Dim plugin As New cPlugin
        plugin.Main(m, Me)
        ' Single fails if the plugin opened no FormDatas or more than one.
        Form = Application.OpenForms.OfType(Of FormDatas).Single()
    End Sub

    Private Shared Function Items(l As CheckedListBox) As String()
        Return l.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
    End Function

    <Fact>
    Public Sub MuestraLasReaccionesDeLoMarcado()
        Arrancar(Modelo(True))

        Assert.Equal({"DEAD", "VIENTO"}, Items(Form.chlbCases))
        Assert.Equal({"C1", "C2"}, Items(Form.chlbCombos))
        Assert.Equal({"1", "2"}, Items(Form.chlbJoints))
        ' 2 supports x 2 combinations checked by default gives 4 rows. Checking both cases makes
        ' it 2 x 4 = 8 rows.
        Assert.Equal(4, Form.Dt.Rows.Count)
        Assert.Equal("Casos de carga seleccionados: 4", Form.lbInfo.Text)
        Dim fila As DataRow = Form.Dt.Rows(0)
        Assert.Equal({"1", "C1"}, {fila("Apoyo"), fila("Caso de Carga")})
        ' 10 kN/m² x 6 m² = 60 kN, so 30 kN per support x 1,5 = 45. DEAD gives 30/2 = 15, and 45 x
        ' 1,5 m = 67,5.
        Assert.Equal(45.0, CDbl(fila("Fy (kN)")), 6)
        Assert.Equal(15.0, CDbl(fila("Fz (kN)")), 6)
        Assert.Equal(-67.5, CDbl(fila("Mx (kNm)")), 6)

        Form.btCheckAllCases.PerformClick()
        Assert.Equal(8, Form.Dt.Rows.Count)
        Form.btUnCheckAllJoints.PerformClick()
        Assert.Equal(0, Form.Dt.Rows.Count)
        ' An empty table disables Next.
        Assert.False(Form.btNext.Enabled)
    End Sub

    <Fact>
    Public Sub SinActualizacionAutomaticaEsperaAlBotonActualizar()
        Arrancar(Modelo(True))
        ' With auto-update off, the table changes only when btUpdate is clicked.
        Form.chAutoUpdate.Checked = False

        Form.btCheckAllCases.PerformClick()
        Assert.Equal(4, Form.Dt.Rows.Count)
        Assert.False(Form.btNext.Enabled)
        Form.btUpdate.PerformClick()
        Assert.Equal(8, Form.Dt.Rows.Count)
        Assert.True(Form.btNext.Enabled)
    End Sub

    <Fact>
    Public Sub UnModeloSinResultadosSeAnalizaDesdeElBoton()
        Arrancar(Modelo(False))
        ' A model without results shows the analysis button and an empty table.
        Assert.True(Form.btRunAnalysis.Visible)
        Assert.Equal(0, Form.Dt.Rows.Count)

        Form.btRunAnalysis.PerformClick()
        Assert.False(Form.btRunAnalysis.Visible)
        Assert.Equal(4, Form.Dt.Rows.Count)
    End Sub

    <Fact>
    Public Sub UnModeloSinGuardarNoSeAnaliza()
        Arrancar(Modelo(False, False))

        Dim textos = Mensajes(Sub() Form.btRunAnalysis.PerformClick())
        Assert.StartsWith("Ocurrió un error durante la ejecución del análisis del modelo", Assert.Single(textos))
        ' The button stays visible so that the analysis can be retried.
        Assert.True(Form.btRunAnalysis.Visible)
    End Sub

    <Fact>
    Public Sub EnviaLasReaccionesAGalrevioYDevuelveElControl()
        ' "Archivos": el programa que abriría la ruta con espacios si no fuera entre comillas.
        Dim galrevio As String = Path.Combine(Carpeta, "Archivos de programa", "Galrevio.sh")
        Dim recibido As String = Path.Combine(Carpeta, "recibido.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(galrevio))
        ' Both stubs write their first argument to recibido. A launch that splits the path at its
        ' spaces would run the Archivos stub with the wrong argument, and the check on recibido
        ' would then fail.
        For Each exe In {galrevio, Path.Combine(Carpeta, "Archivos")}
            File.WriteAllText(exe, "#!/bin/sh" & vbLf & "echo ""$1"" > " & recibido & vbLf)
            Process.Start("chmod", "+x """ & exe & """").WaitForExit()
        Next
        Restaurar.Add(FijarValor("HKEY_LOCAL_MACHINE\SOFTWARE\GalreVio\InstalledVersions", "11.3.0", galrevio))
        Dim m = Modelo(True)
        Arrancar(m)
        ' The registered version is listed with a v prefix.
        Assert.Equal({"v11.3.0"}, Form.cbShcVersions.Items.Cast(Of String).ToArray())

        Form.btNext.PerformClick()

        Dim fichero As String = Path.Combine(Path.GetTempPath(), "ETABSTOSHC_CIMA")
        ' Trim removes the newline that echo adds.
        Assert.Equal(fichero, File.ReadAllText(recibido).Trim())
        Dim lineas = File.ReadAllLines(fichero)
        Assert.Equal("Mod&ETABSTOSHC_CIMA$", lineas(0))
        Assert.StartsWith("WinPos&", lineas(1))
        ' After the Mod and WinPos lines come 4 data rows, one for each table row. The first
        ' repeats 45, 15 and -67,5 for support 1 under C1.
        Assert.Equal(6, lineas.Length)
        Assert.Equal("ETABSTOSHC_CIMA&1&C1&0&45&15&-67.5&0&0&$", lineas(2))
        Assert.True(Form.IsDisposed)
        ' Finish(0) is reported, and the model's units are back to those set in Modelo.
        Assert.Equal(0, Codigo)
        Assert.Equal(eUnits.kip_in_F, m.GetPresentUnits())
    End Sub

    <Fact>
    Public Sub LaAyudaSeAbreYCerrarDevuelveElControl()
        Dim m = Modelo(True)
        Arrancar(m)

        ' imagHelp has no PerformClick, so its protected OnClick is invoked by reflection.
        ConDialogo(Of FormHelp)(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.imagHelp, {EventArgs.Empty}),
                                Sub(h) h.btCerrar.PerformClick())
        ' Closing the help dialog must not finish the plugin. Only closing the main form does.
        Assert.Equal(-1, Codigo)
        Form.Close()
        Assert.Equal(0, Codigo)
        Assert.Equal(eUnits.kip_in_F, m.GetPresentUnits())
    End Sub

    <Fact>
    Public Sub SinGalrevioInstaladoLoDiceYNoEnvia()
        Arrancar(Modelo(True))
        ' With no version registered, nothing is selected.
        Assert.Equal(-1, Form.ShcVersionToOpenIndex)

        Dim textos = Mensajes(Sub() Form.btNext.PerformClick())
        Assert.StartsWith("La acción no se puede completar porque no se encontró ninguna versión de GalreVio", Assert.Single(textos))
        Assert.False(Form.IsDisposed)
        ' The form stays open and Finish is never called.
        Assert.Equal(-1, Codigo)
    End Sub

End Class
