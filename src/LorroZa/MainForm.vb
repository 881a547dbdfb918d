' A Windows Forms main form that declares, but does not yet use, a user32 SetWindowPos import and
' its flag constants for keeping the window always on top. It holds shared ETABS API objects that
' other classes can reach through the class name. It also holds per-instance fields for wall
' geometry, materials, pressure diagrams, window dragging and position limits. The constructor
' only builds the designer controls, so all of this state starts at default values.
Imports System.Runtime.InteropServices
Imports ETABSv17

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Definiciones"

    'VARIABLES PARA ALLWAYS ONTOP
    <DllImport("user32.DLL", EntryPoint:="SetWindowPos")>
    Private Shared Sub SetWindowPos _
    (ByVal hWnd As Integer,
    ByVal hWndInsertAfter As Integer,
    ByVal X As Integer,
    ByVal Y As Integer,
    ByVal cx As Integer,
    ByVal cy As Integer,
    ByVal wFlags As Integer)
    End Sub

    ''' <summary>
    ''' These are the special hWndInsertAfter values for SetWindowPos, which places the window above
    ''' or below non-topmost windows. They are declared Long while the import takes Integer
    ''' parameters, so a caller has to narrow them.
    ''' </summary>
    Public Const HWND_TOPMOST As Long = -1
    Public Const HWND_NOTOPMOST As Long = -2
    Public Const SWP_NOMOVE As Long = &H2
    Public Const SWP_NOSIZE As Long = &H1
    ''' <summary>
    ''' &amp;H2 Or &amp;H1 gives &amp;H3, so a call with these flags keeps the window's current
    ''' position and size and changes only its Z-order.
    ''' </summary>
    Public Const wFlags As Long = SWP_NOMOVE Or SWP_NOSIZE

    ''' <summary>
    ''' These are Shared, so every instance of the form sees one set of API objects, and each stays
    ''' Nothing until code assigns it.
    ''' </summary>
    Public Shared myCsiObject As cOAPI
    Public Shared myCsiModel As cSapModel
    Public Shared myHelper As cHelper

    Dim Ret As Integer = -1
    Dim CSIProgramVersion As Double
    Dim Args As String
    Dim AllowPaint As Boolean
    Dim CenterPosX As Double
    Dim CenterPosY As Double

    'VARIABLES PUBLICAS generales
    Public Shared CSIProgramName As String
    Dim VersionesCompatibles As String
    Dim CoefIncGraf As Double
    Public Shared FileCode As Integer
    Public Shared AppType As String

    'Variables de geometria de Modelo
    Dim AltPant As Double
    ''' <summary>
    ''' AnchoMuro starts at 1.0, while the other geometry fields start at zero.
    ''' </summary>
    Dim AnchoMuro As Double = 1.0
    Dim EspBase As Double
    Dim EspTopPant As Double
    Dim EspBotPant As Double
    Dim DistMedPant As Double
    Dim mcDistTopS2 As Double
    Dim mcIncH As Double

    'Variables de materiales
    Dim fc As Double
    Dim Ec As Double
    Dim Gc As Double
    Dim Ac As Double
    Dim Uc As Double
    Dim Wc As Double

    'Varibles de diagramas y solicitaciones
    Dim EspVariablePantalla_H() As Double
    Dim EspVariablePantalla_P() As Double
    Dim PrTerrIntrados_H() As Double
    Dim PrTerrIntrados_P() As Double
    Dim PrTerrTrasdos_H() As Double
    Dim PrTerrTrasdos_P() As Double
    Dim PrAguaTrasdos_H() As Double
    Dim PrAguaTrasdos_P() As Double
    Dim PrAguaIntrados_H() As Double
    Dim PrAguaIntrados_P() As Double
    Dim PrScLin_H() As Double
    Dim PrScLin_P() As Double
    Dim PrScUnifFin_H() As Double
    Dim PrScUnifFin_P() As Double
    Dim PrScUnifInf_H() As Double
    Dim PrScUnifInf_P() As Double
    Dim PrSismo_H() As Double
    Dim PrSismo_P() As Double
    Dim TTAdicResul As Double
    Dim TTAdicBrazo As Double
    Dim TTAdicPosic As Double
    Dim TTAdicAsign As Boolean
    ''' <summary>
    ''' Each Tx label shares its middle name with a Pr array pair above.
    ''' </summary>
    Dim TxTerrTrasdos As String = "Empuje de terreno en trasdós"
    Dim TxTerrIntrados As String = "Empuje de terreno en intradós"
    Dim TxAguaTrasdos As String = "Empuje hidrostático en trasdós"
    Dim TxAguaIntrados As String = "Empuje hidrostático en intradós"
    Dim TxScLin As String = "Sobrecarga en línea paralela a la coronación"
    Dim TxScUnifFin As String = "Sobrecarga en banda paralela a la coronación"
    Dim TxScUnifInf As String = "Sobrecarga uniformemente distribuida"
    Dim TxSismo As String = "Efecto sísmico"

    'Variables correspondientes al movimiento de la ventana
    Dim mPos As Point
    Dim dPos As Point

    'Cadenas texto para action lines durante calculo
    Const GenModelo As String = "      Generar Modelo"
    Const ActModelo As String = "         Actualizar Modelo"
    Const CerModelo As String = "      Cerrar Modelo"
    Const SendToSHC As String = "Enviar solicitaciones a Galrevio         "
    Const WaitPrcModelo As String = "Procesando... Espere"

    'variables concatenacion para uso de la celda de droplist
    Public Const ki As String = "&"
    Public Const kf As String = "$"

    'Valores optimizados de posicionamiento (de canvio automático del programa)
    Dim IntXOpt As Double
    Dim IntZOpt As Double

    'Valores extremos de direcciones X e Y de los selectores de posición
    Dim IntXMin As Double
    Dim IntZMin As Double
    Dim IntXMax As Double
    Dim IntZMax As Double

#End Region

    ''' <summary>
    ''' Only designer controls are built here. No field above is assigned, so the shared API objects
    ''' are still Nothing after construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
