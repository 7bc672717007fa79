Imports System.Math
Imports vb = Microsoft.VisualBasic
Imports Dalnolix.MAINTraqODS.Entity
Partial Public Class Animador3D : Inherits GraficadorBase
#Region "Properties"
    ''' <summary>
    ''' Indica si se deben mostrar las etiquetas de la figura.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EtiquetasVisibles() As Boolean
        Get
            Return _EtiquetasVisibles
        End Get
        Set(ByVal Value As Boolean)
            _EtiquetasVisibles = Value
            Actualizar()
        End Set
    End Property

    ''' <summary>
    ''' indica si deben mostrarse los puntos de referencia
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ReferenciaPuntosVisibles() As Boolean
        Get
            Return _ReferenciaPuntosVisibles
        End Get
        Set(ByVal Value As Boolean)
            _ReferenciaPuntosVisibles = Value
            Actualizar()
        End Set
    End Property

    ''' <summary>
    ''' Indica si se deben mostrar los cilindros de sentido de medición.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SentidoMedicionVisible() As Boolean
        Get
            Return _SentidoMedicionVisible
        End Get
        Set(ByVal Value As Boolean)
            _SentidoMedicionVisible = Value
            Actualizar()
        End Set
    End Property

    ''' <summary>
    ''' Indica si se deben mostrar los cilindros de sentido de medición en el modo de vista estático.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DiagramaEstaticoVisible() As Boolean
        Get
            Return _DiagramaEstaticoVisible
        End Get
        Set(ByVal Value As Boolean)
            _DiagramaEstaticoVisible = Value
            Actualizar()
        End Set
    End Property

    ''' <summary>
    ''' Indica si debe visualizarse la imágen de fondo.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ImagenFondoVisible() As Boolean
        Get
            Return _ImagenFondoVisible
        End Get
        Set(ByVal Value As Boolean)
            _ImagenFondoVisible = Value
            ' `And` evaluates both operands. When the flag is True but there is no image, the else
            ' branch runs, so the field keeps True while the view shows no background.
            If Value And FiguraODS.Imagen IsNot Nothing Then
                Vista.BeginUpdate()
                Vista.SetEjesImagen(Figura.ImagenTita, Figura.ImagenPhi)
                Vista.HayImagenFondoVisible = True
                Dim newZoom As Single
                ' promEsc scales the image so its longer side equals 2 * SemiEjeMenor, and newZoom
                ' then fits that size into the control. For example, an 800x600 image with
                ' SemiEjeMenor 200 gives promEsc 2 and a 400x300 size; in a 600x450 control,
                ' newZoom is 1.5 and the zoom becomes 150.
                Dim promEsc As Single = Max(Figura.Imagen.Width / (2 * Vista.SemiEjeMenor), Figura.Imagen.Height / (2 * Vista.SemiEjeMenor))
                Dim newWidth, newHeight As Single
                newWidth = Figura.Imagen.Width / promEsc
                newHeight = Figura.Imagen.Height / promEsc
                newZoom = Min(Width / newWidth, Height / newHeight)
                ' Camera, offset and zoom are reset to their defaults before fitting, so the image
                ' view never inherits a previous pan or zoom.
                Vista.ZoomX = 100
                Vista.ZoomY = 100
                Vista.ZoomZ = 100
                Vista.CamaraX = 0
                Vista.CamaraY = 0
                Vista.CamaraZ = 0
                Vista.OffsetX = 0
                Vista.OffsetY = 0
                ' The zoom is only enlarged, never reduced below 100, and it is clamped to
                ' 1..10000.
                If newZoom > 1 Then
                    Vista.ZoomX = Max(Min(100 * newZoom, 10000), 1)
                    Vista.ZoomY = Max(Min(100 * newZoom, 10000), 1)
                    Vista.ZoomZ = Max(Min(100 * newZoom, 10000), 1)
                End If
                Vista.EndUpdate()
            Else
                Vista.HayImagenFondoVisible = False
                Actualizar()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece un valor que que indica el nivel de transparencia de la vista con imagen.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TransparenciaImagen() As EnumTransparenciaImagen
        Get
            ' The transparency is stored on Vista, not on this control.
            Return Vista.TransparenciaImagen
        End Get
        Set(ByVal Value As EnumTransparenciaImagen)
            Vista.TransparenciaImagen = Value
            Actualizar()
        End Set
    End Property
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Crea una nueva figura.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NuevaFigura()
        BeginUpdate()
        Figura.NuevaFigura()
        ' The selected link is cleared so it does not refer to an element of the replaced figure.
        V2_VinculoSeleccionado = Nothing
        Vista.HayImagenFondoVisible = False
        ' The event is raised because the new figure starts without a background image.
        RaiseEvent OnImagenChanges()
        EndUpdate()
    End Sub
    ''' <summary>
    ''' Guarda la figura activa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GuardarFigura() As Boolean
        ' A new figure has no file yet, so saving goes through the save-as path.
        If Figura.EsFiguraNueva Then
            Return Figura.GuardarFiguraComo()
        Else
            Return Figura.GuardarFiguraEnArchivo()
        End If
    End Function
    ''' <summary>
    ''' Solicita un archivo en el que se guardará la figura activa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GuardarFiguraComo() As Boolean
        Return Figura.GuardarFiguraComo()
    End Function
    ''' <summary>
    ''' Solicita el archivo de una figura y llama a recargar.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AbrirFigura()
        BeginUpdate()
        Figura.AbrirFigura()
        If FiguraODS.Imagen IsNot Nothing Then
            ' Going through the property fits camera and zoom to the loaded image.
            ImagenFondoVisible = True
        End If
        Vista.HayImagenFondoVisible = (FiguraODS.Imagen IsNot Nothing)
        EndUpdate()
        ' Listeners are notified only after EndUpdate, once the figure is fully loaded and
        ' redrawn.
        RaiseEvent OnFinishReading()
    End Sub
    ''' <summary>
    ''' Abre la figura cuyo archivo se indica.
    ''' </summary>
    ''' <param name="File">Archivo que contiene la figura.</param>
    ''' <remarks></remarks>
    Public Sub AbrirFigura(ByVal File As String)
        BeginUpdate()
        Figura.AbrirFigura(File)
        If FiguraODS.Imagen IsNot Nothing Then
            ImagenFondoVisible = True
        End If
        Vista.HayImagenFondoVisible = (FiguraODS.Imagen IsNot Nothing)
        EndUpdate()
        RaiseEvent OnFinishReading()
    End Sub
    ''' <summary>
    ''' Muestra la ventana de administración de mediciones.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AdministrarMediciones()
        Dim Form As New FormMediciones(Figura.MedicionesODS)
        Form.ShowDialog()
    End Sub
    ''' <summary>
    ''' Agrega a la figura actual un punto.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AgregarPunto()
        Dim NuevoPunto As New FormNuevoPunto
        If NuevoPunto.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Agregar punto
            Dim P As New Punto
            P.X = NuevoPunto.X
            P.Y = NuevoPunto.Y
            P.Z = NuevoPunto.Z
            P.Id = BuscarIdLibre()
            P.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P)
            For Each Pp As ClsPuntoPantalla In Figura.PuntosPantalla
                ' The match is by reference, so a point at the same coordinates as an existing one
                ' is still found correctly.
                If Pp.Punto Is P Then
                    PuntoSeleccionado = Pp
                    Exit For
                End If
            Next
            PuntosSeleccionados.Clear()
            PuntosSeleccionados.Add(PuntoSeleccionado)
            Actualizar()
        End If
    End Sub
    ''' <summary>
    ''' Inserta en la figura activa un modelo de cubo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AgregarCubo()
        Dim NuevoCubo As New FormNuevoCubo
        If NuevoCubo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Crear los puntos del cubo
            Dim P1, P2, P3, P4, P5, P6, P7, P8 As New Punto
            P1.X = NuevoCubo.Xo : P1.Y = NuevoCubo.Yo : P1.Z = NuevoCubo.Zo
            ' Only the summed coordinates go through ValidarCoordenadasPunto; the origin values
            ' are used as entered.
            P2.X = ValidarCoordenadasPunto(NuevoCubo.Xo + NuevoCubo.Ancho) : P2.Y = NuevoCubo.Yo : P2.Z = NuevoCubo.Zo
            P3.X = ValidarCoordenadasPunto(NuevoCubo.Xo + NuevoCubo.Ancho) : P3.Y = ValidarCoordenadasPunto(NuevoCubo.Yo + NuevoCubo.Largo) : P3.Z = NuevoCubo.Zo
            P4.X = NuevoCubo.Xo : P4.Y = ValidarCoordenadasPunto(NuevoCubo.Yo + NuevoCubo.Largo) : P4.Z = NuevoCubo.Zo
            P5.X = NuevoCubo.Xo : P5.Y = NuevoCubo.Yo : P5.Z = ValidarCoordenadasPunto(NuevoCubo.Zo + NuevoCubo.Alto)
            P6.X = ValidarCoordenadasPunto(NuevoCubo.Xo + NuevoCubo.Ancho) : P6.Y = NuevoCubo.Yo : P6.Z = ValidarCoordenadasPunto(NuevoCubo.Zo + NuevoCubo.Alto)
            P7.X = ValidarCoordenadasPunto(NuevoCubo.Xo + NuevoCubo.Ancho) : P7.Y = ValidarCoordenadasPunto(NuevoCubo.Yo + NuevoCubo.Largo) : P7.Z = ValidarCoordenadasPunto(NuevoCubo.Zo + NuevoCubo.Alto)
            P8.X = NuevoCubo.Xo : P8.Y = ValidarCoordenadasPunto(NuevoCubo.Yo + NuevoCubo.Largo) : P8.Z = ValidarCoordenadasPunto(NuevoCubo.Zo + NuevoCubo.Alto)
            'Agrega los puntos a la figura
            BeginUpdate()
            ' Ids and numbers are looked up one point at a time, each after the previous point has
            ' been added to the figure.
            P1.Id = BuscarIdLibre()
            P1.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P1)
            P2.Id = BuscarIdLibre()
            P2.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P2)
            P3.Id = BuscarIdLibre()
            P3.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P3)
            P4.Id = BuscarIdLibre()
            P4.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P4)
            P5.Id = BuscarIdLibre()
            P5.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P5)
            P6.Id = BuscarIdLibre()
            P6.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P6)
            P7.Id = BuscarIdLibre()
            P7.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P7)
            P8.Id = BuscarIdLibre()
            P8.Numero = BuscarNumeroLibre()
            Figura.Puntos.Add(P8)
            'Agrega los vínculos a la figura
            Figura.Vinculos.Add(New Vinculo(P1, P2))
            Figura.Vinculos.Add(New Vinculo(P2, P3))
            Figura.Vinculos.Add(New Vinculo(P3, P4))
            Figura.Vinculos.Add(New Vinculo(P4, P1))
            Figura.Vinculos.Add(New Vinculo(P5, P6))
            Figura.Vinculos.Add(New Vinculo(P6, P7))
            Figura.Vinculos.Add(New Vinculo(P7, P8))
            Figura.Vinculos.Add(New Vinculo(P8, P5))
            Figura.Vinculos.Add(New Vinculo(P1, P5))
            Figura.Vinculos.Add(New Vinculo(P2, P6))
            Figura.Vinculos.Add(New Vinculo(P3, P7))
            Figura.Vinculos.Add(New Vinculo(P4, P8))
            For Each Pp As ClsPuntoPantalla In Figura.PuntosPantalla
                ' The match is by reference with Is, not by coordinates, because a new point can
                ' coincide with an existing one.
                If Pp.Punto Is P1 Then
                    PuntoSeleccionado = Pp
                    Exit For
                End If
            Next
            PuntosSeleccionados.Clear()
            PuntosSeleccionados.Add(PuntoSeleccionado)
            EndUpdate()
        End If
    End Sub
    ''' <summary>
    ''' Inserta una nueva etiqueta en la figura activa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AgregarEtiqueta()
        Dim NuevaEtiqueta As New FormNuevaEtiqueta
        ' AndAlso means an empty text is only checked after OK; a label with empty text is never
        ' added.
        If NuevaEtiqueta.ShowDialog() = Windows.Forms.DialogResult.OK _
        AndAlso NuevaEtiqueta.Texto <> "" Then
            'Obtiene las coordenadas del mundo asociadas al punto del mouse
            Dim E As New Etiqueta
            ' The mouse position is converted to coordinates centred on the control with Y
            ' pointing up. For example, in an 800x600 control the mouse at (500,100) becomes
            ' (100,200).
            V2_P0 = GetPuntoAlineado(V2_PosMouseX - Me.Width / 2, Me.Height / 2 - V2_PosMouseY, False)
            E.X = V2_P0.PuntoMouse.Punto.X
            E.Y = V2_P0.PuntoMouse.Punto.Y
            E.Z = V2_P0.PuntoMouse.Punto.Z
            E.Texto = NuevaEtiqueta.Texto
            'Agrega la etiqueta a la figura activa
            Figura.Etiquetas.Add(E)
            Actualizar()
        End If
    End Sub
    ''' <summary>
    ''' Llama a la ventana del asistente de sentidos de medición.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AbrirAsistenteSentidos()
        Dim Form As New FormAsistenteSentidos
        If Form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim LastCursor As Windows.Forms.Cursor = Cursor
            Cursor = Windows.Forms.Cursors.WaitCursor
            'Calcular los vínculos y los puntos asociados para cada punto
            Dim TablaPtosVinculados As New Hashtable
            For Each V As Vinculo In Figura.Vinculos
                Dim L As ArrayList
                If TablaPtosVinculados.ContainsKey(V.PuntoA) Then
                    L = TablaPtosVinculados.Item(V.PuntoA)
                    L.Add(V.PuntoB)
                Else
                    L = New ArrayList
                    L.Add(V.PuntoB)
                    TablaPtosVinculados.Add(V.PuntoA, L)
                End If
                If TablaPtosVinculados.ContainsKey(V.PuntoB) Then
                    L = TablaPtosVinculados.Item(V.PuntoB)
                    L.Add(V.PuntoA)
                Else
                    L = New ArrayList
                    L.Add(V.PuntoA)
                    TablaPtosVinculados.Add(V.PuntoB, L)
                End If
            Next
            BeginUpdate()
            PuntosVisibles = True
            SentidoMedicionVisible = True
            ' The three axes of every linked point are configured inside one Start/Stop block of
            ' the figure.
            Figura.StartConfigurMediciones()
            For Each P As Punto In TablaPtosVinculados.Keys
                ConfigurarPuntoSentidoX(P, TablaPtosVinculados(P), Form.DireccionX)
                ConfigurarPuntoSentidoY(P, TablaPtosVinculados(P), Form.DireccionY)
                ConfigurarPuntoSentidoZ(P, TablaPtosVinculados(P), Form.DireccionZ)
            Next
            Figura.StopConfigurMediciones()
            EndUpdate()
            ' The cursor captured before the wait cursor is put back here.
            Cursor = LastCursor
        End If
    End Sub
    ''' <summary>
    ''' Inserta una nueva imagen asociada a la figura activa
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InsertarImagen()
        ' The flag is turned on before insertion. Whether a background is actually shown is
        ' decided afterwards by whether an image exists.
        If Not ImagenFondoVisible Then
            ImagenFondoVisible = True
        End If
        Figura.InsertarImagen()
        Vista.HayImagenFondoVisible = (FiguraODS.Imagen IsNot Nothing)
        RaiseEvent OnImagenChanges()
    End Sub
    ''' <summary>
    ''' Elimina la imagen asociada a la figura activa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminarImagen()
        Figura.EliminarImagen()
        Vista.HayImagenFondoVisible = (FiguraODS.Imagen IsNot Nothing)
        RaiseEvent OnImagenChanges()
    End Sub
    ''' <summary>
    ''' Abre el asistente para la orientación del campo de medición.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AbrirAsistenteOrientacionEjes()
        Figura.AbrirAsistenteOrientacionEjes()
    End Sub
    ''' <summary>
    ''' Establece el sentido de medición en el eje X del punto indicado por su Id en la figura activa.
    ''' </summary>
    ''' <param name="P">Punto de la figura a establecer el sentido.</param>
    ''' <param name="PuntosVinculados">Lista de identificadores de puntos vinculados.</param>
    ''' <param name="Direccion">Indica la dirección de medición a establecer.</param>
    ''' <remarks></remarks>
    Private Sub ConfigurarPuntoSentidoX(ByVal P As Punto, ByVal PuntosVinculados As ArrayList, ByVal Direccion As FormAsistenteSentidos.Direccion)
        Dim hayNegativo As Boolean = False
        Dim hayPositivo As Boolean = False
        Select Case Direccion
            Case FormAsistenteSentidos.Direccion.SinMedicion
                P.SetSentidoX(False, 1)
            Case FormAsistenteSentidos.Direccion.Negativa
                P.SetSentidoX(True, -1)
            Case FormAsistenteSentidos.Direccion.Positiva
                P.SetSentidoX(True, 1)
            Case FormAsistenteSentidos.Direccion.Automatica
                For Each Pp As Punto In PuntosVinculados
                    ' A linked point counts as lying along X only if its Y and Z are both within 2
                    ' units of P.
                    If Abs(P.Y - Pp.Y) < 2 And Abs(P.Z - Pp.Z) < 2 Then
                        hayPositivo = hayPositivo Or (Pp.X > P.X)
                        hayNegativo = hayNegativo Or (Pp.X < P.X)
                    End If
                Next
                ' Neighbours on both sides turn the measurement off. Neighbours only below give
                ' +1, and neighbours only above give -1. For example, P at X = 10 with a neighbour
                ' at X = 0 gets +1. With no aligned neighbour, the default is +1.
                If hayNegativo And hayPositivo Then
                    P.SetSentidoX(False, 1)
                ElseIf hayNegativo Then
                    P.SetSentidoX(True, 1)
                ElseIf hayPositivo Then
                    P.SetSentidoX(True, -1)
                Else : P.SetSentidoX(True, 1)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Establece el sentido de medición en el eje Y del punto indicado por su Id en la figura activa.
    ''' </summary>
    ''' <param name="P">Punto de la figura a establecer el sentido.</param>
    ''' <param name="PuntosVinculados">Lista de identificadores de puntos vinculados.</param>
    ''' <param name="Direccion">Indica la dirección de medición a establecer.</param>
    ''' <remarks></remarks>
    Private Sub ConfigurarPuntoSentidoY(ByVal P As Punto, ByVal PuntosVinculados As ArrayList, ByVal Direccion As FormAsistenteSentidos.Direccion)
        Dim hayNegativo As Boolean = False
        Dim hayPositivo As Boolean = False
        Select Case Direccion
            Case FormAsistenteSentidos.Direccion.SinMedicion
                P.SetSentidoY(False, 1)
            Case FormAsistenteSentidos.Direccion.Negativa
                P.SetSentidoY(True, -1)
            Case FormAsistenteSentidos.Direccion.Positiva
                P.SetSentidoY(True, 1)
            Case FormAsistenteSentidos.Direccion.Automatica
                For Each Pp As Punto In PuntosVinculados
                    ' This is the same rule as for X, with X and Z as the alignment coordinates.
                    If Abs(P.X - Pp.X) < 2 And Abs(P.Z - Pp.Z) < 2 Then
                        hayPositivo = hayPositivo Or (Pp.Y > P.Y)
                        hayNegativo = hayNegativo Or (Pp.Y < P.Y)
                    End If
                Next
                If hayNegativo And hayPositivo Then
                    P.SetSentidoY(False, 1)
                ElseIf hayNegativo Then
                    P.SetSentidoY(True, 1)
                ElseIf hayPositivo Then
                    P.SetSentidoY(True, -1)
                Else : P.SetSentidoY(True, 1)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Establece el sentido de medición en el eje Z del punto indicado por su Id en la figura activa.
    ''' </summary>
    ''' <param name="P">Punto de la figura a establecer el sentido.</param>
    ''' <param name="PuntosVinculados">Lista de identificadores de puntos vinculados.</param>
    ''' <param name="Direccion">Indica la dirección de medición a establecer.</param>
    ''' <remarks></remarks>
    Private Sub ConfigurarPuntoSentidoZ(ByVal P As Punto, ByVal PuntosVinculados As ArrayList, ByVal Direccion As FormAsistenteSentidos.Direccion)
        Dim hayNegativo As Boolean = False
        Dim hayPositivo As Boolean = False
        Select Case Direccion
            Case FormAsistenteSentidos.Direccion.SinMedicion
                P.SetSentidoZ(False, 1)
            Case FormAsistenteSentidos.Direccion.Negativa
                P.SetSentidoZ(True, -1)
            Case FormAsistenteSentidos.Direccion.Positiva
                P.SetSentidoZ(True, 1)
            Case FormAsistenteSentidos.Direccion.Automatica
                For Each Pp As Punto In PuntosVinculados
                    ' This is the same rule as for X, with X and Y as the alignment coordinates.
                    If Abs(P.Y - Pp.Y) < 2 And Abs(P.X - Pp.X) < 2 Then
                        hayPositivo = hayPositivo Or (Pp.Z > P.Z)
                        hayNegativo = hayNegativo Or (Pp.Z < P.Z)
                    End If
                Next
                If hayNegativo And hayPositivo Then
                    P.SetSentidoZ(False, 1)
                ElseIf hayNegativo Then
                    P.SetSentidoZ(True, 1)
                ElseIf hayPositivo Then
                    P.SetSentidoZ(True, -1)
                Else : P.SetSentidoZ(True, 1)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Configura la vista activa en la figura actual en el plano ZX.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfigurarVistaZX()
        Figura.SetVistaZX()
    End Sub
    ''' <summary>
    ''' Configura la vista activa en la figura actual en el plano ZY.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfigurarVistaZY()
        Figura.SetVistaZY()
    End Sub
    ''' <summary>
    ''' Configura la vista activa en la figura actual en el plano YX.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfigurarVistaYX()
        Figura.SetVistaYX()
    End Sub
    ''' <summary>
    ''' Muestra la ventana para modificar las propiedades de la camara.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfigurarCamara()
        Dim Form As New FormPropCamara(Figura.Vista)
        Form.ShowDialog()
    End Sub
    ''' <summary>
    ''' Configura la vista activa en 3D.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfigurarVista3D()
        Figura.SetVista3D()
    End Sub
    ''' <summary>
    ''' Configura la vista activa como imagen de fondo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfigurarVistaImagen()
        If Figura.Imagen Is Nothing Then
            MsgBox("Debe insertar una imagen de para poder seleccionar la vista con imagen", MsgBoxStyle.Information, "MAINTraq ODS")
        Else
            ImagenFondoVisible = True
        End If
    End Sub
    ''' <summary>
    ''' Muestra la ventana para modificar el zoom de la vista activa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CambiarZoom()
        Dim Form As New FormZoom(Figura.Vista)
        Form.ShowDialog()
    End Sub
    ''' <summary>
    ''' Autoescala la vista activa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Autoescalar()
        Figura.Autoescalar(ImagenFondoVisible)
    End Sub
    ''' <summary>
    ''' Imprime en el area indicada con el objeto Graphics.
    ''' </summary>
    ''' <param name="G">Objeto graphics en el que imprime.</param>
    ''' <param name="R">Area donde se imprime.</param>
    ''' <remarks></remarks>
    Public Sub ImprimirGrafico(ByVal G As Graphics, ByVal R As RectangleF)
        G.Clip = New Region(R)
        BeginUpdate()
        ' The projection is sized to the print area while drawing and then set back to the control
        ' size. The clip stays set on G after return.
        Vista.Tamaño = New SizeF(R.Width, R.Height)
        ' The drawing order is background and axes, then links, points and labels, so labels end
        ' up on top.
        DibujarEjesImg(G, R, True, False)
        DibujarVinculos(G, R)
        DibujarPuntos(G, R)
        DibujarEtiquetas(G, R)
        Vista.Tamaño = Size
        EndUpdate()
    End Sub
    ''' <summary>
    ''' Obtiene el nombre de la figura actualemnte visualizada.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFigureName() As String
        Return Figura.Nombre
    End Function
    ''' <summary>
    ''' Obtiene el nombre de la medicion actualmente seleccionada.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMedicionName() As String
        If Figura.MedicionSeleccionada Is Nothing Then
            Return ""
        Else
            Return Figura.MedicionSeleccionada.Nombre
        End If
    End Function
    ''' <summary>
    ''' Obtiene la fecha de la medicion actualmente seleccionada.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMedicionFecha() As String
        If Figura.MedicionSeleccionada Is Nothing Then
            Return ""
        Else
            ' The result is the current culture's short date followed by the time, for example "
            ' 14:05 hs."; it is an empty string when no measurement is selected.
            Return Figura.MedicionSeleccionada.Fecha.ToShortDateString & "  " & Figura.MedicionSeleccionada.Fecha.ToString("HH:mm") & " hs."
        End If
    End Function
    ''' <summary>
    ''' Obtiene las CPM de la medicion actualmente seleccionada.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMedicionCPM() As String
        If Figura.MedicionSeleccionada Is Nothing Then
            Return ""
        Else
            Return Figura.MedicionSeleccionada.CPM.ToString & " CPM"
        End If
    End Function

