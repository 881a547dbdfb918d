' SUSTITUTO DE REVIT: no es la API de Revit. Lo que un comando externo recibe de Revit: la
' aplicación, que abre y activa documentos, y el resultado que devuelve.

Namespace Attributes

    Public Enum TransactionMode
        Manual
    End Enum

    <AttributeUsage(AttributeTargets.Class)>
    Public Class TransactionAttribute
        Inherits Attribute

        Public ReadOnly Property Mode As TransactionMode

        Public Sub New(mode As TransactionMode)
            Me.Mode = mode
        End Sub
    End Class

End Namespace

Namespace UI

    Public Enum Result
        Succeeded
        Failed
        Cancelled
    End Enum

    Public Interface IExternalCommand
        Function Execute(commandData As ExternalCommandData, ByRef message As String, elements As DB.ElementSet) As Result
    End Interface

    Public Class ExternalCommandData
        Public ReadOnly Property Application As UIApplication

        Public Sub New(application As UIApplication)
            Me.Application = application
        End Sub
    End Class

    Public Class UIApplication
        Public Property ActiveUIDocument As UIDocument

        ''' <summary>Lee el documento del fichero y lo deja como documento activo.</summary>
        Public Function OpenAndActivateDocument(fileName As String) As UIDocument
            ActiveUIDocument = New UIDocument(DB.Document.Abrir(fileName))
            Return ActiveUIDocument
        End Function
    End Class

    Public Class UIDocument
        Public ReadOnly Property Document As DB.Document

        Friend Sub New(document As DB.Document)
            Me.Document = document
        End Sub
    End Class

End Namespace
