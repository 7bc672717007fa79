' Holds the state of a graphics control derived from GraficadorBase. It keeps designer-built timer
' and context menus, drawing colours and visibility switches, mouse-interaction flags, matrices,
' video-frame layout values, and the events it raises to its host. The constructor builds the
' designer components first and then calls CargarColores and CargarUnidades. Dispose releases the
' components container before handing over to the base class.
Imports System.Drawing.Drawing2D
Imports MAINTraqODS.GLOBAL
Imports Dalnolix.MAINTraqODS.Entity.Figura
Imports Dalnolix.MAINTraqODS.Entity
Imports System.ComponentModel

Partial Public Class Animador3D
    Inherits GraficadorBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer-created timer and menus. WithEvents lets handlers attach through Handles clauses.
    ''' Some items are Friend rather than Private, so code in the same assembly can reach them
    ''' directly.
    ''' </summary>
    Private WithEvents T_Animacion As System.Windows.Forms.Timer
    Private WithEvents CM_Punto As System.Windows.Forms.ContextMenu
    Private WithEvents MI_Desplazar As System.Windows.Forms.MenuItem
    Private WithEvents MI_Centrar As System.Windows.Forms.MenuItem
    Private WithEvents MI_Propiedades As System.Windows.Forms.MenuItem
    Private WithEvents MI_Desagrupar As System.Windows.Forms.MenuItem
    Private WithEvents MI_Agrupar As System.Windows.Forms.MenuItem
    Private WithEvents MI_Vincular As System.Windows.Forms.MenuItem
    Private WithEvents MI_Desvincular As System.Windows.Forms.MenuItem
    Private WithEvents MI_Eliminar As System.Windows.Forms.MenuItem
    Private WithEvents MI_Sep2 As System.Windows.Forms.MenuItem
    Private WithEvents MI_CrearCubo As System.Windows.Forms.MenuItem
    Private WithEvents CM_Etiqueta As System.Windows.Forms.ContextMenu
    Private WithEvents MI_ModificarEtiqueta As System.Windows.Forms.MenuItem
    Private WithEvents MI_EliminarEtiqueta As System.Windows.Forms.MenuItem
    Friend WithEvents MI_CrearCuerda As System.Windows.Forms.MenuItem
    Friend WithEvents MI_CrearGrilla As System.Windows.Forms.MenuItem
    Private WithEvents CM_Vinculo As System.Windows.Forms.ContextMenu
    Private WithEvents MI_EliminarVinculo As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Sep3 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Vinc_CrearCuerda As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Vinc_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Punto_CrearCuerda As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Punto_CrearGrilla As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Sep1 As System.Windows.Forms.MenuItem
    Private WithEvents CM_InsertarEtiqueta As System.Windows.Forms.ContextMenu
    Private WithEvents MI_InsertarEtiqueta As System.Windows.Forms.MenuItem
    Private WithEvents CM_Vacio As System.Windows.Forms.ContextMenu

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent runs before CargarColores and CargarUnidades, so the designer fields are
    ''' already assigned when those two calls run.
    ''' </summary>
    Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        CargarColores()
        CargarUnidades()
    End Sub
#End Region

    ''' <summary>
    ''' The components container is disposed only on an explicit dispose (disposing True) and only
    ''' if it was created. The base Dispose runs in every case.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Dibujantes"
    ''' <summary>
    ''' Default palette; every colour is fixed here at instance creation.
    ''' </summary>
    Private ColorFondo As Color = Color.White
    Private ColorEjes As Color = Color.Black
    Private ColorTexto As Color = Color.Black
    Private ColorPunto As Color = Color.Black
    Private ColorPuntoSeleccionado As Color = Color.Red
    Private ColorReferencias As Color = Color.Black
    Private ColorSentido As Color = Color.Red
    Private ColorEditorPuntos As Color = Color.Violet
    Private ColorVinculo As Color = Color.Black
    Private ColorVinculoEstatico As Color = Color.DarkGray
    Private ColorEtiquetas As Color = Color.Black
    Private ColorFondoEtiquetas As Color = Color.LightGoldenrodYellow

    ''' <summary>
    ''' Every visibility switch starts True, so all layers begin shown.
    ''' </summary>
    Private _EjesVisibles As Boolean = True
    Private _PuntosVisibles As Boolean = True
    Private _ImagenFondoVisible As Boolean = True
    Private _EtiquetasVisibles As Boolean = True
    Private _SentidoMedicionVisible As Boolean = True
    Private _ReferenciaPuntosVisibles As Boolean = True
    Private _DiagramaEstaticoVisible As Boolean = True
