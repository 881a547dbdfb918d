' SUSTITUTO DE ETABS: no es la API de ETABS v17. Crea el objeto del programa (ETABS o SAP2000)
' con un modelo en memoria, y declara la interfaz por la que ETABS recibe el fin de un plug-in.

Public Enum eUnits
    kip_in_F
    kN_m_C
End Enum

Public Enum eMatType
    Concrete
End Enum

Public Enum eLoadPatternType
    Dead
    Other
End Enum

Public Enum eCNameType
    LoadCase
End Enum

Public Enum eWallPropType
    Specified
End Enum

Public Enum eShellType
    ShellThin
End Enum

Public Enum eItemType
    Objects
End Enum

Public Enum eItemTypeElm
    ObjectElm
End Enum

''' <summary>La entrega el programa al plug-in; Finish le devuelve el control.</summary>
Public Interface cPluginCallback
    Sub Finish(ByVal iVal As Integer)
End Interface

Public Interface cHelper
    Function CreateObjectProgID(ByVal progID As String) As cOAPI
End Interface

Public Class Helper
    Implements cHelper

    ''' <summary>Crea el programa de uno de los dos ProgID conocidos; cualquier otro lanza una excepción.</summary>
    Public Function CreateObjectProgID(ByVal progID As String) As cOAPI Implements cHelper.CreateObjectProgID
        Select Case progID
            Case "CSI.ETABS.API.ETABSObject", "CSI.SAP2000.API.SapObject"
                Return New cOAPI(progID)
        End Select
        Throw New ArgumentException("No se puede crear el objeto " & progID)
    End Function
End Class

''' <summary>El programa: arranca, sale y da su modelo.</summary>
Public Class cOAPI
    Public ReadOnly ProgID As String
    Public ReadOnly Property SapModel As New cSapModel
    Public Property Iniciado As Boolean

    Friend Sub New(progID As String)
        Me.ProgID = progID
    End Sub

    Public Function GetOAPIVersionNumber() As Double
        Return 17.0
    End Function

    Public Function ApplicationStart() As Integer
        Iniciado = True
        Return 0
    End Function

    ''' <summary>Cierra el programa, guardando antes el modelo cuando FileSave lo pide.</summary>
    Public Function ApplicationExit(ByVal FileSave As Boolean) As Integer
        If FileSave Then SapModel.File.Save()
        Iniciado = False
        Return 0
    End Function
End Class
