' SUSTITUTO DE REVIT: no es la API de Revit. Un documento es un fichero de texto de líneas
' separadas por tabuladores: FAMILIA nombre, PARAMETRO familia nombre valor (pies), NIVEL nombre
' cota (pies) y VIGA familia x1 y1 z1 x2 y2 z2 (vigas de la vista activa). Los cambios necesitan
' una transacción iniciada en su documento, como en Revit.

Namespace DB

    Public Class ElementSet
    End Class

    Public Class ElementId
    End Class

    Public Class View
        Public ReadOnly Property Id As New ElementId
    End Class

    Public Enum BuiltInCategory
        OST_StructuralFraming
    End Enum

    Public Enum BuiltInParameter
        LINE_LENGTH
    End Enum

    Public Enum FamilySource
        Project
        Family
    End Enum

    Public Interface IFamilyLoadOptions
        Function OnFamilyFound(familyInUse As Boolean, ByRef overwriteParameterValues As Boolean) As Boolean
        Function OnSharedFamilyFound(sharedFamily As Family, familyInUse As Boolean, ByRef source As FamilySource, ByRef overwriteParameterValues As Boolean) As Boolean
    End Interface

    Public Class Element
        Friend Documento As Document
        Public Property Name As String

        ''' <summary>Lanza la excepción de Revit cuando el documento no tiene una transacción iniciada.</summary>
        Friend Shared Sub ExigirTransaccion(doc As Document)
            If doc.Transaccion Is Nothing Then Throw New InvalidOperationException("Cannot modify the document for either a read-only external command is being executed, or changes to the document are temporarily disabled.")
        End Sub
    End Class

    Public Class Family
        Inherits Element
        Friend Valores As New Dictionary(Of String, Double)
    End Class

    Public Class Level
        Inherits Element
        Private _cota As Double

        Public Property Elevation As Double
            Get
                Return _cota
            End Get
            Set(value As Double)
                ExigirTransaccion(Documento)
                Dim anterior As Double = _cota
                Documento.Transaccion.Deshacer.Add(Sub() _cota = anterior)
                _cota = value
            End Set
        End Property

        Friend Sub FijarCota(valor As Double)
            _cota = valor
        End Sub
    End Class

    Public Class Location
    End Class

    Public Class LocationCurve
        Inherits Location
        Private ReadOnly Documento As Document
        Private _curva As Curve

        Friend Sub New(doc As Document, curva As Curve)
            Documento = doc
            _curva = curva
        End Sub

        Public Property Curve As Curve
            Get
                Return _curva
            End Get
            Set(value As Curve)
                Element.ExigirTransaccion(Documento)
                Dim anterior As Curve = _curva
                Documento.Transaccion.Deshacer.Add(Sub() _curva = anterior)
                _curva = value
            End Set
        End Property
    End Class

    Public Class FamilyInstance
        Inherits Element
        Public Property Location As Location
    End Class

    Public Class XYZ
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub
    End Class

    Public MustInherit Class Curve
        Friend Inicio As XYZ
        Friend Fin As XYZ
    End Class

    Public Class Line
        Inherits Curve

        ''' <summary>Como en Revit, una línea más corta que la tolerancia de curvas cortas (1/256 pies) no se crea.</summary>
        Public Shared Function CreateBound(endpoint1 As XYZ, endpoint2 As XYZ) As Line
            If Math.Sqrt((endpoint2.X - endpoint1.X) ^ 2 + (endpoint2.Y - endpoint1.Y) ^ 2 + (endpoint2.Z - endpoint1.Z) ^ 2) < 1 / 256 Then Throw New ArgumentException("Curve length is too small for Revit's tolerance.")
            Return New Line With {.Inicio = endpoint1, .Fin = endpoint2}
        End Function
    End Class

    Public Class FamilyParameter
        Friend ReadOnly Nombre As String

        Friend Sub New(nombre As String)
            Me.Nombre = nombre
        End Sub
    End Class

    ''' <summary>Parámetros del documento de una familia en edición.</summary>
    Public Class FamilyManager
        Private ReadOnly Documento As Document

        Friend Sub New(doc As Document)
            Documento = doc
        End Sub

        Public Function Parameter(name As String) As FamilyParameter
            Return If(Documento.FamiliaEditada.Valores.ContainsKey(name), New FamilyParameter(name), Nothing)
        End Function

        Public Sub [Set](familyParameter As FamilyParameter, value As Double)
            If familyParameter Is Nothing Then Throw New ArgumentNullException(NameOf(familyParameter))
            Element.ExigirTransaccion(Documento)
            Dim valores = Documento.FamiliaEditada.Valores, anterior As Double = valores(familyParameter.Nombre)
            Documento.Transaccion.Deshacer.Add(Sub() valores(familyParameter.Nombre) = anterior)
            valores(familyParameter.Nombre) = value
        End Sub
    End Class

    Public Class Transaction
        Private ReadOnly Documento As Document
        Private Iniciada As Boolean
        ''' <summary>Lo que devuelve cada cambio hecho en la transacción a su valor anterior.</summary>
        Friend ReadOnly Deshacer As New List(Of Action)

        ''' <summary>
        ''' This stub does not keep the name; in Revit the name identifies the transaction in the
        ''' undo list.
        ''' </summary>
        Public Sub New(document As Document, name As String)
            Documento = document
        End Sub

        Public Sub Start()
            If Documento.Transaccion IsNot Nothing Then Throw New InvalidOperationException("Ya hay una transacción iniciada en el documento.")
            Documento.Transaccion = Me
            Iniciada = True
        End Sub

        Public Sub Commit()
            If Documento.Transaccion IsNot Me Then Throw New InvalidOperationException("La transacción no se ha iniciado.")
            Documento.Transaccion = Nothing
        End Sub

        ''' <summary>Deshace los cambios de la transacción, del último al primero, y la termina.</summary>
        Public Sub RollBack()
            If Documento.Transaccion IsNot Me Then Throw New InvalidOperationException("La transacción no se ha iniciado.")
            Deshacer.Reverse()
            Deshacer.ForEach(Sub(d) d())
            Documento.Transaccion = Nothing
        End Sub

        Public Function HasStarted() As Boolean
            Return Iniciada
        End Function

        ''' <summary>Terminada es iniciada y ya no abierta en su documento (confirmada o deshecha).</summary>
        Public Function HasEnded() As Boolean
            Return Iniciada AndAlso Documento.Transaccion IsNot Me
        End Function
    End Class

    Public Class FilteredElementCollector
        Implements IEnumerable(Of Element)

        Private Elementos As IEnumerable(Of Element)

        Public Sub New(document As Document)
            Elementos = document.Familias.Cast(Of Element).Concat(document.Niveles).Concat(document.Vigas).ToList()
        End Sub

        ''' <summary>
        ''' This stub ignores viewId and collects every element of the document, whereas Revit's
        ''' view collector keeps only the elements visible in that view.
        ''' </summary>
        Public Sub New(document As Document, viewId As ElementId)
            Me.New(document)
        End Sub

        Public Function OfClass(type As Type) As FilteredElementCollector
            Elementos = Elementos.Where(Function(e) type.IsInstanceOfType(e)).ToList()
            Return Me
        End Function

        ''' <summary>En estos documentos sólo las vigas tienen categoría, la de armazón estructural.</summary>
        Public Function OfCategory(category As BuiltInCategory) As FilteredElementCollector
            ' This stub ignores the category and keeps every FamilyInstance, whereas Revit keeps
            ' only elements of the given category.
            Elementos = Elementos.OfType(Of FamilyInstance).Cast(Of Element).ToList()
            Return Me
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Element) Implements IEnumerable(Of Element).GetEnumerator
            Return Elementos.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Document
        Friend Familias As New List(Of Family)
        Friend Niveles As New List(Of Level)
        Friend Vigas As New List(Of FamilyInstance)
        Friend Transaccion As Transaction
        Friend FamiliaEditada As Family
        Public ReadOnly Property PathName As String = ""
        Public ReadOnly Property ActiveView As New View
        Public ReadOnly Property FamilyManager As FamilyManager

        Private Sub New(ruta As String)
            PathName = ruta
            FamilyManager = New FamilyManager(Me)
        End Sub

        Friend Shared Function Abrir(ruta As String) As Document
            Dim doc As New Document(ruta)
            Dim N = Function(s As String) Double.Parse(s, CultureInfo.InvariantCulture)
            For Each linea In File.ReadAllLines(ruta)
                Dim c = linea.Split(ControlChars.Tab)
                Select Case c(0)
                    Case "FAMILIA" : doc.Familias.Add(New Family With {.Name = c(1), .Documento = doc})
                    Case "PARAMETRO" : doc.Familias.First(Function(f) f.Name = c(1)).Valores(c(2)) = N(c(3))
                    Case "NIVEL"
                        Dim nivel As New Level With {.Name = c(1), .Documento = doc}
                        nivel.FijarCota(N(c(2)))
                        doc.Niveles.Add(nivel)
                    Case "VIGA"
                        doc.Vigas.Add(New FamilyInstance With {.Name = c(1), .Documento = doc,
                            .Location = New LocationCurve(doc, Line.CreateBound(New XYZ(N(c(2)), N(c(3)), N(c(4))), New XYZ(N(c(5)), N(c(6)), N(c(7)))))})
                End Select
            Next
            Return doc
        End Function

        ''' <summary>Abre una copia de la familia para editarla en su propio documento.</summary>
        Public Function EditFamily(loadedFamily As Family) As Document
            Dim doc As New Document(loadedFamily.Name)
            doc.FamiliaEditada = New Family With {.Name = loadedFamily.Name, .Documento = doc, .Valores = New Dictionary(Of String, Double)(loadedFamily.Valores)}
            Return doc
        End Function

        ''' <summary>Cierra el documento, que ya no puede usarse; como en Revit, no con una transacción abierta.</summary>
        Public Function Close(saveModified As Boolean) As Boolean
            If Transaccion IsNot Nothing Then Throw New InvalidOperationException("El documento tiene una transacción abierta.")
            FamiliaEditada = Nothing
            Return True
        End Function

        ''' <summary>
        ''' Carga esta familia en el proyecto. Si el proyecto ya la tiene, las opciones deciden: sólo
        ''' cuando aceptan y piden sobrescribir toma el proyecto los valores de esta familia.
        ''' </summary>
        Public Function LoadFamily(targetDocument As Document, familyLoadOptions As IFamilyLoadOptions) As Family
            If FamiliaEditada Is Nothing OrElse Transaccion IsNot Nothing Then Throw New InvalidOperationException("El documento no es una familia o tiene una transacción abierta.")
            Dim existente = targetDocument.Familias.FirstOrDefault(Function(f) f.Name = FamiliaEditada.Name)
            If existente Is Nothing Then
                existente = New Family With {.Name = FamiliaEditada.Name, .Documento = targetDocument, .Valores = New Dictionary(Of String, Double)(FamiliaEditada.Valores)}
                targetDocument.Familias.Add(existente)
                Return existente
            End If
            Dim sobrescribir As Boolean = False
            ' This stub always passes familyInUse as True, whereas Revit passes whether instances
            ' of the family are actually placed in the project.
            If familyLoadOptions.OnFamilyFound(True, sobrescribir) AndAlso sobrescribir Then
                existente.Valores = New Dictionary(Of String, Double)(FamiliaEditada.Valores)
            End If
            Return existente
        End Function

        ''' <summary>El contenido del documento en su formato de líneas.</summary>
        Public Overrides Function ToString() As String
            Dim T = Function(d As Double) d.ToString("R", CultureInfo.InvariantCulture)
            Dim l As New List(Of String)
            For Each f In Familias
                l.Add("FAMILIA" & vbTab & f.Name)
                For Each v In f.Valores : l.Add(String.Join(vbTab, "PARAMETRO", f.Name, v.Key, T(v.Value))) : Next
            Next
            For Each n In Niveles : l.Add(String.Join(vbTab, "NIVEL", n.Name, T(n.Elevation))) : Next
            For Each v In Vigas
                Dim c As Curve = CType(v.Location, LocationCurve).Curve
                l.Add(String.Join(vbTab, "VIGA", v.Name, T(c.Inicio.X), T(c.Inicio.Y), T(c.Inicio.Z), T(c.Fin.X), T(c.Fin.Y), T(c.Fin.Z)))
            Next
            Return String.Join(vbLf, l)
        End Function
    End Class

End Namespace
