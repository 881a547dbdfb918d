''' <summary>
''' Esta estructura tiene almacenados los nombres de los módulos que conforman el desarrollo Galrevio_Revit,
''' el prefijo SMOD hace referencia a las siglas del módulo.
''' Y el prefijo TMOD hace referencia al significado del módulo 
''' </summary>
Public Structure GalreVioMod
    ''' <summary>
    ''' Each SMOD code pairs with the TMOD title of the same number, so SMOD5 "CIMA" goes with
    ''' TMOD5, the isolated shallow footing module; adding a module means adding both constants with
    ''' the next number.
    ''' </summary>
    Public Const SMOD1 As String = "FLEX"
    Public Const SMOD2 As String = "CORT"
    Public Const SMOD3 As String = "FCOM"
    Public Const SMOD4 As String = "DEFO"
    Public Const SMOD5 As String = "CIMA"
    Public Const SMOD6 As String = "FISU"
    Public Const SMOD7 As String = "MURC"
    Public Const SMOD8 As String = "LMDD"
    Public Const SMOD9 As String = "MPIL"
    Public Const SMOD10 As String = "CIMC"

    Public Const TMOD1 As String = "MÓDULO PARA CÁLCULO DE ELEMENTOS SOLICITADOS A FLEXIÓN"
    Public Const TMOD2 As String = "MÓDULO PARA CÁLCULO DE ELEMENTOS SOLICITADOS A CORTANTE"
    Public Const TMOD3 As String = "MÓDULO PARA CÁLCULO DE ELEMENTOS SOLICITADOS A FLEXOCOMPRESIÓN O FLEXOTRACCIÓN"
    Public Const TMOD4 As String = "MÓDULO PARA CÁLCULO DE DEFORMACIÓN EN ELEMENTOS SOLICITADOS A FLEXIÓN"
    Public Const TMOD5 As String = "MÓDULO PARA CÁLCULO DE CIMIENTOS SUPERFICIALES AISLADOS"
    Public Const TMOD6 As String = "MÓDULO PARA CÁLCULO DE ABERTURA DE FISURAS EN ELEMENTOS SOLICITADOS A FLEXIÓN"
    Public Const TMOD7 As String = "MÓDULO PARA CÁLCULO DE MUROS DE CONTENCIÓN DE TIERRA"
    Public Const TMOD8 As String = "MÓDULO PARA CÁLCULO DE SOLICITACIONES EN LOSAS POR EL MÉTODO DE DISEÑO DIRECTO"
    Public Const TMOD9 As String = "MÓDULO PARA CÁLCULO DE PILOTES AISLADOS"
    Public Const TMOD10 As String = "MÓDULO PARA CÁLCULO DE CIMIENTOS COMBINADOS SUPERFICIALES"

    ''' <summary>
    ''' All WorkMod fields are Shared, so the whole process holds one copy of the active module's
    ''' code, title and model name; any code that assigns them changes what every reader sees, and
    ''' the strings stay Nothing until first assigned.
    ''' </summary>
    Public Structure WorkMod
        Public Shared sMod As String
        Public Shared tMod As String
        Public Shared ModelName As String
        ''' <summary>
        ''' The extension already carries its leading dot, so it joins straight onto a base name,
        ''' for example "Viga" &amp; ModelDocExt gives "Viga.shcrv".
        ''' </summary>
        Public Const ModelDocExt As String = ".shcrv"
    End Structure

    ''' <summary>
    ''' Like the other module structures, mpil keeps only Shared fields; its Double values start at
    ''' 0 and FamilyName at Nothing, so an unset dimension cannot be told apart from a real zero.
    ''' </summary>
    Public Structure mpil
        Public Shared FamilyName As String
        Public Shared Diametro As Double
        Public Shared LongitudBT As Double
        Public Shared LongitudST As Double
    End Structure

    Public Structure cima
        Public Shared FamilyName As String
        Public Shared LadoBC As Double
        Public Shared LadoLC As Double
        Public Shared LadoBP As Double
        Public Shared LadoLP As Double
        Public Shared PeraltoB As Double
        Public Shared LongitudBT As Double
        Public Shared LongitudST As Double
    End Structure

    ''' <summary>
    ''' SR and ST are the text values meant for the String SectionType fields of defo, Flex, Cort
    ''' and Fisu; a comparison against them needs the exact string, accents included.
    ''' </summary>
    Public Const SR As String = "Sección Rectangular"
    Public Const ST As String = "Sección T"
    Public Structure murc
        Public Shared FamilyName As String
        Public Shared AltMuro As Double
        Public Shared LongBase As Double
        Public Shared LongPunta As Double
        Public Shared EspBase As Double
        Public Shared EspTopPantalla As Double
        Public Shared EspBotPantalla As Double
        Public Shared AltTacon As Double
        Public Shared EspTacon As Double
        ''' <summary>
        ''' Tacon starts as False, and PosTacon, AltTacon and EspTacon start at 0, until something
        ''' assigns them.
        ''' </summary>
        Public Shared Tacon As Boolean
        Public Shared PosTacon As Double
        Public Shared LongMuro As Double
        Public Shared EspPunta As Double
        Public Shared InclPantalla As Double
        Public Shared MVoladizo As Boolean
    End Structure


    Public Structure fcom
        Public Shared FamilyName As String
        Public Shared Ancho As Double
        Public Shared Peralto As Double
        Public Shared Longitud As Double

    End Structure

    ''' <summary>
    ''' defo, Flex, Cort and Fisu share the same field layout but are distinct types with separate
    ''' Shared storage, so setting Flex.Longitud leaves defo.Longitud unchanged.
    ''' </summary>
    Public Structure defo
        Public Shared FamilyName As String
        Public Shared AnchoAlma As Double
        Public Shared AnchoAla As Double
        Public Shared PeraltoTotal As Double
        Public Shared PeraltoAla As Double
        Public Shared SectionType As String
        Public Shared Longitud As Double

    End Structure

    Public Structure Flex
        Public Shared FamilyName As String
        Public Shared AnchoAlma As Double
        Public Shared AnchoAla As Double
        Public Shared PeraltoTotal As Double
        Public Shared PeraltoAla As Double
        Public Shared SectionType As String
        Public Shared Longitud As Double

    End Structure

    Public Structure Cort
        Public Shared FamilyName As String
        Public Shared AnchoAlma As Double
        Public Shared AnchoAla As Double
        Public Shared PeraltoTotal As Double
        Public Shared PeraltoAla As Double
        Public Shared SectionType As String
        Public Shared Longitud As Double

    End Structure

    Public Structure Fisu
        Public Shared FamilyName As String
        Public Shared AnchoAlma As Double
        Public Shared AnchoAla As Double
        Public Shared PeraltoTotal As Double
        Public Shared PeraltoAla As Double
        Public Shared SectionType As String
        Public Shared Longitud As Double

    End Structure

    ''' <summary>
    ''' cimc repeats the cima fields but splits LadoBP and LadoLP into numbered pairs and adds L1 to
    ''' L3 and B1 to B4, all Shared Doubles that stay 0 until assigned.
    ''' </summary>
    Public Structure cimc
        Public Shared FamilyName As String
        Public Shared LadoBC As Double
        Public Shared LadoLC As Double
        Public Shared LadoBP1 As Double
        Public Shared LadoLP1 As Double
        Public Shared LadoBP2 As Double
        Public Shared LadoLP2 As Double


        Public Shared PeraltoB As Double
        Public Shared LongitudBT As Double
        Public Shared LongitudST As Double

        Public Shared L1 As Double
        Public Shared L2 As Double
        Public Shared L3 As Double

        Public Shared B1 As Double
        Public Shared B2 As Double
        Public Shared B3 As Double
        Public Shared B4 As Double

    End Structure

End Structure