#Region "Generar Video"

    ''' <summary>
    ''' WithEvents makes each new assignment unhook the previous form and hook the new one, so
    ''' ON_DibujarCuadro always reaches GetFrame for the form being shown.
    ''' </summary>
    Private WithEvents FormVideo As FormGenerandoVideo

    Private Sub FormVideo_ON_DibujarCuadro(ByRef Cuadro As System.Drawing.Bitmap, ByVal IndexCuadro As Integer) Handles FormVideo.ON_DibujarCuadro
        GetFrame(Cuadro, IndexCuadro)
    End Sub

    'Inicia el proceso de generación de video
    Public Sub GenerarVideo()
        'Muestra el formulario de configuración de video
        Fconfig = New FormConfigVideo
        If Fconfig.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Recupera el archivo de destino del video
            Dim Sfd As New SaveFileDialog
            Sfd.Filter = "Archivo de video AVI (*.avi)|*.avi"
            Sfd.RestoreDirectory = True
            Sfd.FileName = Figura.Nombre
            If Sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Guarda las caracteristicas actuales del entorno
                Dim LastAnimacion As Boolean = T_Animacion.Enabled 'Animación automática
                Dim LastAnimando As Boolean = V2_Animando
                Dim LastT As Integer = T00
                ' This snapshot is taken before CalcularRecuadros and the frames change angles,
                ' zoom and camera.
                Dim LastVista As ConfigVista = Vista.Clone
                Dim LastHayImagen As Boolean = ImagenFondoVisible
                'Establece las caracteristicas del entorno para la generación de video
                T_Animacion.Enabled = False
                V2_Animando = True
                BeginUpdate()
                TamCuadro = Fconfig.Resolucion
                'Muestra la ventana de avance
                FormVideo = New FormGenerandoVideo
                FormVideo.FileName = Sfd.FileName
                FormVideo.TamañoCuadro = Fconfig.Resolucion
                ' 72 frames at 10 degrees each make two full cycles of the animation phase
                ' computed in GetFrame.
                FormVideo.CantidadCuadros = 72
                FormVideo.FrameRate = FRAME_RATE
                'Genera el video
                V2_GenerandoVideo = True
                CalcularRecuadros()
                ' ShowDialog blocks while the form requests frames through ON_DibujarCuadro. The
                ' restore below runs only after it returns.
                FormVideo.ShowDialog()
                'Restaura las caracteristicas del entorno
                T00 = LastT
                V2_Animando = LastAnimando
                T_Animacion.Enabled = LastAnimacion
                Vista.BeginUpdate()
                Vista.CamaraX = LastVista.CamaraX
                Vista.CamaraY = LastVista.CamaraY
                Vista.CamaraZ = LastVista.CamaraZ
                Vista.OffsetX = LastVista.OffsetX
                Vista.OffsetY = LastVista.OffsetY
                Vista.Tamaño = LastVista.Tamaño
                Vista.ZoomX = LastVista.ZoomX
                Vista.ZoomY = LastVista.ZoomY
                Vista.ZoomZ = LastVista.ZoomZ
                Vista.ZoomDinamicoX = LastVista.ZoomDinamicoX
                Vista.ZoomDinamicoY = LastVista.ZoomDinamicoY
                Vista.ZoomDinamicoZ = LastVista.ZoomDinamicoZ
                Vista.SetEjes(LastVista.AnguloTita, LastVista.AnguloPhi)
                ' The field and the Vista flag are written directly, not through
                ' ImagenFondoVisible. Going through the setter would reset the camera and zoom
                ' that were just restored.
                _ImagenFondoVisible = LastHayImagen
                Vista.HayImagenFondoVisible = LastHayImagen
                Vista.EndUpdate()
                EndUpdate()
                V2_GenerandoVideo = False
            End If
        End If
    End Sub

    'Calcula los recuadros del video
    Private Sub CalcularRecuadros()
        'Calcula los recuadros y asigna los valores fijos
        Dim Nr As Integer = 0
        If Fconfig.RecuadroSuperiorValido Then Nr += 1
        If Fconfig.RecuadroMedioValido Then Nr += 1
        If Fconfig.RecuadroInferiorValido Then Nr += 1
        Dim YU As Single
        ' When no side panel is enabled, the central panel fills the whole frame and Height / Nr
        ' is never evaluated with Nr = 0.
        If Nr > 0 Then
            ' The central panel takes Width / 1.618 of the frame, and the side panels share what
            ' is left. For example, a 1280x720 frame with three panels gives a central width of
            ' 791, side widths of 489, and side rows 240 high at Y = 0, 240 and 480.
            R_Central = New Rectangle(0, 0, Fconfig.Resolucion.Width / 1.618, Fconfig.Resolucion.Height)
            YU = 0
            If Fconfig.RecuadroSuperiorValido Then
                R_Sup = New Rectangle(R_Central.Right, YU, Fconfig.Resolucion.Width - R_Central.Width, Fconfig.Resolucion.Height / Nr)
                YU += Fconfig.Resolucion.Height / Nr
            End If
            If Fconfig.RecuadroMedioValido Then
                R_Med = New Rectangle(R_Central.Right, YU, Fconfig.Resolucion.Width - R_Central.Width, Fconfig.Resolucion.Height / Nr)
                YU += Fconfig.Resolucion.Height / Nr
            End If
            If Fconfig.RecuadroInferiorValido Then
                R_Inf = New Rectangle(R_Central.Right, YU, Fconfig.Resolucion.Width - R_Central.Width, Fconfig.Resolucion.Height / Nr)
                YU += Fconfig.Resolucion.Height / Nr
            End If
        Else
            R_Central = New Rectangle(0, 0, Fconfig.Resolucion.Width, Fconfig.Resolucion.Height)
        End If
        ' The central angles and the image flag are captured before any side panel changes the
        ' shared Vista.
        Tita_Central = Vista.AnguloTita
        Phi_Central = Vista.AnguloPhi
        Img_Central = ImagenFondoVisible
        ' Autoescalar fits against Vista.Tamaño, so the size must be the central rectangle before
        ' the central zoom is read on the next lines.
        Vista.Tamaño = R_Central.Size
        Figura.Autoescalar(ImagenFondoVisible)
        Esc_Central = Vista.ZoomX
        Din_Central = Vista.ZoomDinamicoX * 1.5
        ' A panel left out keeps the start value, so only the enabled panels decide Esc_Lateral.
        Esc_Sup = 100000.0F : Esc_Med = 100000.0F : Esc_Inf = 100000.0F
        ' The side panels reuse the same Vista one after another and it is not reset between them,
        ' so each panel starts from the state the previous one left, including a background image
        ' turned on by an Imagen panel.
        If Fconfig.RecuadroSuperiorValido Then
            Select Case Fconfig.VistaRecuadroSuperior
                Case FormConfigVideo.EnumVistaRecuadro.Imagen
                    ImagenFondoVisible = True
                Case FormConfigVideo.EnumVistaRecuadro.YX
                    Figura.SetVistaYX()
                Case FormConfigVideo.EnumVistaRecuadro.ZX
                    Figura.SetVistaZX()
                Case FormConfigVideo.EnumVistaRecuadro.ZY
                    Figura.SetVistaZY()
            End Select
            Figura.Autoescalar(ImagenFondoVisible)
            Esc_Sup = Vista.ZoomX
            Tita_Sup = Vista.AnguloTita
            Phi_Sup = Vista.AnguloPhi
            ' Din_Lateral is overwritten by each enabled panel, so the last enabled panel decides
            ' it.
            Din_Lateral = Vista.ZoomDinamicoX * 1.5
        End If
        If Fconfig.RecuadroMedioValido Then
            Select Case Fconfig.VistaRecuadroMedio
                Case FormConfigVideo.EnumVistaRecuadro.Imagen
                    ImagenFondoVisible = True
                Case FormConfigVideo.EnumVistaRecuadro.YX
                    Figura.SetVistaYX()
                Case FormConfigVideo.EnumVistaRecuadro.ZX
                    Figura.SetVistaZX()
                Case FormConfigVideo.EnumVistaRecuadro.ZY
                    Figura.SetVistaZY()
            End Select
            Figura.Autoescalar(ImagenFondoVisible)
            Esc_Med = Vista.ZoomX
            Tita_Med = Vista.AnguloTita
            Phi_Med = Vista.AnguloPhi
            Din_Lateral = Vista.ZoomDinamicoX * 1.5
        End If
        If Fconfig.RecuadroInferiorValido Then
            Select Case Fconfig.VistaRecuadroInferior
                Case FormConfigVideo.EnumVistaRecuadro.Imagen
                    ImagenFondoVisible = True
                Case FormConfigVideo.EnumVistaRecuadro.YX
                    Figura.SetVistaYX()
                Case FormConfigVideo.EnumVistaRecuadro.ZX
                    Figura.SetVistaZX()
                Case FormConfigVideo.EnumVistaRecuadro.ZY
                    Figura.SetVistaZY()
            End Select
            Figura.Autoescalar(ImagenFondoVisible)
            Esc_Inf = Vista.ZoomX
            Tita_Inf = Vista.AnguloTita
            Phi_Inf = Vista.AnguloPhi
            Din_Lateral = Vista.ZoomDinamicoX * 1.5
        End If
        ' All side panels share one scale: the smallest of their fitted zooms, reduced by 20%.
        Esc_Lateral = Min(Esc_Inf, Min(Esc_Med, Esc_Sup)) * 0.8
    End Sub

    'dibuja el cuadro solicitado
    Private Sub GetFrame(ByRef Imagen As Bitmap, ByVal Paso As Integer)
        Dim G As Graphics = Graphics.FromImage(Imagen)
        ' Degrees per frame are 360 / 36 = 10, and `/` binds tighter than `Mod`, so the phase
        ' wraps every 36 frames. For example, frame 40 gives 400 Mod 360 = 40.
        T00 = 360 * Paso / 36 Mod 360
        ' `Mod` keeps the sign of its left operand, so a negative frame index would give a
        ' negative phase; adding 360 brings it back into 0..359.
        If T00 < 0 Then T00 += 360
        ' The panels are drawn in this order on the same Graphics, so anything drawn later covers
        ' earlier drawing where the rectangles overlap.
        DibujarCentral(G)
        DibujarInferior(G)
        DibujarMedio(G)
        DibujarSuperior(G)
    End Sub

#End Region


#End Region
End Class
