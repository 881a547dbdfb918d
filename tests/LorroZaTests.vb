
''' <summary>
''' Drives the wall-model form from a key&amp;value$ data file through loading, connecting to the
''' analysis program, generating the model and exporting support reactions. Arrancar writes the
''' file, hands its path to the form's assembly and shows the default MainForm instance, as the
''' program does at startup. Generar adds a model path and clicks the generate button. The
''' connection lives in the shared fields myCsiObject and myCsiModel, and the form is the default
''' instance, so all three outlive a test. Dispose clears them so that each test starts unconnected.
''' Reaccion reads the analysed model back to check the applied loads.
''' </summary>
Public Class LorroZaTests
    Implements IDisposable

    ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "LorroZaTests")
    ReadOnly Datos As String = Path.Combine(Carpeta, "muro.txt")
    Const Trasdos As String = "Empuje de terreno en trasdós"
    Const Sobrecarga As String = "Sobrecarga uniformemente distribuida"

    Public Sub New()
        Directory.CreateDirectory(Carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' These are shared and outlive the form, so a connection left from one test would
        ' otherwise be seen by the next.
        LorroZa.MainForm.myCsiModel = Nothing
        LorroZa.MainForm.myCsiObject = Nothing
        ' Clearing the default instance makes the next Arrancar build a new form instead of
        ' reusing a disposed one.
        LorroZa.My.MyProject.Forms.MainForm = Nothing
        Directory.Delete(Carpeta, True)
    End Sub

    ''' <summary>
    ''' Pantalla de 4 m sobre una base de 0,5 m, 0,4 m abajo y 0,3 m arriba: empuje de trasdós en
    ''' dos puntos (20 a 0,5 m y 10 a 2,5 m sobre la base del modelo), una sobrecarga de 5 a 1,5 m
    ''' y una carga adicional de 12 kN a 2 m.
    ''' </summary>
    Private Sub EscribirDatos(Programa As String)
        ' Each count line, such as cIntTerrTrasdos&2, is followed by that many H/P pairs, and
        ' cIntScUnifInf&1 is followed by one pair, H&2 P&5.
        File.WriteAllLines(Datos, {
            "SCMCONCSIFileCode&3$", "SCMCONCSIAppType&tNac$", "SCMCONCSICenterPosX&600$", "SCMCONCSICenterPosY&400$",
            "SCMCONCSIExpTo&" & Programa & "$", "SCMCONCSICoefIncGraf&0.016$", "SCMCONCSIAltPant&4$", "SCMCONCSIEspBase&0.5$",
            "SCMCONCSIEspTopPant&0.3$", "SCMCONCSIEspBotPant&0.4$", "SCMCONCSIDistMedPant&0.05$", "SCMCONCSImcDistTopS2&0$",
            "SCMCONCSImcIncH&0$", "SCMCONCSIHGON&25000$", "SCMCONCSIcIntPantalla&0$",
            "SCMCONCSIcIntTerrTrasdos&2$", "H&1$", "P&20$", "H&3$", "P&10$",
            "SCMCONCSITTAdicResul&12$", "SCMCONCSITTAdicBrazo&0.5$", "SCMCONCSITTAdicPosic&2$",
            "SCMCONCSIcIntTerrIntrados&0$", "SCMCONCSIcIntAguaTrasdos&0$", "SCMCONCSIcIntAguaIntrados&0$", "SCMCONCSIcIntScLin&0$",
            "SCMCONCSIcIntScUnifFin&0$", "SCMCONCSIcIntScUnifInf&1$", "H&2$", "P&5$", "SCMCONCSIcIntSismo&0$"})
    End Sub

    ''' <summary>Arranca MainForm como lo hace el programa: instancia por defecto y el fichero como argumento.</summary>
    Private Function Arrancar(Optional Programa As String = "ETABS") As LorroZa.MainForm
        EscribirDatos(Programa)
        FijarArgumentos(GetType(LorroZa.MainForm).Assembly, Datos)
        ' Reading the default instance is needed because the program's own code reaches the form
        ' through it.
        Dim f As LorroZa.MainForm = LorroZa.My.MyProject.Forms.MainForm
        f.Show()
        Return f
    End Function

    Private Function Generar() As LorroZa.MainForm
        Dim f = Arrancar()
        f.edModelPath.Text = Carpeta
        f.btGenModel.PerformClick()
        Return f
    End Function

    ''' <summary>Suma de la reacción k (0 a 5) de todos los apoyos para un caso.</summary>
    Private Shared Function Reaccion(m As cSapModel, Caso As String, k As Integer) As Double
        Dim n As Integer, puntos() As String = Nothing, suma As Double
        ' The case is selected first so that JointReact reports results for it.
        m.Results.Setup.SetCaseSelectedForOutput(Caso)
        m.PointObj.GetNameList(n, puntos)
        For Each p In puntos
            Dim r As Integer, o(), e(), c(), st() As String, sn(), f1(), f2(), f3(), m1(), m2(), m3() As Double
            m.Results.JointReact(p, eItemTypeElm.ObjectElm, r, o, e, c, st, sn, f1, f2, f3, m1, m2, m3)
            For j = 0 To r - 1
                ' The array literal is rebuilt for each row. Its k-th array is taken, then that
                ' array's j-th value.
                If c(j) = Caso Then suma += {f1, f2, f3, m1, m2, m3}(k)(j)
            Next
        Next
        Return suma
    End Function

    <Theory>
    <InlineData("ETABS", "CSI.ETABS.API.ETABSObject")>
    <InlineData("SAP2000", "CSI.SAP2000.API.SapObject")>
    Public Sub CargaElMuroYConectaConElPrograma(Programa As String, ProgID As String)
        Dim f = Arrancar(Programa)

        ' AllowPaint is private, so it is read by reflection.
        Assert.True(CBool(GetType(LorroZa.MainForm).GetField("AllowPaint", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
        Assert.Equal({Trasdos, Sobrecarga}, f.chlbLoadCases.Items.Cast(Of String).ToArray())
        ' These are the interval defaults that the form shows after loading this file.
        Assert.Equal({"0.2", "0.18"}, {f.edIntX.Text, f.edIntZ.Text})
        Assert.Equal(ProgID, LorroZa.MainForm.myCsiObject.ProgID)
        Assert.True(LorroZa.MainForm.myCsiObject.Iniciado)
        Assert.Contains("versión 17 de " & Programa, f.lbVersion.Text)
    End Sub

    <Fact>
    Public Sub UnFicheroMalFormadoNoSeCarga()
        ' The middle line has no & separator, so the whole load must fail.
        File.WriteAllLines(Datos, {"SCMCONCSIFileCode&3$", "fila sin separador", "SCMCONCSIAppType&tNac$"})
        Using f As New LorroZa.MainForm
            Assert.False(f.LoadData(Datos))
            ' Sin un recuento, aunque una carga anterior sí lo tuviera.
            EscribirDatos("ETABS")
            Assert.True(f.LoadData(Datos))
            ' Removing the count line leaves the H&2 and P&5 pair without a count, and the same
            ' form instance must still reject the file.
            File.WriteAllLines(Datos, File.ReadAllLines(Datos).Where(Function(l) Not l.StartsWith("SCMCONCSIcIntScUnifInf")))
            Assert.False(f.LoadData(Datos))
        End Using
    End Sub

    <Fact>
    Public Sub SinConexionMuestraElError()
        ' An unknown program name must give exactly one error message and no connection object.
        Dim textos = Mensajes(Sub() Arrancar("Otro"))

        Assert.StartsWith("Ocurrió un error al intentar inicializar el plugins", Assert.Single(textos))
        Assert.Null(LorroZa.MainForm.myCsiObject)
    End Sub

    <Fact>
    Public Sub SinArgumentoTermina()
        Dim exe As String = GetType(LorroZa.MainForm).Assembly.Location
        ' Started with no arguments, the program must exit within 60 s rather than wait.
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Assert.True(p.WaitForExit(60000))
        End Using
    End Sub

    <Fact>
    Public Sub GeneraElModeloDelMuroGuardadoYAnalizado()
        Dim f = Generar()
        Dim m As cSapModel = LorroZa.MainForm.myCsiModel

        ' The button text, leading spaces included, changes once a model exists.
        Assert.Equal("         Actualizar Modelo", f.btGenModel.Text)
        Dim n As Integer, nombres() As String = Nothing
        m.LoadCases.GetNameList(n, nombres)
        Assert.Equal({"DEAD", Trasdos, Sobrecarga}, nombres)
        m.RespCombo.GetNameList(n, nombres)
        Assert.Equal({"D + ET", "1,2D + 1,6ET"}, nombres)
        ' 5 franjas de 0,2 m por 23 bandas de 0,18 m (la última de 0,04 m).
        Dim puntos() As String = Nothing
        ' Areas are named strip-band from zero, so 4-22 is the last one. GetPoints returns 0 when
        ' the area exists. With 0,18 m bands, 22 x 0,18 = 3,96 m.
        Assert.Equal(0, m.AreaObj.GetPoints("4-22", n, puntos))
        Assert.NotEqual(0, m.AreaObj.GetPoints("5-0", n, puntos))
        m.PointObj.GetNameList(n, nombres)
        Dim apoyos = nombres.Where(Function(p)
                                       Dim r() As Boolean = Nothing
                                       m.PointObj.GetRestraint(p, r)
                                       Return r.All(Function(x) x)
                                   End Function)
        ' Supports are the points with all six restraints. Five strips have 6 edge points at the
        ' base.
        Assert.Equal(6, apoyos.Count())
        Assert.True(File.Exists(Path.Combine(Carpeta, "Mi_Modelo")))
        ' A locked model is one that has been analysed.
        Assert.True(m.GetModelIsLocked())
        ' Sobrecarga: 5 kN/m² en la banda de 1,44 a 1,62 m de 1 m de ancho.
        Assert.Equal(-0.9, Reaccion(m, Sobrecarga, 1), 6)
        ' Trasdós: 20 x 0,18 + 10 x 0,18 más los 12 kN de la carga adicional.
        Assert.Equal(-17.4, Reaccion(m, Trasdos, 1), 6)
    End Sub

    <Fact>
    Public Sub EnviaLasReaccionesDeLaBaseYVuelve()
        Dim f = Generar()
        ' The file is deleted first so that a file left from an earlier run cannot satisfy the
        ' checks.
        Dim fichero As String = Path.Combine(Path.GetTempPath(), "CSITOSHC_CYVIVIK"), filas As Integer
        File.Delete(fichero)

        ' The first action opens the FormData dialog, and the second runs against it while it is
        ' open.
        ConDialogo(Of LorroZa.FormData)(Sub() f.btSendToGalrevio.PerformClick(),
                                Sub(d)
                                    ' Only the first combination is checked by default.
                                    Assert.Equal({"D + ET"}, d.chlbCombos.CheckedItems.Cast(Of String).ToArray())
                                    Assert.Equal(6, d.chlbJoints.CheckedItems.Count)
                                    Assert.Equal(6, d.DataGridView.RowCount)
                                    Assert.True(d.ExportDatas())
                                    ' Desmarcar el apoyo ya seleccionado también rehace la tabla.
                                    d.chlbJoints.SelectedIndex = 0
                                    d.chlbJoints.SetItemChecked(0, False)
                                    Application.DoEvents()
                                    filas = d.DataGridView.RowCount
                                    d.btBack.PerformClick()
                                End Sub)

        ' filas was captured inside the dialog lambda. Unchecking one of the 6 supports leaves 5
        ' rows.
        Assert.Equal(5, filas)
        Assert.True(f.Visible)
        Dim lineas = File.ReadAllLines(fichero)
        Assert.Equal("Mod&CSITOSHC_CYVIVIK$", lineas(1))
        Assert.Equal("CSITOSHC_CYVIVIKcComb&6$", lineas(5))
        ' Six header lines, with cComb&6 at index 5, followed by 6 data rows gives 12 lines.
        Assert.Equal(12, lineas.Length)
        ' Field 4 of each data row is parsed with the current culture. The expected total is -17,4
        ' + -0,9 = -18,3.
        Dim total = lineas.Skip(6).Sum(Function(l) Double.Parse(l.Split("&"c)(4), Globalization.CultureInfo.CurrentCulture))
        Assert.Equal(-17.4 - 0.9, total, 6)
    End Sub

    <Fact>
    Public Sub CierraElModeloSoloTrasConfirmar()
        Dim f = Generar()

        ' Answering No must leave the connection in place.
        Dim textos = Mensajes(Sub() f.btCloseModel.PerformClick(), DialogResult.No)
        Assert.StartsWith("Esta acción cerrará el modelo de ETABS actual sin guardar los cambios realizados", Assert.Single(textos))
        Assert.NotNull(LorroZa.MainForm.myCsiObject)
        ' A reference is kept so that the old object can be checked after the shared field is
        ' cleared.
        Dim programa = LorroZa.MainForm.myCsiObject
        Mensajes(Sub() f.btCloseModel.PerformClick(), DialogResult.Yes)
        Assert.Null(LorroZa.MainForm.myCsiObject)
        Assert.False(programa.Iniciado)
        Assert.Equal("      Generar Modelo", f.btGenModel.Text)
    End Sub

    <Fact>
    Public Sub LosIntervalosSeAjustanASusLimites()
        Dim f = Arrancar()
        ' OnLeave is protected, so it is called by reflection to simulate leaving a text box.
        Dim Salir = Sub(t As TextBox) GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {EventArgs.Empty})

        f.edIntX.Text = "5"
        f.edIntZ.Text = "0.01"
        Salir(f.edIntX)
        ' Leaving one box adjusts both: 5 is capped to 1 and 0.01 is raised to 0.09.
        Assert.Equal({"1", "0.09"}, {f.edIntX.Text, f.edIntZ.Text})
        f.edIntX.Text = "abc"
        Salir(f.edIntZ)
        ' Non-numeric text falls back to the 0.2 default.
        Assert.Equal("0.2", f.edIntX.Text)
    End Sub

End Class
