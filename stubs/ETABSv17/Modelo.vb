' SUSTITUTO DE ETABS: no es la API de ETABS v17. El modelo guarda lo que se le da (valores en kN
' y m; las unidades activas se recuerdan pero no se convierten) y lo escribe y lee en un formato
' de líneas propio de este sustituto.

Public Class cSapModel
    Friend Unidades As eUnits = eUnits.kip_in_F
    Friend Bloqueado As Boolean
    Friend Ruta As String = ""
    Friend Pesos As New Dictionary(Of String, Double)
    Friend Patrones As New List(Of String)
    Friend PesoPropio As New Dictionary(Of String, Double)
    Friend Combos As New List(Of String)
    Friend Factores As New Dictionary(Of String, Dictionary(Of String, Double))
    Friend Muros As New Dictionary(Of String, Tuple(Of String, Double))
    Friend Puntos As New List(Of String)
    Friend Coordenadas As New Dictionary(Of String, Double())
    Friend Apoyos As New Dictionary(Of String, Boolean())
    Friend Areas As New List(Of String)
    Friend AreaProp As New Dictionary(Of String, String)
    Friend AreaPuntos As New Dictionary(Of String, String())
    Friend CargasArea As New Dictionary(Of String, List(Of Double()))
    Friend CargasPunto As New Dictionary(Of String, Double())
    Friend SalidaCasos As New HashSet(Of String)
    Friend SalidaCombos As New HashSet(Of String)
    Friend Reacciones As New Dictionary(Of String, Dictionary(Of String, Double()))

    Public ReadOnly Property File As New cFile(Me)
    Public ReadOnly Property PropMaterial As New cPropMaterial(Me)
    Public ReadOnly Property PropArea As New cPropArea(Me)
    Public ReadOnly Property LoadPatterns As New cLoadPatterns(Me)
    Public ReadOnly Property LoadCases As New cLoadCases(Me)
    Public ReadOnly Property RespCombo As New cCombo(Me)
    Public ReadOnly Property AreaObj As New cAreaObj(Me)
    Public ReadOnly Property PointObj As New cPointObj(Me)
    Public ReadOnly Property View As New cView
    Public ReadOnly Property Analyze As New cAnalyze(Me)
    Public ReadOnly Property Results As New cAnalysisResults(Me)

    ''' <summary>Vacía el modelo, lo desbloquea y fija sus unidades.</summary>
    Public Function InitializeNewModel(Optional ByVal Units As eUnits = eUnits.kip_in_F) As Integer
        Vaciar()
        Unidades = Units
        Return 0
    End Function

    Friend Sub Vaciar()
        For Each d As Object In New Object() {Pesos, Patrones, PesoPropio, Combos, Factores, Muros, Puntos, Coordenadas, Apoyos, Areas, AreaProp, AreaPuntos, CargasArea, CargasPunto, SalidaCasos, SalidaCombos, Reacciones}
            d.Clear()
        Next
        Bloqueado = False
    End Sub

    Public Function GetPresentUnits() As eUnits
        Return Unidades
    End Function

    Public Function SetPresentUnits(ByVal Units As eUnits) As Integer
        Unidades = Units
        Return 0
    End Function

    Public Function GetModelIsLocked() As Boolean
        Return Bloqueado
    End Function

    ''' <summary>Devuelve el nombre del punto en esas coordenadas, creándolo ("1", "2", …) si no existe.</summary>
    Friend Function Punto(x As Double, y As Double, z As Double) As String
        For Each p In Puntos
            Dim c = Coordenadas(p)
            If Math.Abs(c(0) - x) < 0.000001 AndAlso Math.Abs(c(1) - y) < 0.000001 AndAlso Math.Abs(c(2) - z) < 0.000001 Then Return p
        Next
        Dim nombre As String = (Puntos.Count + 1).ToString
        Puntos.Add(nombre)
        Coordenadas(nombre) = {x, y, z}
        Return nombre
    End Function

    Friend Shared Function Clave(a As String, b As String) As String
        Return a & vbTab & b
    End Function

    ''' <summary>
    ''' Reacciones por equilibrio estático: la resultante de cada caso de carga y su momento
    ''' respecto al centroide de los puntos con apoyo se reparten por igual, con signo contrario,
    ''' entre esos puntos. Una combinación es la suma factorizada de sus casos.
    ''' </summary>
    Friend Sub CalcularReacciones()
        ' The reactions here come only from static equilibrium. ETABS instead obtains reactions
        ' from a stiffness analysis of the structure, so they differ between supports whenever the
        ' stiffness or geometry is uneven.
        Reacciones.Clear()
        Dim apoyados = Puntos.Where(Function(p) Apoyos.ContainsKey(p) AndAlso Apoyos(p).Any(Function(r) r)).ToList()
        Dim centro(2) As Double
        For Each p In apoyados
            For k = 0 To 2 : centro(k) += Coordenadas(p)(k) / apoyados.Count : Next
        Next
        For Each caso In Patrones
            Dim total(5) As Double
            For Each a In Areas
                Dim pts = AreaPuntos(a).Select(Function(p) Coordenadas(p)).ToArray()
                Dim normal = Vectorial(Resta(pts(1), pts(0)), Resta(pts(2), pts(1)))
                Dim doble(2) As Double
                Dim g(2) As Double
                For i = 0 To pts.Length - 1
                    Dim s = Vectorial(pts(i), pts((i + 1) Mod pts.Length))
                    For k = 0 To 2 : doble(k) += s(k) : g(k) += pts(i)(k) / pts.Length : Next
                Next
                Dim area As Double = Modulo(doble) / 2
                Dim largo As Double = Modulo(normal)
                Dim f(2) As Double
                Dim clv = Clave(a, caso)
                If CargasArea.ContainsKey(clv) Then
                    For Each c In CargasArea(clv)
                        For k = 0 To 2 : f(k) += c(0) * area * normal(k) / largo : Next
                    Next
                End If
                Dim muro = Muros(AreaProp(a))
                f(2) -= PesoPropio(caso) * If(Pesos.ContainsKey(muro.Item1), Pesos(muro.Item1), 0) * muro.Item2 * area
                Sumar(total, g, centro, f, {0, 0, 0})
            Next
            For Each p In Puntos
                Dim clv = Clave(p, caso)
                If CargasPunto.ContainsKey(clv) Then
                    Dim v = CargasPunto(clv)
                    Sumar(total, Coordenadas(p), centro, {v(0), v(1), v(2)}, {v(3), v(4), v(5)})
                End If
            Next
            Dim fila As New Dictionary(Of String, Double())
            For Each p In apoyados
                fila(p) = total.Select(Function(t) -t / apoyados.Count).ToArray()
            Next
            Reacciones(caso) = fila
        Next
        For Each combo In Combos
            Dim fila As New Dictionary(Of String, Double())
            For Each p In apoyados
                Dim r(5) As Double
                For Each f In Factores(combo)
                    If Reacciones.ContainsKey(f.Key) Then
                        For k = 0 To 5 : r(k) += f.Value * Reacciones(f.Key)(p)(k) : Next
                    End If
                Next
                fila(p) = r
            Next
            Reacciones(combo) = fila
        Next
    End Sub

    Private Shared Sub Sumar(total() As Double, punto() As Double, centro() As Double, f() As Double, m() As Double)
        Dim momento = Vectorial(Resta(punto, centro), f)
        For k = 0 To 2
            total(k) += f(k)
            total(k + 3) += momento(k) + m(k)
        Next
    End Sub

    Private Shared Function Resta(a() As Double, b() As Double) As Double()
        Return {a(0) - b(0), a(1) - b(1), a(2) - b(2)}
    End Function

    Private Shared Function Vectorial(a() As Double, b() As Double) As Double()
        Return {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
    End Function

    Private Shared Function Modulo(a() As Double) As Double
        Return Math.Sqrt(a(0) * a(0) + a(1) * a(1) + a(2) * a(2))
    End Function
End Class

''' <summary>Fichero del modelo: una línea por dato, campos separados por tabuladores.</summary>
Public Class cFile
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    Public Function NewBlank() As Integer
        M.Vaciar()
        Return 0
    End Function

    ''' <summary>Escribe todo el modelo en FileName (o en la última ruta) y recuerda la ruta.</summary>
    Public Function Save(Optional ByVal FileName As String = "") As Integer
        If FileName <> "" Then M.Ruta = FileName
        If M.Ruta = "" Then Return 1
        Dim l As New List(Of String) From {L_("UNIDADES", CInt(M.Unidades))}
        For Each p In M.Pesos : l.Add(L_("MATERIAL", p.Key, p.Value)) : Next
        For Each p In M.Patrones : l.Add(L_("PATRON", p, M.PesoPropio(p))) : Next
        For Each c In M.Combos
            l.Add(L_("COMBO", c))
            For Each f In M.Factores(c) : l.Add(L_("FACTOR", c, f.Key, f.Value)) : Next
        Next
        For Each w In M.Muros : l.Add(L_("MURO", w.Key, w.Value.Item1, w.Value.Item2)) : Next
        For Each p In M.Puntos : l.Add(L_("PUNTO", p, M.Coordenadas(p)(0), M.Coordenadas(p)(1), M.Coordenadas(p)(2))) : Next
        For Each a In M.Apoyos : l.Add(L_("APOYO", a.Key, String.Join(",", a.Value))) : Next
        For Each a In M.Areas : l.Add(L_("AREA", a, M.AreaProp(a), String.Join(",", M.AreaPuntos(a)))) : Next
        For Each c In M.CargasArea
            For Each v In c.Value : l.Add(L_("CARGA_AREA", c.Key, v(0), v(1))) : Next
        Next
        For Each c In M.CargasPunto : l.Add(L_("CARGA_PUNTO", c.Key, String.Join(",", c.Value.Select(Function(v) v.ToString("R", CultureInfo.InvariantCulture))))) : Next
        If M.Bloqueado Then l.Add("ANALIZADO")
        Try
            IO.File.WriteAllLines(M.Ruta, l)
        Catch ex As Exception
            Return 1
        End Try
        Return 0
    End Function

    Private Shared Function L_(ParamArray campos() As Object) As String
        Return String.Join(vbTab, campos.Select(Function(c) If(TypeOf c Is Double, CDbl(c).ToString("R", CultureInfo.InvariantCulture), c.ToString)))
    End Function

    ''' <summary>Lee un modelo escrito por Save; uno analizado vuelve con sus resultados.</summary>
    Public Function OpenFile(ByVal FileName As String) As Integer
        If Not IO.File.Exists(FileName) Then Return 1
        M.Vaciar()
        M.Ruta = FileName
        Dim N = Function(s As String) Double.Parse(s, CultureInfo.InvariantCulture)
        For Each linea In IO.File.ReadAllLines(FileName)
            Dim c = linea.Split(vbTab)
            Select Case c(0)
                Case "UNIDADES" : M.Unidades = CType(CInt(c(1)), eUnits)
                Case "MATERIAL" : M.Pesos(c(1)) = N(c(2))
                Case "PATRON" : M.Patrones.Add(c(1)) : M.PesoPropio(c(1)) = N(c(2))
                Case "COMBO" : M.Combos.Add(c(1)) : M.Factores(c(1)) = New Dictionary(Of String, Double)
                Case "FACTOR" : M.Factores(c(1))(c(2)) = N(c(3))
                Case "MURO" : M.Muros(c(1)) = Tuple.Create(c(2), N(c(3)))
                Case "PUNTO" : M.Puntos.Add(c(1)) : M.Coordenadas(c(1)) = {N(c(2)), N(c(3)), N(c(4))}
                Case "APOYO" : M.Apoyos(c(1)) = c(2).Split(","c).Select(Function(b) Boolean.Parse(b)).ToArray()
                Case "AREA" : M.Areas.Add(c(1)) : M.AreaProp(c(1)) = c(2) : M.AreaPuntos(c(1)) = c(3).Split(","c)
                Case "CARGA_AREA"
                    Dim clv = cSapModel.Clave(c(1), c(2))
                    If Not M.CargasArea.ContainsKey(clv) Then M.CargasArea(clv) = New List(Of Double())
                    M.CargasArea(clv).Add({N(c(3)), N(c(4))})
                Case "CARGA_PUNTO" : M.CargasPunto(cSapModel.Clave(c(1), c(2))) = c(3).Split(","c).Select(N).ToArray()
                Case "ANALIZADO"
                    M.CalcularReacciones()
                    M.Bloqueado = True
            End Select
        Next
        Return 0
    End Function