#End Region

#Region "Propiedades públicas"

    ''' <summary>
    ''' Created together with the control instance. Because it is WithEvents, any Handles Figura.*
    ''' handlers follow whatever object is assigned here.
    ''' </summary>
    Private WithEvents Figura As New FiguraODSPresentacion

#End Region

#Region "Variables Globales Privadas"

    ''' <summary>
    ''' Animation speed starts at the Normal member.
    ''' </summary>
    Private DeltaAnimacion As EnuVelocidadAnimacion = EnuVelocidadAnimacion.Normal

    'Nueva Variable Global que define el Modo de Operación (acceso rápido: Dibujar "D", Seleccionar "S", Desplazar "T", Rotar "R", etc.-
    Private _ModoOperacion As EnuModoOperacion = EnuModoOperacion.Seleccionar

    Private T00 As Integer = 0

    Const AMP_DIN_MAX As Integer = 1000

#End Region

#Region "Variables Globales de la v2 de I-SEE"

    ''' <summary>
    ''' V2_TransAnt starts at enum value 0 and V2_ColorFondoAnt at black. Both are ordinary fields
    ''' that persist between calls.
    ''' </summary>
    Private V2_ImagenSinAlfa As Bitmap
    Private V2_TransAnt As EnumTransparenciaImagen = 0
    Private V2_ColorFondoAnt As Color = Color.Black
    Private V2_DibujandoControl As Boolean = False

    ''' <summary>
    ''' Click point and current mouse point are stored as separate integer X/Y pairs, not Point
    ''' values.
    ''' </summary>
    Private V2_PosClicY As Integer
    Private V2_PosClicX As Integer
    Private V2_PosMouseY As Integer
    Private V2_PosMouseX As Integer

    Private V2_Moviendo As Boolean
    Private V2_Seleccionando As Boolean
    Private V2_MovimientoIniciado As Boolean
    Private V2_EtiquetaSeleccionada As ClsEtiquetaPantalla
    Private V2_CantEventosMove As Integer
    Private V2_Rotando As Boolean
    Private V2_Desplazando As Boolean
    Private V2_RecSeleccionando As Rectangle

    ''' <summary>
    ''' Declared without New, so this list is Nothing until assigned; callers must check before use.
    ''' </summary>
    Private V2_ShiftCtrltApretado As Boolean = False
    Private V2_PuntosSeleccionadosAnteriores As ArrayList

    Private V2_GenerandoVideo As Boolean = False

    Private V2_P0, V2_P1 As ClsPuntoAlineado
    Private V2_Dibujando As Boolean

    Private V2_PuntoRefParaMov As ClsPuntoPantalla

    ''' <summary>
    ''' Both lists start as Nothing, like the one above.
    ''' </summary>
    Private V2_PuntosSeleccionadosMovidos As ArrayList
    Private V2_PuntosSeleccionadosBackUp As ArrayList

    Private V2_PMovido As ClsPuntoAlineado
    Private V2_ModoAnterior As EnuModoOperacion

    Private V2_AvisoRotacionMostrado As Boolean = False
    ''' <summary>
    ''' Read from the registry once per instance, before the constructor body runs, under
    ''' "MAINTraqODS", section "Mensajes", key "Rotacion". With no stored value the default "False"
    ''' yields False. A stored "True" yields True, and any other text yields False.
    ''' </summary>
    Private V2_NoMostrarMasMensajeRotacion As Boolean = Boolean.TrueString = GetSetting("MAINTraqODS", "Mensajes", "Rotacion", Boolean.FalseString) ' 17-02-2015

    Private V2_VinculoSeleccionado As ClsVinculoPantalla

    ''' <summary>
    ''' The numbering index starts at 0 and V2_NumeracionComenzada at False.
    ''' </summary>
    Private V2_IndiceNumeracion As Integer
    Private V2_NumeracionComenzada As Boolean = False

#Region "Formulación"

    ''' <summary>
    ''' CantParametros starts at 0. The arrays carry no bounds here, so each is Nothing until it is
    ''' dimensioned.
    ''' </summary>
    Private CantParametros As Integer = 0
    Private MatrizX(,) As Double
    Private MatrizY() As Double
    Private MatrizInversaXWX(,) As Double
    Private ParametrosEst() As Double

#End Region

#End Region

#Region "Teclas"

    ''' <summary>
    ''' Mode keys: D, S, M, R and T. LETRA_MOVER and LETRA_TRANSLADAR are different keys, M and T.
    ''' </summary>
    Private Const LETRA_DIBUJAR As Keys = Keys.D
    Private Const LETRA_SELECCIONAR As Keys = Keys.S
    Private Const LETRA_MOVER As Keys = Keys.M
    Private Const LETRA_ROTAR As Keys = Keys.R
    Private Const LETRA_TRANSLADAR As Keys = Keys.T

