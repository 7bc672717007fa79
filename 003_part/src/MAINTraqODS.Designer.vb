Partial Class MAINTraqODS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents MI_Archivo As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Dibujo As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Animacion As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Ayuda As System.Windows.Forms.MenuItem
    Friend WithEvents MI_InsertarCubo As System.Windows.Forms.MenuItem
    Private WithEvents MI_ConfigurarCamara As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Ver As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VerPuntos As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VerEjes As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VerReferencias As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VerDiagramaEstatico As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Animar As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Pausar As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Animcion_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VelAnimacion As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VelLenta As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VelNormal As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VelRapida As System.Windows.Forms.MenuItem
    Private WithEvents MI_ModificarZoom As System.Windows.Forms.MenuItem
    Private WithEvents MI_VerSentidos As System.Windows.Forms.MenuItem
    Private WithEvents PA As Dalnolix.PanelAnimador
    Private WithEvents MM_Principal As System.Windows.Forms.MainMenu
    Friend WithEvents MI_AbrirFigura As System.Windows.Forms.MenuItem
    Friend WithEvents MI_GuardarFigura As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepArch1 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_AdministrarMediciones As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepArch2 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Salir As System.Windows.Forms.MenuItem
    Friend WithEvents MI_CopiarPortapapeles As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepDibujo1 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Imprimir As System.Windows.Forms.MenuItem
    Friend WithEvents MI_NuevaFigura As System.Windows.Forms.MenuItem
    Private WithEvents MI_Guardar As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepVer2 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepVer1 As System.Windows.Forms.MenuItem
    Private WithEvents MI_VerPanel As System.Windows.Forms.MenuItem
    Friend WithEvents MI_AcercaDe As System.Windows.Forms.MenuItem
    Private WithEvents Anim As Dalnolix.Animador3D
    Private WithEvents TB As System.Windows.Forms.ToolBar
    Private WithEvents TBB_Abrir As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_Nuevo As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_Guardar As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_AgregarPunto As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_AgregarCubo As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_CopiarPortapapeles As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_AnimarDetener As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_Pausar As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_AvanzarAnimacion As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_RetrocederAnimacion As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Sep1 As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_Sep2 As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Panel As System.Windows.Forms.ToolBarButton
    Private WithEvents MI_SepDibujo2 As System.Windows.Forms.MenuItem
    Private WithEvents MI_VerEtiquetas As System.Windows.Forms.MenuItem
    Private WithEvents CM_Vistas As System.Windows.Forms.ContextMenu
    Private WithEvents MI_VistaZX As System.Windows.Forms.MenuItem
    Private WithEvents MI_VistaZY As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VistaYX As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VistaSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VistaOtra As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepArch3 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Unidades As System.Windows.Forms.MenuItem
    Private WithEvents TBB_Vincular As System.Windows.Forms.ToolBarButton
    Private WithEvents Ilist As System.Windows.Forms.ImageList
    Friend WithEvents TBB_Sep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MI_Encabezado As System.Windows.Forms.MenuItem
    Private WithEvents TBB_AjustarVistaActual As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_AgregarGrilla As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_AgregarCuerda As System.Windows.Forms.ToolBarButton
    Private WithEvents MI_InsertarCuerda As System.Windows.Forms.MenuItem
    Private WithEvents MI_InsertarGrilla As System.Windows.Forms.MenuItem
    Friend WithEvents MI_CrearSentidos As System.Windows.Forms.MenuItem
    Friend WithEvents MI_SepDibujo3 As System.Windows.Forms.MenuItem
    Private WithEvents MI_InsertarImagen As System.Windows.Forms.MenuItem
    Friend WithEvents MI_EliminarImagen As System.Windows.Forms.MenuItem
    Friend WithEvents MI_VerImagen As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Transparencia As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Trans_Ninguna As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Trans_Suave As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Trans_Normal As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Trans_Fuerte As System.Windows.Forms.MenuItem
    Private WithEvents TBB_InsertarImagen As System.Windows.Forms.ToolBarButton
    Friend WithEvents MI_AsistenteOrientacion As System.Windows.Forms.MenuItem
    Private WithEvents TBB_ModoSeleccionar As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_ModoDibujar As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_ModoMover As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_ModoRotar As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_GenerarVideo As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_ImagenVisible As System.Windows.Forms.ToolBarButton
    Friend WithEvents MI_GenerarVideo As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Animcion_Sep2 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_TeclasRapidas As System.Windows.Forms.MenuItem
    Private WithEvents TBB_VistaZX As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_VistaZY As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_VistaYX As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_Vista3D As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_VistaImg As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_ModoTransladar As System.Windows.Forms.ToolBarButton
    Private WithEvents TBB_ModoNumerar As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Sep6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MI_Preferencias As System.Windows.Forms.MenuItem
    Private WithEvents MI_ConfigurarColores As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAINTraqODS))
        Me.MM_Principal = New System.Windows.Forms.MainMenu(Me.components)
        Me.MI_Archivo = New System.Windows.Forms.MenuItem()
        Me.MI_NuevaFigura = New System.Windows.Forms.MenuItem()
        Me.MI_AbrirFigura = New System.Windows.Forms.MenuItem()
        Me.MI_Guardar = New System.Windows.Forms.MenuItem()
        Me.MI_GuardarFigura = New System.Windows.Forms.MenuItem()
        Me.MI_SepArch1 = New System.Windows.Forms.MenuItem()
        Me.MI_AdministrarMediciones = New System.Windows.Forms.MenuItem()
        Me.MI_SepArch2 = New System.Windows.Forms.MenuItem()
        Me.MI_Encabezado = New System.Windows.Forms.MenuItem()
        Me.MI_Imprimir = New System.Windows.Forms.MenuItem()
        Me.MI_SepArch3 = New System.Windows.Forms.MenuItem()
        Me.MI_Salir = New System.Windows.Forms.MenuItem()
        Me.MI_Dibujo = New System.Windows.Forms.MenuItem()
        Me.MI_CopiarPortapapeles = New System.Windows.Forms.MenuItem()
        Me.MI_SepDibujo1 = New System.Windows.Forms.MenuItem()
        Me.MI_InsertarCuerda = New System.Windows.Forms.MenuItem()
        Me.MI_InsertarGrilla = New System.Windows.Forms.MenuItem()
        Me.MI_InsertarCubo = New System.Windows.Forms.MenuItem()
        Me.MI_SepDibujo2 = New System.Windows.Forms.MenuItem()
        Me.MI_InsertarImagen = New System.Windows.Forms.MenuItem()
        Me.MI_Transparencia = New System.Windows.Forms.MenuItem()
        Me.MI_Trans_Ninguna = New System.Windows.Forms.MenuItem()
        Me.MI_Trans_Suave = New System.Windows.Forms.MenuItem()
        Me.MI_Trans_Normal = New System.Windows.Forms.MenuItem()
        Me.MI_Trans_Fuerte = New System.Windows.Forms.MenuItem()
        Me.MI_AsistenteOrientacion = New System.Windows.Forms.MenuItem()
        Me.MI_EliminarImagen = New System.Windows.Forms.MenuItem()
        Me.MI_SepDibujo3 = New System.Windows.Forms.MenuItem()
        Me.MI_CrearSentidos = New System.Windows.Forms.MenuItem()
        Me.MI_Ver = New System.Windows.Forms.MenuItem()
        Me.MI_VerPanel = New System.Windows.Forms.MenuItem()
        Me.MI_SepVer1 = New System.Windows.Forms.MenuItem()
        Me.MI_VerPuntos = New System.Windows.Forms.MenuItem()
        Me.MI_VerSentidos = New System.Windows.Forms.MenuItem()
        Me.MI_VerReferencias = New System.Windows.Forms.MenuItem()
        Me.MI_VerEtiquetas = New System.Windows.Forms.MenuItem()
        Me.MI_VerEjes = New System.Windows.Forms.MenuItem()
        Me.MI_VerImagen = New System.Windows.Forms.MenuItem()
        Me.MI_SepVer2 = New System.Windows.Forms.MenuItem()
        Me.MI_ConfigurarCamara = New System.Windows.Forms.MenuItem()
        Me.MI_ModificarZoom = New System.Windows.Forms.MenuItem()
        Me.MI_Animacion = New System.Windows.Forms.MenuItem()
        Me.MI_GenerarVideo = New System.Windows.Forms.MenuItem()
        Me.MI_Animcion_Sep1 = New System.Windows.Forms.MenuItem()
        Me.MI_Animar = New System.Windows.Forms.MenuItem()
        Me.MI_Pausar = New System.Windows.Forms.MenuItem()
        Me.MI_Animcion_Sep2 = New System.Windows.Forms.MenuItem()
        Me.MI_VerDiagramaEstatico = New System.Windows.Forms.MenuItem()
        Me.MI_VelAnimacion = New System.Windows.Forms.MenuItem()
        Me.MI_VelLenta = New System.Windows.Forms.MenuItem()
        Me.MI_VelNormal = New System.Windows.Forms.MenuItem()
        Me.MI_VelRapida = New System.Windows.Forms.MenuItem()
        Me.MI_Preferencias = New System.Windows.Forms.MenuItem()
        Me.MI_Unidades = New System.Windows.Forms.MenuItem()
        Me.MI_ConfigurarColores = New System.Windows.Forms.MenuItem()
        Me.MI_Ayuda = New System.Windows.Forms.MenuItem()
        Me.MI_TeclasRapidas = New System.Windows.Forms.MenuItem()
        Me.MI_AcercaDe = New System.Windows.Forms.MenuItem()
        Me.TB = New System.Windows.Forms.ToolBar()
        Me.TBB_Nuevo = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Abrir = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Guardar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Sep1 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_CopiarPortapapeles = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Sep2 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AgregarPunto = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AgregarCuerda = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AgregarGrilla = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AgregarCubo = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Vincular = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ModoRotar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ModoTransladar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ModoSeleccionar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ModoDibujar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ModoMover = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ModoNumerar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Sep3 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_InsertarImagen = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Sep4 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AnimarDetener = New System.Windows.Forms.ToolBarButton()
        Me.TBB_RetrocederAnimacion = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Pausar = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AvanzarAnimacion = New System.Windows.Forms.ToolBarButton()
        Me.TBB_GenerarVideo = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Sep5 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AjustarVistaActual = New System.Windows.Forms.ToolBarButton()
        Me.TBB_VistaZX = New System.Windows.Forms.ToolBarButton()
        Me.TBB_VistaZY = New System.Windows.Forms.ToolBarButton()
        Me.TBB_VistaYX = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Vista3D = New System.Windows.Forms.ToolBarButton()
        Me.TBB_VistaImg = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Sep6 = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Panel = New System.Windows.Forms.ToolBarButton()
        Me.TBB_ImagenVisible = New System.Windows.Forms.ToolBarButton()
        Me.Ilist = New System.Windows.Forms.ImageList(Me.components)
        Me.CM_Vistas = New System.Windows.Forms.ContextMenu()
        Me.MI_VistaZX = New System.Windows.Forms.MenuItem()
        Me.MI_VistaZY = New System.Windows.Forms.MenuItem()
        Me.MI_VistaYX = New System.Windows.Forms.MenuItem()
        Me.MI_VistaSep1 = New System.Windows.Forms.MenuItem()
        Me.MI_VistaOtra = New System.Windows.Forms.MenuItem()
        Me.Anim = New Dalnolix.Animador3D()
        Me.PA = New Dalnolix.PanelAnimador()
        Me.SuspendLayout()
        '
        'MM_Principal
        '
        Me.MM_Principal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Archivo, Me.MI_Dibujo, Me.MI_Ver, Me.MI_Animacion, Me.MI_Preferencias, Me.MI_Ayuda})
        '
        'MI_Archivo
        '
        Me.MI_Archivo.Index = 0
        Me.MI_Archivo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_NuevaFigura, Me.MI_AbrirFigura, Me.MI_Guardar, Me.MI_GuardarFigura, Me.MI_SepArch1, Me.MI_AdministrarMediciones, Me.MI_SepArch2, Me.MI_Encabezado, Me.MI_Imprimir, Me.MI_SepArch3, Me.MI_Salir})
        Me.MI_Archivo.Text = "&Archivo"
        '
        'MI_NuevaFigura
        '
        Me.MI_NuevaFigura.Index = 0
        Me.MI_NuevaFigura.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MI_NuevaFigura.Text = "&Nuevo"
        '
        'MI_AbrirFigura
        '
        Me.MI_AbrirFigura.Index = 1
        Me.MI_AbrirFigura.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.MI_AbrirFigura.Text = "&Abrir"
        '
        'MI_Guardar
        '
        Me.MI_Guardar.Index = 2
        Me.MI_Guardar.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.MI_Guardar.Text = "&Guardar"
        '
        'MI_GuardarFigura
        '
        Me.MI_GuardarFigura.Index = 3
        Me.MI_GuardarFigura.Text = "G&uardar como"
        '
        'MI_SepArch1
        '
        Me.MI_SepArch1.Index = 4
        Me.MI_SepArch1.Text = "-"
        '
        'MI_AdministrarMediciones
        '
        Me.MI_AdministrarMediciones.Index = 5
        Me.MI_AdministrarMediciones.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.MI_AdministrarMediciones.Text = "Administrar &Mediciones"
        '
        'MI_SepArch2
        '
        Me.MI_SepArch2.Index = 6
        Me.MI_SepArch2.Text = "-"
        '
        'MI_Encabezado
        '
        Me.MI_Encabezado.Index = 7
        Me.MI_Encabezado.Text = "Configurar &Encabezado"
        '
        'MI_Imprimir
        '
        Me.MI_Imprimir.Index = 8
        Me.MI_Imprimir.Text = "&Imprimir"
        '
        'MI_SepArch3
        '
        Me.MI_SepArch3.Index = 9
        Me.MI_SepArch3.Text = "-"
        '
        'MI_Salir
        '
        Me.MI_Salir.Index = 10
        Me.MI_Salir.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.MI_Salir.Text = "&Salir"
        '
        'MI_Dibujo
        '
        Me.MI_Dibujo.Index = 1
        Me.MI_Dibujo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_CopiarPortapapeles, Me.MI_SepDibujo1, Me.MI_InsertarCuerda, Me.MI_InsertarGrilla, Me.MI_InsertarCubo, Me.MI_SepDibujo2, Me.MI_InsertarImagen, Me.MI_Transparencia, Me.MI_AsistenteOrientacion, Me.MI_EliminarImagen, Me.MI_SepDibujo3, Me.MI_CrearSentidos})
        Me.MI_Dibujo.Text = "&Dibujo"
        '
        'MI_CopiarPortapapeles
        '
        Me.MI_CopiarPortapapeles.Index = 0
        Me.MI_CopiarPortapapeles.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.MI_CopiarPortapapeles.Text = "&Copiar al portapapeles"
        '
        'MI_SepDibujo1
        '
        Me.MI_SepDibujo1.Index = 1
        Me.MI_SepDibujo1.Text = "-"
        '
        'MI_InsertarCuerda
        '
        Me.MI_InsertarCuerda.Index = 2
        Me.MI_InsertarCuerda.Text = "Crear C&uerda"
        '
        'MI_InsertarGrilla
        '
        Me.MI_InsertarGrilla.Index = 3
        Me.MI_InsertarGrilla.Text = "Crear &Grilla"
        '
        'MI_InsertarCubo
        '
        Me.MI_InsertarCubo.Index = 4
        Me.MI_InsertarCubo.Text = "Crear Cu&bo"
        '
        'MI_SepDibujo2
        '
        Me.MI_SepDibujo2.Index = 5
        Me.MI_SepDibujo2.Text = "-"
        '
        'MI_InsertarImagen
        '
        Me.MI_InsertarImagen.Index = 6
        Me.MI_InsertarImagen.Text = "Insertar Imagen de Fondo"
        '
        'MI_Transparencia
        '
        Me.MI_Transparencia.Index = 7
        Me.MI_Transparencia.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Trans_Ninguna, Me.MI_Trans_Suave, Me.MI_Trans_Normal, Me.MI_Trans_Fuerte})
        Me.MI_Transparencia.Text = "Transparencia de Imagen"
        '
        'MI_Trans_Ninguna
        '
        Me.MI_Trans_Ninguna.Index = 0
        Me.MI_Trans_Ninguna.Text = "Ninguna"
        '
        'MI_Trans_Suave
        '
        Me.MI_Trans_Suave.Index = 1
        Me.MI_Trans_Suave.Text = "Suave"
        '
        'MI_Trans_Normal
        '
        Me.MI_Trans_Normal.Index = 2
        Me.MI_Trans_Normal.Text = "Normal"
        '
        'MI_Trans_Fuerte
        '
        Me.MI_Trans_Fuerte.Index = 3
        Me.MI_Trans_Fuerte.Text = "Fuerte"
        '
        'MI_AsistenteOrientacion
        '
        Me.MI_AsistenteOrientacion.Index = 8
        Me.MI_AsistenteOrientacion.Tag = "Abre el asistente para definir los ejes"
        Me.MI_AsistenteOrientacion.Text = "Abrir asistente para definir ejes"
        '
        'MI_EliminarImagen
        '
        Me.MI_EliminarImagen.Index = 9
        Me.MI_EliminarImagen.Text = "Eliminar Imagen de Fondo"
        '
        'MI_SepDibujo3
        '
        Me.MI_SepDibujo3.Index = 10
        Me.MI_SepDibujo3.Text = "-"
        '
        'MI_CrearSentidos
        '
        Me.MI_CrearSentidos.Index = 11
        Me.MI_CrearSentidos.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.MI_CrearSentidos.Text = "Configuración automatica de direcciones de medición"
        '
        'MI_Ver
        '
        Me.MI_Ver.Index = 2
        Me.MI_Ver.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_VerPanel, Me.MI_SepVer1, Me.MI_VerPuntos, Me.MI_VerSentidos, Me.MI_VerReferencias, Me.MI_VerEtiquetas, Me.MI_VerEjes, Me.MI_VerImagen, Me.MI_SepVer2, Me.MI_ConfigurarCamara, Me.MI_ModificarZoom})
        Me.MI_Ver.Text = "&Ver"
        '
        'MI_VerPanel
        '
        Me.MI_VerPanel.Index = 0
        Me.MI_VerPanel.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.MI_VerPanel.Text = "&Panel"
        '
        'MI_SepVer1
        '
        Me.MI_SepVer1.Index = 1
        Me.MI_SepVer1.Text = "-"
        '
        'MI_VerPuntos
        '
        Me.MI_VerPuntos.Index = 2
        Me.MI_VerPuntos.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.MI_VerPuntos.Text = "P&untos"
        '
        'MI_VerSentidos
        '
        Me.MI_VerSentidos.Index = 3
        Me.MI_VerSentidos.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.MI_VerSentidos.Text = "&Direcciones de Medición"
        '
        'MI_VerReferencias
        '
        Me.MI_VerReferencias.Index = 4
        Me.MI_VerReferencias.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MI_VerReferencias.Text = "&Identificación de puntos"
        '
        'MI_VerEtiquetas
        '
        Me.MI_VerEtiquetas.Index = 5
        Me.MI_VerEtiquetas.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.MI_VerEtiquetas.Text = "E&tiquetas"
        '
        'MI_VerEjes
        '
        Me.MI_VerEjes.Index = 6
        Me.MI_VerEjes.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.MI_VerEjes.Text = "&Ejes"
        '
        'MI_VerImagen
        '
        Me.MI_VerImagen.Index = 7
        Me.MI_VerImagen.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.MI_VerImagen.Text = "Imagen de &Fondo"
        '
        'MI_SepVer2
        '
        Me.MI_SepVer2.Index = 8
        Me.MI_SepVer2.Text = "-"
        '
        'MI_ConfigurarCamara
        '
        Me.MI_ConfigurarCamara.Index = 9
        Me.MI_ConfigurarCamara.Text = "&Configurar cámara"
        Me.MI_ConfigurarCamara.Visible = False
        '
        'MI_ModificarZoom
        '
        Me.MI_ModificarZoom.Index = 10
        Me.MI_ModificarZoom.Text = "&Modificar zoom"
        '
        'MI_Animacion
        '
        Me.MI_Animacion.Index = 3
        Me.MI_Animacion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_GenerarVideo, Me.MI_Animcion_Sep1, Me.MI_Animar, Me.MI_Pausar, Me.MI_Animcion_Sep2, Me.MI_VerDiagramaEstatico, Me.MI_VelAnimacion})
        Me.MI_Animacion.Text = "A&nimación"
        '
        'MI_GenerarVideo
        '
        Me.MI_GenerarVideo.Index = 0
        Me.MI_GenerarVideo.Text = "Generar Video"
        '
        'MI_Animcion_Sep1
        '
        Me.MI_Animcion_Sep1.Index = 1
        Me.MI_Animcion_Sep1.Text = "-"
        '
        'MI_Animar
        '
        Me.MI_Animar.Index = 2
        Me.MI_Animar.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.MI_Animar.Text = "&Animar"
        '
        'MI_Pausar
        '
        Me.MI_Pausar.Enabled = False
        Me.MI_Pausar.Index = 3
        Me.MI_Pausar.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.MI_Pausar.Text = "&Pausar"
        '
        'MI_Animcion_Sep2
        '
        Me.MI_Animcion_Sep2.Index = 4
        Me.MI_Animcion_Sep2.Text = "-"
        '
        'MI_VerDiagramaEstatico
        '
        Me.MI_VerDiagramaEstatico.Index = 5
        Me.MI_VerDiagramaEstatico.Text = "&Diagrama Estático"
        '
        'MI_VelAnimacion
        '
        Me.MI_VelAnimacion.Index = 6
        Me.MI_VelAnimacion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_VelLenta, Me.MI_VelNormal, Me.MI_VelRapida})
        Me.MI_VelAnimacion.Text = "&Velocidad de Animación"
        '
        'MI_VelLenta
        '
        Me.MI_VelLenta.Index = 0
        Me.MI_VelLenta.Text = "&Lenta"
        '
        'MI_VelNormal
        '
        Me.MI_VelNormal.Index = 1
        Me.MI_VelNormal.Text = "&Normal"
        '
        'MI_VelRapida
        '
        Me.MI_VelRapida.Index = 2
        Me.MI_VelRapida.Text = "&Rápida"
        '
        'MI_Preferencias
        '
        Me.MI_Preferencias.Index = 4
        Me.MI_Preferencias.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Unidades, Me.MI_ConfigurarColores})
        Me.MI_Preferencias.Text = "&Preferencias"
        '
        'MI_Unidades
        '
        Me.MI_Unidades.Index = 0
        Me.MI_Unidades.Text = "Unidades"
        '
        'MI_ConfigurarColores
        '
        Me.MI_ConfigurarColores.Index = 1
        Me.MI_ConfigurarColores.Text = "Colores"
        '
        'MI_Ayuda
        '
        Me.MI_Ayuda.Index = 5
        Me.MI_Ayuda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_TeclasRapidas, Me.MI_AcercaDe})
        Me.MI_Ayuda.Text = "A&yuda"
        '
        'MI_TeclasRapidas
        '
        Me.MI_TeclasRapidas.Index = 0
        Me.MI_TeclasRapidas.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MI_TeclasRapidas.Text = "&Teclas Rápidas"
        '
        'MI_AcercaDe
        '
        Me.MI_AcercaDe.Index = 1
        Me.MI_AcercaDe.Text = "&Acerca de"
        '
        'TB
        '
        Me.TB.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBB_Nuevo, Me.TBB_Abrir, Me.TBB_Guardar, Me.TBB_Sep1, Me.TBB_CopiarPortapapeles, Me.TBB_Sep2, Me.TBB_AgregarPunto, Me.TBB_AgregarCuerda, Me.TBB_AgregarGrilla, Me.TBB_AgregarCubo, Me.TBB_Vincular, Me.TBB_ModoRotar, Me.TBB_ModoTransladar, Me.TBB_ModoSeleccionar, Me.TBB_ModoDibujar, Me.TBB_ModoMover, Me.TBB_ModoNumerar, Me.TBB_Sep3, Me.TBB_InsertarImagen, Me.TBB_Sep4, Me.TBB_AnimarDetener, Me.TBB_RetrocederAnimacion, Me.TBB_Pausar, Me.TBB_AvanzarAnimacion, Me.TBB_GenerarVideo, Me.TBB_Sep5, Me.TBB_AjustarVistaActual, Me.TBB_VistaZX, Me.TBB_VistaZY, Me.TBB_VistaYX, Me.TBB_Vista3D, Me.TBB_VistaImg, Me.TBB_Sep6, Me.TBB_Panel, Me.TBB_ImagenVisible})
        Me.TB.DropDownArrows = True
        Me.TB.ImageList = Me.Ilist
        Me.TB.Location = New System.Drawing.Point(0, 0)
        Me.TB.Name = "TB"
        Me.TB.ShowToolTips = True
        Me.TB.Size = New System.Drawing.Size(784, 37)
        Me.TB.TabIndex = 2
        '
        'TBB_Nuevo
        '
        Me.TBB_Nuevo.ImageIndex = 0
        Me.TBB_Nuevo.Name = "TBB_Nuevo"
        Me.TBB_Nuevo.ToolTipText = "Nueva figura"
        '
        'TBB_Abrir
        '
        Me.TBB_Abrir.ImageIndex = 1
        Me.TBB_Abrir.Name = "TBB_Abrir"
        Me.TBB_Abrir.ToolTipText = "Abrir figura"
        '
        'TBB_Guardar
        '
        Me.TBB_Guardar.ImageIndex = 2
        Me.TBB_Guardar.Name = "TBB_Guardar"
        Me.TBB_Guardar.ToolTipText = "Guardar figura"
        '
        'TBB_Sep1
        '
        Me.TBB_Sep1.Name = "TBB_Sep1"
        Me.TBB_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_CopiarPortapapeles
        '
        Me.TBB_CopiarPortapapeles.ImageIndex = 3
        Me.TBB_CopiarPortapapeles.Name = "TBB_CopiarPortapapeles"
        Me.TBB_CopiarPortapapeles.ToolTipText = "Copiar al portapapeles"
        '
        'TBB_Sep2
        '
        Me.TBB_Sep2.Name = "TBB_Sep2"
        Me.TBB_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_AgregarPunto
        '
        Me.TBB_AgregarPunto.ImageIndex = 4
        Me.TBB_AgregarPunto.Name = "TBB_AgregarPunto"
        Me.TBB_AgregarPunto.ToolTipText = "Insertar punto"
        Me.TBB_AgregarPunto.Visible = False
        '
        'TBB_AgregarCuerda
        '
        Me.TBB_AgregarCuerda.ImageIndex = 5
        Me.TBB_AgregarCuerda.Name = "TBB_AgregarCuerda"
        Me.TBB_AgregarCuerda.ToolTipText = "Insertar cuerda"
        Me.TBB_AgregarCuerda.Visible = False
        '
        'TBB_AgregarGrilla
        '
        Me.TBB_AgregarGrilla.ImageIndex = 6
        Me.TBB_AgregarGrilla.Name = "TBB_AgregarGrilla"
        Me.TBB_AgregarGrilla.ToolTipText = "Insertar Grilla"
        Me.TBB_AgregarGrilla.Visible = False
        '
        'TBB_AgregarCubo
        '
        Me.TBB_AgregarCubo.ImageIndex = 7
        Me.TBB_AgregarCubo.Name = "TBB_AgregarCubo"
        Me.TBB_AgregarCubo.ToolTipText = "Insertar cubo"
        Me.TBB_AgregarCubo.Visible = False
        '
        'TBB_Vincular
        '
        Me.TBB_Vincular.ImageIndex = 8
        Me.TBB_Vincular.Name = "TBB_Vincular"
        Me.TBB_Vincular.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_Vincular.ToolTipText = "Vincular Puntos (V)"
        Me.TBB_Vincular.Visible = False
        '
        'TBB_ModoRotar
        '
        Me.TBB_ModoRotar.ImageIndex = 21
        Me.TBB_ModoRotar.Name = "TBB_ModoRotar"
        Me.TBB_ModoRotar.Pushed = True
        Me.TBB_ModoRotar.ToolTipText = "Modo Rotar (R)"
        '
        'TBB_ModoTransladar
        '
        Me.TBB_ModoTransladar.ImageIndex = 30
        Me.TBB_ModoTransladar.Name = "TBB_ModoTransladar"
        Me.TBB_ModoTransladar.ToolTipText = "Modo Transladar (T)"
        '
        'TBB_ModoSeleccionar
        '
        Me.TBB_ModoSeleccionar.ImageIndex = 19
        Me.TBB_ModoSeleccionar.Name = "TBB_ModoSeleccionar"
        Me.TBB_ModoSeleccionar.ToolTipText = "Modo Seleccionar Puntos (S)"
        '
        'TBB_ModoDibujar
        '
        Me.TBB_ModoDibujar.ImageIndex = 18
        Me.TBB_ModoDibujar.Name = "TBB_ModoDibujar"
        Me.TBB_ModoDibujar.ToolTipText = "Modo Dibujar (D)"
        '
        'TBB_ModoMover
        '
        Me.TBB_ModoMover.ImageIndex = 17
        Me.TBB_ModoMover.Name = "TBB_ModoMover"
        Me.TBB_ModoMover.ToolTipText = "Modo Seleccionar y Mover (M)"
        '
        'TBB_ModoNumerar
        '
        Me.TBB_ModoNumerar.ImageIndex = 31
        Me.TBB_ModoNumerar.Name = "TBB_ModoNumerar"
        Me.TBB_ModoNumerar.ToolTipText = "Numerar Puntos"
        '
        'TBB_Sep3
        '
        Me.TBB_Sep3.Name = "TBB_Sep3"
        Me.TBB_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_InsertarImagen
        '
        Me.TBB_InsertarImagen.ImageIndex = 22
        Me.TBB_InsertarImagen.Name = "TBB_InsertarImagen"
        Me.TBB_InsertarImagen.ToolTipText = "Insertar Imagen de Fondo"
        '
        'TBB_Sep4
        '
        Me.TBB_Sep4.Name = "TBB_Sep4"
        Me.TBB_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_AnimarDetener
        '
        Me.TBB_AnimarDetener.ImageIndex = 9
        Me.TBB_AnimarDetener.Name = "TBB_AnimarDetener"
        Me.TBB_AnimarDetener.ToolTipText = "Animar/Detener"
        '
        'TBB_RetrocederAnimacion
        '
        Me.TBB_RetrocederAnimacion.Enabled = False
        Me.TBB_RetrocederAnimacion.ImageIndex = 11
        Me.TBB_RetrocederAnimacion.Name = "TBB_RetrocederAnimacion"
        Me.TBB_RetrocederAnimacion.ToolTipText = "Retroceder animacion"
        '
        'TBB_Pausar
        '
        Me.TBB_Pausar.Enabled = False
        Me.TBB_Pausar.ImageIndex = 12
        Me.TBB_Pausar.Name = "TBB_Pausar"
        Me.TBB_Pausar.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_Pausar.ToolTipText = "Pausa"
        '
        'TBB_AvanzarAnimacion
        '
        Me.TBB_AvanzarAnimacion.Enabled = False
        Me.TBB_AvanzarAnimacion.ImageIndex = 13
        Me.TBB_AvanzarAnimacion.Name = "TBB_AvanzarAnimacion"
        Me.TBB_AvanzarAnimacion.ToolTipText = "Avanzar animación"
        '
        'TBB_GenerarVideo
        '
        Me.TBB_GenerarVideo.ImageIndex = 20
        Me.TBB_GenerarVideo.Name = "TBB_GenerarVideo"
        Me.TBB_GenerarVideo.ToolTipText = "Generar Video"
        '
        'TBB_Sep5
        '
        Me.TBB_Sep5.Name = "TBB_Sep5"
        Me.TBB_Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_AjustarVistaActual
        '
        Me.TBB_AjustarVistaActual.ImageIndex = 14
        Me.TBB_AjustarVistaActual.Name = "TBB_AjustarVistaActual"
        Me.TBB_AjustarVistaActual.ToolTipText = "Ajustar vista actual"
        '
        'TBB_VistaZX
        '
        Me.TBB_VistaZX.ImageIndex = 28
        Me.TBB_VistaZX.Name = "TBB_VistaZX"
        Me.TBB_VistaZX.ToolTipText = "Mostrar vista ZX"
        '
        'TBB_VistaZY
        '
        Me.TBB_VistaZY.ImageIndex = 29
        Me.TBB_VistaZY.Name = "TBB_VistaZY"
        Me.TBB_VistaZY.ToolTipText = "Mostrar vista ZY"
        '
        'TBB_VistaYX
        '
        Me.TBB_VistaYX.ImageIndex = 27
        Me.TBB_VistaYX.Name = "TBB_VistaYX"
        Me.TBB_VistaYX.ToolTipText = "Mostrar vista YX"
        '
        'TBB_Vista3D
        '
        Me.TBB_Vista3D.ImageIndex = 25
        Me.TBB_Vista3D.Name = "TBB_Vista3D"
        Me.TBB_Vista3D.ToolTipText = "Mostrar vista en perspectiva"
        '
        'TBB_VistaImg
        '
        Me.TBB_VistaImg.ImageIndex = 26
        Me.TBB_VistaImg.Name = "TBB_VistaImg"
        Me.TBB_VistaImg.ToolTipText = "Mostrar vista con la imagen"
        '
        'TBB_Sep6
        '
        Me.TBB_Sep6.Name = "TBB_Sep6"
        Me.TBB_Sep6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_Panel
        '
        Me.TBB_Panel.ImageIndex = 16
        Me.TBB_Panel.Name = "TBB_Panel"
        Me.TBB_Panel.Pushed = True
        Me.TBB_Panel.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_Panel.ToolTipText = "Mostrar u ocultar panel"
        '
        'TBB_ImagenVisible
        '
        Me.TBB_ImagenVisible.Enabled = False
        Me.TBB_ImagenVisible.ImageIndex = 23
        Me.TBB_ImagenVisible.Name = "TBB_ImagenVisible"
        Me.TBB_ImagenVisible.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_ImagenVisible.ToolTipText = "Mostrar u ocultar Imagen de fondo"
        Me.TBB_ImagenVisible.Visible = False
        '
        'Ilist
        '
        Me.Ilist.ImageStream = CType(resources.GetObject("Ilist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Ilist.TransparentColor = System.Drawing.Color.Transparent
        Me.Ilist.Images.SetKeyName(0, "Nuevo.ico")
        Me.Ilist.Images.SetKeyName(1, "abrir-8b.ico")
        Me.Ilist.Images.SetKeyName(2, "Diskette.ico")
        Me.Ilist.Images.SetKeyName(3, "Copy.ico")
        Me.Ilist.Images.SetKeyName(4, "InsertarPunto.ico")
        Me.Ilist.Images.SetKeyName(5, "InsertarCuerda.ico")
        Me.Ilist.Images.SetKeyName(6, "InsertarGrilla.ico")
        Me.Ilist.Images.SetKeyName(7, "InsertarCubo.ico")
        Me.Ilist.Images.SetKeyName(8, "vinc2.ico")
        Me.Ilist.Images.SetKeyName(9, "play.ico")
        Me.Ilist.Images.SetKeyName(10, "stop.ico")
        Me.Ilist.Images.SetKeyName(11, "Retroceder.ico")
        Me.Ilist.Images.SetKeyName(12, "Pausa.ico")
        Me.Ilist.Images.SetKeyName(13, "Adelantar.ico")
        Me.Ilist.Images.SetKeyName(14, "Autoescalar.ico")
        Me.Ilist.Images.SetKeyName(15, "Vista.ico")
        Me.Ilist.Images.SetKeyName(16, "Panel - copia.ico")
        Me.Ilist.Images.SetKeyName(17, "Mover8b.ico")
        Me.Ilist.Images.SetKeyName(18, "")
        Me.Ilist.Images.SetKeyName(19, "")
        Me.Ilist.Images.SetKeyName(20, "")
        Me.Ilist.Images.SetKeyName(21, "")
        Me.Ilist.Images.SetKeyName(22, "AbrirImagen.ico")
        Me.Ilist.Images.SetKeyName(23, "I2_8bits.ico")
        Me.Ilist.Images.SetKeyName(24, "Perspectiva.ico")
        Me.Ilist.Images.SetKeyName(25, "Perspectiva2.ico")
        Me.Ilist.Images.SetKeyName(26, "PerspectivaImagen.ico")
        Me.Ilist.Images.SetKeyName(27, "xy.ico")
        Me.Ilist.Images.SetKeyName(28, "xz.ico")
        Me.Ilist.Images.SetKeyName(29, "zy.ico")
        Me.Ilist.Images.SetKeyName(30, "Transladar.ico")
        Me.Ilist.Images.SetKeyName(31, "Numerar.ico")
        '
        'CM_Vistas
        '
        Me.CM_Vistas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_VistaZX, Me.MI_VistaZY, Me.MI_VistaYX, Me.MI_VistaSep1, Me.MI_VistaOtra})
        '
        'MI_VistaZX
        '
        Me.MI_VistaZX.Index = 0
        Me.MI_VistaZX.Text = "Vista ZX"
        '
        'MI_VistaZY
        '
        Me.MI_VistaZY.Index = 1
        Me.MI_VistaZY.Text = "Vista ZY"
        '
        'MI_VistaYX
        '
        Me.MI_VistaYX.Index = 2
        Me.MI_VistaYX.Text = "Vista YX"
        '
        'MI_VistaSep1
        '
        Me.MI_VistaSep1.Index = 3
        Me.MI_VistaSep1.Text = "-"
        '
        'MI_VistaOtra
        '
        Me.MI_VistaOtra.Index = 4
        Me.MI_VistaOtra.Text = "Otra"
        '
        'Anim
        '
        Me.Anim.ActualizarPorRegiones = True
        Me.Anim.BackColor = System.Drawing.Color.White
        Me.Anim.DiagramaEstaticoVisible = True
        Me.Anim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Anim.EjesVisibles = True
        Me.Anim.EtiquetasVisibles = True
        Me.Anim.ImagenFondoVisible = True
        Me.Anim.Interfaz = Me.PA
        Me.Anim.Location = New System.Drawing.Point(0, 37)
        Me.Anim.ModoOperacion = Dalnolix.Animador3D.EnuModoOperacion.Rotar
        Me.Anim.Name = "Anim"
        Me.Anim.PuntosVisibles = True
        Me.Anim.ReferenciaPuntosVisibles = False
        Me.Anim.SentidoMedicionVisible = False
        Me.Anim.Size = New System.Drawing.Size(558, 441)
        Me.Anim.TabIndex = 0
        Me.Anim.TransparenciaImagen = Dalnolix.MAINTraqODS.Entity.EnumTransparenciaImagen.Ninguna
        Me.Anim.VelocidadAnimacion = Dalnolix.Animador3D.EnuVelocidadAnimacion.Normal
        '
        'PA
        '
        Me.PA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PA.Dock = System.Windows.Forms.DockStyle.Right
        Me.PA.EdicionHabilitada = False
        Me.PA.Location = New System.Drawing.Point(558, 37)
        Me.PA.Name = "PA"
        Me.PA.Size = New System.Drawing.Size(226, 441)
        Me.PA.TabIndex = 1
        '
        'MAINTraqODS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 478)
        Me.Controls.Add(Me.Anim)
        Me.Controls.Add(Me.PA)
        Me.Controls.Add(Me.TB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MM_Principal
        Me.Name = "MAINTraqODS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nueva Figura - MAINTraq ODS 2.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