End Class

Public Class cPropMaterial
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    ''' <summary>
    ''' This stub ignores MatType and only adds the name with zero weight, keeping any weight
    ''' already set. ETABS creates the material with default properties for the given type and
    ''' resets an existing one to those defaults.
    ''' </summary>
    Public Function SetMaterial(ByVal Name As String, ByVal MatType As eMatType) As Integer
        If Not M.Pesos.ContainsKey(Name) Then M.Pesos(Name) = 0
        Return 0
    End Function

    ''' <summary>
    ''' This stub discards E, U and A and only checks that the material exists. ETABS stores them as
    ''' the material's isotropic properties.
    ''' </summary>
    Public Function SetMPIsotropic(ByVal Name As String, ByVal E As Double, ByVal U As Double, ByVal A As Double) As Integer
        Return If(M.Pesos.ContainsKey(Name), 0, 1)
    End Function

    ''' <summary>MyOption 1: Value es el peso por unidad de volumen.</summary>
    Public Function SetWeightAndMass(ByVal Name As String, ByVal MyOption As Integer, ByVal Value As Double) As Integer
        ' Only option 1 is accepted here. ETABS also accepts option 2, where Value is a mass per
        ' unit volume.
        If Not M.Pesos.ContainsKey(Name) OrElse MyOption <> 1 Then Return 1
        M.Pesos(Name) = Value
        Return 0
    End Function

    ''' <summary>
    ''' Every concrete argument is discarded here and only the material's existence is checked.
    ''' ETABS stores these values as the concrete's design and stress-strain properties.
    ''' </summary>
    Public Function SetOConcrete(ByVal Name As String, ByVal Fc As Double, ByVal IsLightweight As Boolean, ByVal FcsFactor As Double, ByVal SSType As Integer, ByVal SSHysType As Integer, ByVal StrainAtFc As Double, ByVal StrainUltimate As Double, ByVal FrictionAngle As Double, ByVal DilatationalAngle As Double, ByVal Temp As Double) As Integer
        Return If(M.Pesos.ContainsKey(Name), 0, 1)
    End Function