#End Region

#Region "Eventos de comunicación"

    ''' <summary>
    ''' Public events let the host window react to this control. OnStartReading and OnFinishReading
    ''' bracket a figure read.
    ''' </summary>
    Public Event OnNameFiguraChanges As OnNameFiguraChangesEventHandler

    ''' <summary>
    ''' Raised around the reading of a figure; the main window shows the wait cursor meanwhile.
    ''' </summary>
    Public Event OnFinishReading As OnFinishReadingEventHandler

    Public Event OnStartReading As OnStartReadingEventHandler

    Public Event OnImagenChanges As OnImagenChangesEventHandler

    Public Event OnModoOperacionChanges As OnModoOperacionChangesEventHandler

#Region "Generador de videos"

    ''' <summary>
    ''' Together these give 2 × 36 = 72 frames, which at 25 frames per second last 2.88 seconds.
    ''' </summary>
    Private Const CICLOS As Integer = 2
    Private Const CUADROS_POR_CICLOS As Integer = 36
    Private Const FRAME_RATE As Integer = 25

    Private TamCuadro As Size
    Private Fconfig As FormConfigVideo

    ''' <summary>
    ''' Four frame regions, each paired with its own Esc_, Tita_ and Phi_ value below.
    ''' </summary>
    Private R_Central As RectangleF
    Private R_Sup As RectangleF
    Private R_Med As RectangleF
    Private R_Inf As RectangleF

    Private Esc_Central As Single
    ''' <summary>
    ''' Esc_Sup, Esc_Med and Esc_Inf start at 100000, while Esc_Central and Esc_Lateral start at the
    ''' Single default of 0.
    ''' </summary>
    Private Esc_Sup As Single = 100000.0F
    Private Esc_Med As Single = 100000.0F
    Private Esc_Inf As Single = 100000.0F
    Private Esc_Lateral As Single

    ''' <summary>
    ''' All angle fields start at 0.
    ''' </summary>
    Private Tita_Central As Single
    Private Tita_Sup As Single
    Private Tita_Med As Single
    Private Tita_Inf As Single

    Private Phi_Central As Single
    Private Phi_Sup As Single
    Private Phi_Med As Single
    Private Phi_Inf As Single

    ''' <summary>
    ''' Img_Central starts False, and both Din_ values start at 0.
    ''' </summary>
    Private Img_Central As Boolean
    Private Din_Central As Single
    Private Din_Lateral As Single

#End Region

#End Region

    ''' <summary>
    ''' V2_Animando starts False.
    ''' </summary>
    Private V2_Animando As Boolean = False

    ''' <summary>
    ''' No value is set here, so the field is Nothing until assigned.
    ''' </summary>
    Private _Interfaz As PanelAnimador

End Class