End Class

Public Class cPropArea
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    Public Function SetWall(ByVal Name As String, ByVal WallPropType As eWallPropType, ByVal ShellType As eShellType, ByVal MatProp As String, ByVal Thickness As Double) As Integer
        M.Muros(Name) = Tuple.Create(MatProp, Thickness)
        Return 0
    End Function
End Class

Public Class cLoadPatterns
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    ''' <summary>Cada patrón es también un caso de carga con su mismo nombre.</summary>
    Public Function Add(ByVal Name As String, ByVal MyType As eLoadPatternType, Optional ByVal SelfWTMultiplier As Double = 0, Optional ByVal AddLoadCase As Boolean = True) As Integer
        ' This stub ignores MyType and AddLoadCase, and every pattern still acts as a case of its
        ' own name. ETABS adds a linear static case only when AddLoadCase is True.
        If M.Patrones.Contains(Name) Then Return 1
        M.Patrones.Add(Name)
        M.PesoPropio(Name) = SelfWTMultiplier
        Return 0
    End Function
End Class

Public Class cLoadCases
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    Public Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
        MyName = M.Patrones.ToArray()
        NumberNames = MyName.Length
        Return 0
    End Function
End Class

Public Class cCombo
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    ''' <summary>
    ''' This stub ignores ComboType, and the reaction calculation always treats a combination as a
    ''' factored sum of its cases. ETABS also offers envelope, absolute and SRSS combination types.
    ''' </summary>
    Public Function Add(ByVal Name As String, ByVal ComboType As Integer) As Integer
        If M.Combos.Contains(Name) Then Return 1
        M.Combos.Add(Name)
        M.Factores(Name) = New Dictionary(Of String, Double)
        Return 0
    End Function

    Public Function SetCaseList(ByVal Name As String, ByRef CNameType As eCNameType, ByVal CName As String, ByVal SF As Double) As Integer
        ' This stub ignores CNameType, and CName must be a load pattern, so another combination is
        ' rejected. ETABS can nest a combination inside another one when CNameType selects a
        ' combination.
        If Not M.Factores.ContainsKey(Name) OrElse Not M.Patrones.Contains(CName) Then Return 1
        M.Factores(Name)(CName) = SF
        Return 0
    End Function

    Public Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
        MyName = M.Combos.ToArray()
        NumberNames = MyName.Length
        Return 0
    End Function
End Class

Public Class cAreaObj
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    ''' <summary>Crea el área con sus puntos (uno por coordenada distinta) y devuelve su nombre en Name.</summary>
    Public Function AddByCoord(ByVal NumberPoints As Integer, ByRef X() As Double, ByRef Y() As Double, ByRef Z() As Double, ByRef Name As String, Optional ByVal PropName As String = "Default", Optional ByVal UserName As String = "", Optional ByVal CSys As String = "Global") As Integer
        ' This stub ignores CSys and always takes the coordinates as global. ETABS interprets them
        ' in the named coordinate system.
        If Not M.Muros.ContainsKey(PropName) Then Return 1
        Name = If(UserName <> "", UserName, (M.Areas.Count + 1).ToString)
        If M.Areas.Contains(Name) Then Return 1
        Dim pts(NumberPoints - 1) As String
        For i = 0 To NumberPoints - 1
            pts(i) = M.Punto(X(i), Y(i), Z(i))
        Next
        M.Areas.Add(Name)
        M.AreaProp(Name) = PropName
        M.AreaPuntos(Name) = pts
        Return 0
    End Function

    ''' <summary>Carga uniforme por patrón; Replace quita antes las que el área ya tenía en ese patrón.</summary>
    Public Function SetLoadUniform(ByVal Name As String, ByVal LoadPat As String, ByVal Value As Double, ByVal Dir As Integer, Optional ByVal Replace As Boolean = True, Optional ByVal CSys As String = "Global") As Integer
        ' This stub stores Dir, but the reaction calculation never reads it and applies Value
        ' along the normal of the area's first three points. CSys is ignored as well. ETABS
        ' applies the load in the direction Dir selects, for example gravity.
        If Not M.Areas.Contains(Name) OrElse Not M.Patrones.Contains(LoadPat) Then Return 1
        Dim clv = cSapModel.Clave(Name, LoadPat)
        If Replace OrElse Not M.CargasArea.ContainsKey(clv) Then M.CargasArea(clv) = New List(Of Double())
        M.CargasArea(clv).Add({Value, Dir})
        Return 0
    End Function

    Public Function GetPoints(ByVal Name As String, ByRef NumberPoints As Integer, ByRef Point() As String) As Integer
        If Not M.Areas.Contains(Name) Then Return 1
        Point = CType(M.AreaPuntos(Name).Clone(), String())
        NumberPoints = Point.Length
        Return 0
    End Function
End Class

Public Class cPointObj
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    Public Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
        MyName = M.Puntos.ToArray()
        NumberNames = MyName.Length
        Return 0
    End Function

    Public Function GetRestraint(ByVal Name As String, ByRef Value() As Boolean) As Integer
        If Not M.Puntos.Contains(Name) Then Return 1
        Value = If(M.Apoyos.ContainsKey(Name), CType(M.Apoyos(Name).Clone(), Boolean()), New Boolean(5) {})
        Return 0
    End Function

    Public Function SetRestraint(ByVal Name As String, ByRef Value() As Boolean, Optional ByVal ItemType As eItemType = eItemType.Objects) As Integer
        If Not M.Puntos.Contains(Name) Then Return 1
        M.Apoyos(Name) = CType(Value.Clone(), Boolean())
        Return 0
    End Function

    ''' <summary>Fuerzas F1, F2, F3 y momentos M1, M2, M3 en ejes globales, por patrón.</summary>
    Public Function SetLoadForce(ByVal Name As String, ByVal LoadPat As String, ByRef Value() As Double, Optional ByVal Replace As Boolean = False, Optional ByVal CSys As String = "Global") As Integer
        ' This stub ignores CSys and always takes the six components as global. ETABS interprets
        ' them in the named coordinate system.
        If Not M.Puntos.Contains(Name) OrElse Not M.Patrones.Contains(LoadPat) Then Return 1
        Dim clv = cSapModel.Clave(Name, LoadPat)
        Dim v(5) As Double
        If Not Replace AndAlso M.CargasPunto.ContainsKey(clv) Then v = CType(M.CargasPunto(clv).Clone(), Double())
        For k = 0 To 5 : v(k) += Value(k) : Next
        M.CargasPunto(clv) = v
        Return 0
    End Function
End Class

Public Class cView
    ''' <summary>
    ''' This stub does nothing and always returns 0. ETABS redraws its display windows.
    ''' </summary>
    Public Function RefreshView(Optional ByVal Window As Integer = 0, Optional ByVal Zoom As Boolean = True) As Integer
        Return 0
    End Function
End Class

Public Class cAnalyze
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    ''' <summary>Sólo un modelo guardado se analiza: calcula las reacciones, lo bloquea y lo guarda.</summary>
    Public Function RunAnalysis() As Integer
        If M.Ruta = "" Then Return 1
        M.CalcularReacciones()
        M.Bloqueado = True
        Return M.File.Save()
    End Function

    ''' <summary>Status 4: terminado; 1: sin ejecutar.</summary>
    Public Function GetCaseStatus(ByRef NumberItems As Integer, ByRef CaseName() As String, ByRef Status() As Integer) As Integer
        CaseName = M.Patrones.ToArray()
        NumberItems = CaseName.Length
        Status = CaseName.Select(Function(c) If(M.Bloqueado, 4, 1)).ToArray()
        Return 0
    End Function
End Class

Public Class cAnalysisResults
    Private ReadOnly M As cSapModel
    Public ReadOnly Property Setup As cAnalysisResultsSetup

    Friend Sub New(m As cSapModel)
        Me.M = m
        Setup = New cAnalysisResultsSetup(m)
    End Sub

    ''' <summary>
    ''' Una fila por caso y por combinación seleccionados para la salida, con la reacción del
    ''' nudo. Antes del análisis, o con un nudo desconocido, no hay filas.
    ''' </summary>
    Public Function JointReact(ByVal Name As String, ByVal ItemTypeElm As eItemTypeElm, ByRef NumberResults As Integer, ByRef Obj() As String, ByRef Elm() As String, ByRef LoadCase() As String, ByRef StepType() As String, ByRef StepNum() As Double, ByRef F1() As Double, ByRef F2() As Double, ByRef F3() As Double, ByRef M1() As Double, ByRef M2() As Double, ByRef M3() As Double) As Integer
        Dim casos As New List(Of String)
        Dim hayResultados As Boolean = M.Bloqueado AndAlso M.Puntos.Contains(Name)
        If hayResultados Then
            casos.AddRange(M.Patrones.Where(Function(c) M.SalidaCasos.Contains(c)))
            casos.AddRange(M.Combos.Where(Function(c) M.SalidaCombos.Contains(c)))
        End If
        NumberResults = casos.Count
        Dim r = casos.Select(Function(c) If(M.Reacciones(c).ContainsKey(Name), M.Reacciones(c)(Name), New Double(5) {})).ToArray()
        Obj = casos.Select(Function(c) Name).ToArray()
        Elm = CType(Obj.Clone(), String())
        LoadCase = casos.ToArray()
        StepType = casos.Select(Function(c) "").ToArray()
        StepNum = New Double(casos.Count - 1) {}
        F1 = r.Select(Function(v) v(0)).ToArray()
        F2 = r.Select(Function(v) v(1)).ToArray()
        F3 = r.Select(Function(v) v(2)).ToArray()
        M1 = r.Select(Function(v) v(3)).ToArray()
        M2 = r.Select(Function(v) v(4)).ToArray()
        M3 = r.Select(Function(v) v(5)).ToArray()
        Return If(hayResultados, 0, 1)
    End Function
End Class

Public Class cAnalysisResultsSetup
    Private ReadOnly M As cSapModel

    Friend Sub New(m As cSapModel)
        Me.M = m
    End Sub

    Public Function SetCaseSelectedForOutput(ByVal Name As String, Optional ByVal Selected As Boolean = True) As Integer
        Return Seleccionar(M.SalidaCasos, M.Patrones, Name, Selected)
    End Function

    Public Function SetComboSelectedForOutput(ByVal Name As String, Optional ByVal Selected As Boolean = True) As Integer
        Return Seleccionar(M.SalidaCombos, M.Combos, Name, Selected)
    End Function

    Private Shared Function Seleccionar(conjunto As HashSet(Of String), nombres As List(Of String), Name As String, Selected As Boolean) As Integer
        If Not nombres.Contains(Name) Then Return 1
        If Selected Then conjunto.Add(Name) Else conjunto.Remove(Name)
        Return 0
    End Function
End Class
