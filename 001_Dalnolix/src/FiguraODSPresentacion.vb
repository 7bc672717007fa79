' Keeps an on-screen model of a figure in step with the figure's inherited collections of points,
' links, labels and measurements, and lets the user create, open, save and view it. Handlers on
' those collections' add, remove and clear events build or drop matching screen wrappers, and wire
' each point wrapper's change events back into this class. This class then re-raises them as
' drawing and naming events for the UI. Edits set a dirty flag once and announce the name with a
' trailing asterisk; creating, opening and a successful save clear it. After loading, the static
' zoom is fitted to the points' projected extent and the dynamic zoom to the selected
' measurement's amplitudes.
Option Explicit On
Imports Dalnolix.MAINTraqODS.Entity
Imports System.IO

Friend Class FiguraODSPresentacion
    Inherits FiguraODS
#Region "Objetos dentro de la Figura"
    ''' <summary>
    ''' Declared WithEvents so the view's rotation, unit and drawing-variable events reach the relay
    ''' handlers below. Field initializers run in declaration order, so this view exists before the
    ''' axes object on the next line is built from it.
    ''' </summary>
    Private WithEvents _Vista As New ConfigVista
    Private _EjesPantalla As New ClsEjesPantalla(_Vista)
    ''' <summary>
    ''' One screen wrapper per point, in insertion order; the next/previous selection methods
    ''' navigate by index in this list.
    ''' </summary>
    Private _PuntosPantalla As New ColeccionDePuntosPantalla
    Private _PuntoSeleccionado As ClsPuntoPantalla
    ''' <summary>
    ''' Multi-selection set; the navigation methods empty it and leave only the newly selected point
    ''' in it.
    ''' </summary>
    Private _PuntosSeleccionados As New ColeccionDePuntosPantalla
    Private _EtiquetasPantalla As New ColeccionDeEtiquetasPantalla
    Private _VinculosPantalla As New ColeccionDeVinculosPantalla
    ''' <summary>
    ''' Measurement whose per-point values are attached to every screen point; Nothing leaves all
    ''' points without a measurement.
    ''' </summary>
    Private _MedicionSeleccionada As MedicionODS = Nothing
#End Region
#Region "Variables privadas"
    ''' <summary>
    ''' True until the figure has been saved, or read from a file with a clean result.
    ''' </summary>
    Private _EsFiguraNueva As Boolean = True
    ''' <summary>
    ''' Dirty flag. While it is True, the edit handlers skip raising the asterisked name event, so
    ''' that event fires only on the first edit after a reset.
    ''' </summary>
    Private _HayCambios As Boolean = False
    Private _Autoescalar As Boolean = False
    ''' <summary>
    ''' File used by GuardarFiguraEnArchivo; set by GuardarFiguraComo and by both AbrirFigura
    ''' overloads, and not set by NuevaFigura.
    ''' </summary>
    Private PathFigura As String
#End Region
#Region "Variables publicas"
#End Region
#Region "Eventos"
    Public Event OnUnidadChanges()
    Public Event OnVariablesDibujoChanges()
    Public Event OnDibujar()
    Public Event OnPuntoSeleccionadoChanges()
    Public Event OnMedicionSeleccionadaChanges()
    Public Event OnSentidoPuntoChanges(ByVal PuntoPantalla As ClsPuntoPantalla)
    Public Event OnNumeroPuntoChanges(ByVal PuntoPantalla As ClsPuntoPantalla)
    Public Event OnNombreMedicionChanges()
    'Eventos listas
    Public Event OnPuntoAdded(ByVal PuntoPantalla As ClsPuntoPantalla)
    Public Event OnPuntoRemoved(ByVal PuntoPantalla As ClsPuntoPantalla)
    Public Event OnPuntosCleared()
    Public Event OnMedicionAgregada(ByVal Medicion As MedicionODS)
    Public Event OnMedicionEliminada(ByVal Medicion As MedicionODS)
    Public Event OnMedicionesCleared()
    ''' <summary>
    ''' Carries the display name, with "*" appended when the first unsaved edit is made.
    ''' </summary>
    Public Event OnNameFiguraChanges(ByVal Name As String)

    ''' <summary>
    ''' OnStartReading fires before the collections are emptied for a read, OnFinishReadingPri after
    ''' the read and image axes but before autoscaling, and OnFinishReading after autoscaling and
    ''' before any error message.
    ''' </summary>
    Public Event OnStartReading()
    Public Event OnFinishReading()
    Public Event OnFinishReadingPri()
    ''' <summary>
    ''' Raised once per bulk insertion with only the wrappers created by that call, instead of one
    ''' OnPuntoAdded per point.
    ''' </summary>
    Public Event OnAgregandoMuchosPuntos(ByVal Puntos As ColeccionDePuntosPantalla)
    Public Event OnStartConfigurandoMediciones()
    Public Event OnStopConfigurandoMediciones()
#End Region
#Region "Eventos de la vista"
    Public Event OnRotandoConImagen()
    ''' <summary>
    ''' The view's events are forwarded unchanged, so listeners subscribe to the figure alone.
    ''' </summary>
    Private Sub _Vista_OnRotandoConImagen() Handles _Vista.OnRotandoConImagen
        RaiseEvent OnRotandoConImagen()
    End Sub
    Private Sub _Vista_OnUnidadChanges() Handles _Vista.OnUnidadChanges
        RaiseEvent OnUnidadChanges()
    End Sub

    Private Sub _Vista_OnVariablesDibujoChanges() Handles _Vista.OnVariablesDibujoChanges
        RaiseEvent OnVariablesDibujoChanges()
    End Sub
#End Region
#Region "Objetos dentro de la vista de la figura"
    Public ReadOnly Property Vista() As ConfigVista
        Get
            Return _Vista
        End Get
    End Property
    Public ReadOnly Property EjesPantalla() As ClsEjesPantalla
        Get
            Return _EjesPantalla
        End Get
    End Property
    Public ReadOnly Property PuntosPantalla() As ColeccionDePuntosPantalla
        Get
            Return _PuntosPantalla
        End Get
    End Property
    ''' <summary>
    ''' The setter compares references, so assigning the point that is already selected raises no
    ''' event.
    ''' </summary>
    Public Property PuntoSeleccionado() As ClsPuntoPantalla
        Get
            Return _PuntoSeleccionado
        End Get
        Set(ByVal value As ClsPuntoPantalla)
            If value IsNot PuntoSeleccionado Then
                _PuntoSeleccionado = value
                RaiseEvent OnPuntoSeleccionadoChanges()
            End If
        End Set
    End Property
    Public ReadOnly Property PuntosSeleccionados() As ColeccionDePuntosPantalla
        Get
            Return _PuntosSeleccionados
        End Get
    End Property
    Public ReadOnly Property EtiquetasPantalla() As ColeccionDeEtiquetasPantalla
        Get
            Return _EtiquetasPantalla
        End Get
    End Property
    Public ReadOnly Property VinculosPantalla() As ColeccionDeVinculosPantalla
        Get
            Return _VinculosPantalla
        End Get
    End Property
    ''' <summary>
    ''' Changing the measurement reattaches per-point values before OnDibujar, so the redraw already
    ''' sees the new values. Reassigning the same instance does nothing.
    ''' </summary>
    Public Property MedicionSeleccionada() As MedicionODS
        Get
            Return _MedicionSeleccionada
        End Get
        Set(ByVal value As MedicionODS)
            If value IsNot _MedicionSeleccionada Then
                _MedicionSeleccionada = value
                CargarMedicionesDePuntos()
                RaiseEvent OnDibujar()
                RaiseEvent OnMedicionSeleccionadaChanges()
            End If
        End Set
    End Property
#End Region
#Region "Properties de solo lectura"
    Public ReadOnly Property EsFiguraNueva() As Boolean
        Get
            Return _EsFiguraNueva
        End Get
    End Property
    Public ReadOnly Property HayCambios() As Boolean
        Get
            Return _HayCambios
        End Get
    End Property
#End Region
#Region "Public functions"
    ''' <summary>
    ''' Fits positions first, then measured amplitudes, both inside one BeginUpdate/EndUpdate pair.
    ''' The flag only reaches the static fit, where a loaded image recentres the camera on the
    ''' origin and may lower the zoom.
    ''' </summary>
    Public Sub Autoescalar(ByVal imagenVisible As Boolean)
        Vista.BeginUpdate()
        AjustarZoomEstatico(imagenVisible)
        AjustarZoomDinamico()
        Vista.EndUpdate()
    End Sub
    ''' <summary>
    ''' Cycles forward with wraparound: with three points and the last one (index 2) selected, i
    ''' becomes 3, equals Count and resets to 0. With nothing selected, the first point is chosen.
    ''' </summary>
    Public Sub SeleccionarPuntoSiguiente()
        PuntosSeleccionados.Clear()
        If PuntoSeleccionado Is Nothing Then
            If Puntos.Count > 0 Then
                PuntosSeleccionados.Add(PuntosPantalla(0))
                PuntoSeleccionado = PuntosPantalla(0)
            End If
        Else
            Dim i As Int32 = PuntosPantalla.IndexOf(PuntoSeleccionado) + 1
            If i = PuntosPantalla.Count Then
                i = 0
            End If
            PuntosSeleccionados.Add(PuntosPantalla(i))
            PuntoSeleccionado = PuntosPantalla(i)
        End If
    End Sub
    ''' <summary>
    ''' Cycles backward: from index 0, i becomes -1 and wraps to Count - 1, so with three points the
    ''' selection moves to index 2.
    ''' </summary>
    Public Sub SeleccionarPuntoAnterior()
        PuntosSeleccionados.Clear()
        If PuntoSeleccionado Is Nothing Then
            If Puntos.Count > 0 Then
                PuntosSeleccionados.Add(PuntosPantalla(0))
                PuntoSeleccionado = PuntosPantalla(0)
            End If
        Else
            Dim i As Int32 = PuntosPantalla.IndexOf(PuntoSeleccionado) - 1
            If i = -1 Then
                i = PuntosPantalla.Count - 1
            End If
            PuntosSeleccionados.Add(PuntosPantalla(i))
            PuntoSeleccionado = PuntosPantalla(i)
        End If
    End Sub
    ''' <summary>
    ''' Each preset view sets a fixed pair of axis angles, recomputes the view angles, then refits
    ''' the static zoom with the image ignored, so the points decide the scale. The other presets
    ''' differ only in the angle pair.
    ''' </summary>
    Public Sub SetVistaYX()
        Vista.BeginUpdate()
        Vista.SetEjes(180, 270)
        Vista.CalcularAngulos()
        AjustarZoomEstatico(False)
        Vista.EndUpdate()

    End Sub
    Public Sub SetVistaZX()
        Vista.BeginUpdate()
        Vista.SetEjes(90, 0)
        Vista.CalcularAngulos()
        AjustarZoomEstatico(False)
        Vista.EndUpdate()
    End Sub
    Public Sub SetVistaZY()
        Vista.BeginUpdate()
        Vista.SetEjes(180, 0)
        Vista.CalcularAngulos()
        AjustarZoomEstatico(False)
        Vista.EndUpdate()
    End Sub
    Public Sub SetVista3D()
        Vista.BeginUpdate()
        Vista.SetEjes(135, 225)
        Vista.CalcularAngulos()
        AjustarZoomEstatico(False)
        Vista.EndUpdate()
    End Sub

#End Region
#Region "Private functions"
    ''' <summary>
    ''' Relinks every screen point to the selected measurement; used when MedicionSeleccionada
    ''' changes.
    ''' </summary>
    Private Sub CargarMedicionesDePuntos()
        For Each pp As ClsPuntoPantalla In PuntosPantalla
            CargarMedicionDePunto(pp)
        Next
    End Sub
    ''' <summary>
    ''' Linear search of the selected measurement's per-point entries by point number; the first
    ''' match wins, so duplicate numbers attach the earliest entry. With no match or no selected
    ''' measurement, the point is left with Nothing.
    ''' </summary>
    Private Sub CargarMedicionDePunto(ByVal PP As ClsPuntoPantalla)
        If MedicionSeleccionada Is Nothing Then
            PP.Medicion = Nothing
            Exit Sub
        End If
        Dim mp As MedicionDePunto
        For Each mp In MedicionSeleccionada.MedicionesDePunto
            If (mp.Punto = PP.Punto.Numero) Then
                PP.Medicion = mp
                Exit Sub
            End If
        Next
        PP.Medicion = Nothing
    End Sub
    ''' <summary>
    ''' Position edits only need a redraw; the measurement link depends on the number, not the
    ''' position.
    ''' </summary>
    Private Sub HandlerOnPositionChange(ByVal PP As ClsPuntoPantalla)
        RaiseEvent OnDibujar()
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Raises the point-specific event before the redraw, then marks the figure dirty on the first
    ''' edit only.
    ''' </summary>
    Public Sub HandlerOnSentidoChange(ByVal PP As ClsPuntoPantalla)
        RaiseEvent OnSentidoPuntoChanges(PP)
        RaiseEvent OnDibujar()
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If

    End Sub
    ''' <summary>
    ''' Relinks the measurement first, because the link is keyed by point number and the redraw must
    ''' use the entry for the new number.
    ''' </summary>
    Public Sub HandlerOnNumeroChange(ByVal PP As ClsPuntoPantalla)
        CargarMedicionDePunto(PP)
        RaiseEvent OnNumeroPuntoChanges(PP)
        RaiseEvent OnDibujar()
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Skipped during AgregarMuchosPuntos, which builds the wrapper itself. Without the skip, each
    ''' point would get two wrappers, and every change would reach the handlers twice.
    ''' </summary>
    Private Sub PuntoAgregado(ByVal P As Punto) Handles _Puntos.OnAdded
        If AgregandoPoligono Then Exit Sub
        ' The wrapper gets its measurement and its three subscriptions before it enters the list
        ' and is announced, so listeners receive a fully wired point.
        Dim nuevoPP As New ClsPuntoPantalla(P, Vista)
        CargarMedicionDePunto(nuevoPP)
        AddHandler nuevoPP.OnNumeroChange, AddressOf HandlerOnNumeroChange
        AddHandler nuevoPP.OnSentidoChange, AddressOf HandlerOnSentidoChange
        AddHandler nuevoPP.OnPositionChange, AddressOf HandlerOnPositionChange
        PuntosPantalla.Add(nuevoPP)
        RaiseEvent OnPuntoAdded(nuevoPP)
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Finds the wrapper by reference to the removed Punto. A point with no wrapper is ignored,
    ''' with no dirty marking.
    ''' </summary>
    Private Sub PuntoEliminado(ByVal P As Punto) Handles _Puntos.OnRemoved
        Dim PP As ClsPuntoPantalla = Nothing
        For Each pp_ As ClsPuntoPantalla In PuntosPantalla
            If pp_.Punto Is P Then
                PP = pp_
                Exit For
            End If
        Next
        If PP Is Nothing Then Exit Sub
        ' Detaching the same three handlers keeps the dropped wrapper from raising redraws or
        ' dirtying the figure afterwards.
        RemoveHandler PP.OnNumeroChange, AddressOf HandlerOnNumeroChange
        RemoveHandler PP.OnSentidoChange, AddressOf HandlerOnSentidoChange
        RemoveHandler PP.OnPositionChange, AddressOf HandlerOnPositionChange


        PuntosPantalla.Remove(PP)
        RaiseEvent OnPuntoRemoved(PP)
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Detaches handlers from every wrapper before emptying the list. It does not touch the dirty
    ''' flag; callers that clear everything set the flags themselves.
    ''' </summary>
    Private Sub PuntosCleared() Handles _Puntos.OnClearing
        For Each pp As ClsPuntoPantalla In PuntosPantalla
            RemoveHandler pp.OnNumeroChange, AddressOf HandlerOnNumeroChange
            RemoveHandler pp.OnSentidoChange, AddressOf HandlerOnSentidoChange
            RemoveHandler pp.OnPositionChange, AddressOf HandlerOnPositionChange
        Next
        PuntosPantalla.Clear()
        RaiseEvent OnPuntosCleared()
        RaiseEvent OnDibujar()
    End Sub
    Private Sub HandlerOnTextoChange(ByVal EE As ClsEtiquetaPantalla)
        RaiseEvent OnDibujar()
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Labels have no bulk-insert guard: each added label gets a wrapper and its text-change
    ''' subscription.
    ''' </summary>
    Private Sub EtiquetaAgregada(ByVal E As Etiqueta) Handles _Etiquetas.OnAdded
        Dim nuevoEP As New ClsEtiquetaPantalla(E, Vista)
        EtiquetasPantalla.Add(nuevoEP)
        AddHandler nuevoEP.OnChanges, AddressOf HandlerOnTextoChange
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Marks the figure dirty even when no wrapper matched the removed label.
    ''' </summary>
    Private Sub EtiquetaEliminado(ByVal E As Etiqueta) Handles _Etiquetas.OnRemoved
        Dim EP As ClsEtiquetaPantalla = Nothing
        For Each ep_ As ClsEtiquetaPantalla In EtiquetasPantalla
            If ep_.Etiqueta Is E Then
                EP = ep_
                Exit For
            End If
        Next
        If EP IsNot Nothing Then
            RemoveHandler EP.OnChanges, AddressOf HandlerOnTextoChange
            EtiquetasPantalla.Remove(EP)
        End If
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    Private Sub EtiquetasCleared() Handles _Etiquetas.OnClearing
        EtiquetasPantalla.Clear()
    End Sub
    ''' <summary>
    ''' Scans every wrapper with no early exit to find both endpoints by reference. If either
    ''' endpoint has no wrapper, the link is ignored, so its points must be added first;
    ''' AgregarMuchosPuntos adds all points before any link.
    ''' </summary>
    Private Sub VinculoAgregado(ByVal V As Vinculo) Handles _Vinculos.OnAdded

        Dim PPA As ClsPuntoPantalla = Nothing
        Dim PPB As ClsPuntoPantalla = Nothing
        For Each pp As ClsPuntoPantalla In PuntosPantalla
            If pp.Punto Is V.PuntoA Then
                PPA = pp
            End If
            If pp.Punto Is V.PuntoB Then
                PPB = pp
            End If
        Next
        If PPA Is Nothing Then Exit Sub
        If PPB Is Nothing Then Exit Sub

        Dim nuevoVP As New ClsVinculoPantalla(V, PPA, PPB)
        VinculosPantalla.Add(nuevoVP)
        ' During bulk insertion the link wrapper is still created, since AgregarMuchosPuntos
        ' builds none itself; only the dirty marking is left to that method.
        If AgregandoPoligono Then Exit Sub
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Like label removal, a link with no wrapper still marks the figure dirty.
    ''' </summary>
    Private Sub VinculoEliminado(ByVal V As Vinculo) Handles _Vinculos.OnRemoved
        Dim VP As ClsVinculoPantalla = Nothing
        For Each vp_ As ClsVinculoPantalla In VinculosPantalla
            If vp_.Vinculo Is V Then
                VP = vp_
                Exit For
            End If
        Next
        If VP IsNot Nothing Then
            VinculosPantalla.Remove(VP)
        End If
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    Private Sub VinculosCleared() Handles _Vinculos.OnClearing
        VinculosPantalla.Clear()
    End Sub
    ''' <summary>
    ''' Measurements have no screen wrappers; their list events are forwarded to listeners and mark
    ''' the figure dirty.
    ''' </summary>
    Private Sub MedicionAgregada(ByVal M As MedicionODS) Handles _MedicionesODS.OnAdded
        RaiseEvent OnMedicionAgregada(M)
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    Private Sub MedicionEliminada(ByVal M As MedicionODS) Handles _MedicionesODS.OnRemoved
        RaiseEvent OnMedicionEliminada(M)
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Clearing measurements is forwarded without dirty marking, matching the other clearing
    ''' handlers.
    ''' </summary>
    Private Sub MedicionesCleared() Handles _MedicionesODS.OnClearing
        RaiseEvent OnMedicionesCleared()
    End Sub
    Private Sub MedicionesOnNombreDeMedicionChanges(ByVal Medicion As MedicionODS) Handles _MedicionesODS.OnNombreDeMedicionChanges
        RaiseEvent OnNombreMedicionChanges()
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub

#End Region
#Region "Public functions"
    ''' <summary>
    ''' The selection is emptied before the collections, so no selected wrapper outlives its point.
    ''' The inherited clears fire the clearing handlers that empty the screen lists. With no points
    ''' left, Autoescalar sets both zoom families to 100. The flags are reset last, so nothing
    ''' raised during the reset leaves the figure dirty.
    ''' </summary>
    Public Sub NuevaFigura()
        PuntosSeleccionados.Clear()
        PuntoSeleccionado = Nothing
        Puntos.Clear()
        Vinculos.Clear()
        Etiquetas.Clear()
        MedicionesODS.Clear()
        MedicionSeleccionada = Nothing
        Imagen = Nothing
        Nombre = "Nueva Figura"
        _Vista.ResetEscalas()
        Vista.HayImagenFondoVisible = False
        Autoescalar(False)
        RaiseEvent OnNameFiguraChanges(Nombre)
        _EsFiguraNueva = True
        _HayCambios = False
    End Sub
    ''' <summary>
    ''' The dialog proposes the current name. Nombre becomes the chosen file name up to its last
    ''' dot, so "Puente.v2.ods" gives "Puente.v2". Cancelling returns False and changes nothing.
    ''' </summary>
    Public Function GuardarFiguraComo() As Boolean
        Dim d As New SaveFileDialog
        d.Filter = "Archivo de figura MAINTraq ODS (*.ods)|*.ods"
        d.RestoreDirectory = True
        d.FileName = Nombre
        If d.ShowDialog = DialogResult.OK Then
            Dim s As String = IO.Path.GetFileName(d.FileName)
            PathFigura = d.FileName
            Nombre = s.Substring(0, s.LastIndexOf("."))
            Return GuardarFiguraEnArchivo()
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes to PathFigura through the service. On failure it shows a message and leaves both
    ''' flags unchanged, so the figure stays dirty and the name keeps its asterisk. On success it
    ''' announces the plain name and clears both flags.
    ''' </summary>
    Public Function GuardarFiguraEnArchivo() As Boolean
        Dim b As Boolean = MAINTraqODS.Service.GuardarFigura(Me, PathFigura)
        If b = False Then
            MsgBox("Error al intentar escribir el archivo.", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Return False
        End If
        RaiseEvent OnNameFiguraChanges(Nombre)
        _EsFiguraNueva = False
        _HayCambios = False
        Return True
    End Function
    ''' <summary>
    ''' Cancelling the dialog changes nothing. Otherwise the current figure is discarded, whatever
    ''' the read's outcome.
    ''' </summary>
    Public Sub AbrirFigura()
        'si el archivo que se quiere leer corresponde a una versión superior
        'devuelve un valor entero mayor al valor Actual (2 p ej, los valores
        'anteriores son 1 = distinto formato; 0 = ok)
        Dim d As New OpenFileDialog
        d.Filter = "Archivo de figura MAINTraq ODS (*.ods)|*.ods"
        d.RestoreDirectory = True
        If d.ShowDialog() = DialogResult.OK Then
            ' Setting the flag first suppresses the asterisked name events that the clears and the
            ' read's additions would otherwise raise. The flag is cleared again once reading ends.
            _HayCambios = True
            RaiseEvent OnStartReading()
            PuntosSeleccionados.Clear()
            PuntoSeleccionado = Nothing
            Puntos.Clear()
            Vinculos.Clear()
            Etiquetas.Clear()
            MedicionesODS.Clear()
            MedicionSeleccionada = Nothing
            Nombre = "Nueva Figura"
            _Vista.ResetEscalas()

            ' The service fills this same instance, passing Me; the returned result only chooses
            ' the message shown below.
            Dim resultado As ResultadoLectura = MAINTraqODS.Service.GetFigure(d.FileName, Me)
            PathFigura = d.FileName
            RaiseEvent OnNameFiguraChanges(Nombre)
            ' Restores the image axes from the angles the read loaded, before autoscaling uses the
            ' view.
            Vista.SetEjesImagen(ImagenTita, ImagenPhi)
            _HayCambios = False
            ' Only a clean read (ResultadoLectura.Ok) makes EsFiguraNueva False. A failed or
            ' partial read keeps it True.
            _EsFiguraNueva = True
            RaiseEvent OnFinishReadingPri()
            ' True lets a loaded background image recentre the camera on the origin and cap the
            ' zoom to fit the image.
            Autoescalar(True)

            RaiseEvent OnFinishReading()

            ' Messages are shown only after OnFinishReading, so listeners see the loaded state
            ' first; any unlisted result passes silently.
            Select Case resultado
                Case ResultadoLectura.ArchivoMasNuevo
                    MsgBox("El archivo seleccionado corresponde a una nueva version de MAINTRAQ ODS." & vbNewLine & vbNewLine & "Instale la útlima versión disponible para abrirlo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                Case ResultadoLectura.ErrorArchivo
                    MsgBox("El archivo seleccionado no corresponde a MAINTraq ODS", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                Case ResultadoLectura.ErrorDatos
                    MsgBox("Se produjo un error al leer los datos del punto/vinculo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                Case ResultadoLectura.ErrorLectura
                    MsgBox("Se produjo un error al leer el archivo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
                Case ResultadoLectura.Ok
                    _EsFiguraNueva = False
                Case Else
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the dialog overload, but with a caller-supplied path and no cancel path, so
    ''' the current figure is always discarded.
    ''' </summary>
    Public Sub AbrirFigura(ByVal File As String)
        'si el archivo que se quiere leer corresponde a una versión superior
        'devuelve un valor entero mayor al valor Actual (2 p ej, los valores
        'anteriores son 1 = distinto formato; 0 = ok)
        _HayCambios = True
        RaiseEvent OnStartReading()
        PuntosSeleccionados.Clear()
        PuntoSeleccionado = Nothing
        Puntos.Clear()
        Vinculos.Clear()
        Etiquetas.Clear()
        MedicionesODS.Clear()
        MedicionSeleccionada = Nothing
        Nombre = "Nueva Figura"
        _Vista.ResetEscalas()
        Dim resultado As ResultadoLectura = MAINTraqODS.Service.GetFigure(File, Me)
        PathFigura = File
        RaiseEvent OnNameFiguraChanges(Nombre)
        Vista.SetEjesImagen(ImagenTita, ImagenPhi)
        _HayCambios = False
        _EsFiguraNueva = True
        RaiseEvent OnFinishReadingPri()
        Autoescalar(True)
        RaiseEvent OnFinishReading()
        Select Case resultado
            Case ResultadoLectura.ArchivoMasNuevo
                MsgBox("El archivo seleccionado corresponde a una nueva version de MAINTRAQ ODS." & vbNewLine & vbNewLine & "Instale la útlima versión disponible para abrirlo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ResultadoLectura.ErrorArchivo
                MsgBox("El archivo seleccionado no corresponde a MAINTraq ODS", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ResultadoLectura.ErrorDatos
                MsgBox("Se produjo un error al leer los datos del punto/vinculo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ResultadoLectura.ErrorLectura
                MsgBox("Se produjo un error al leer el archivo", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ResultadoLectura.Ok
                _EsFiguraNueva = False
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' True only inside AgregarMuchosPuntos. PuntoAgregado then returns at once, and
    ''' VinculoAgregado skips dirty marking.
    ''' </summary>
    Dim AgregandoPoligono As Boolean
    ''' <summary>
    ''' The parameters shadow the inherited Puntos and Vinculos, hence the Me. qualifiers. Each
    ''' point is added to the model, whose added event is skipped, and its wrapper is built here.
    ''' Links are added only after all points, so VinculoAgregado finds both endpoints. The flag is
    ''' cleared before the single redraw and bulk event.
    ''' </summary>
    Public Sub AgregarMuchosPuntos(ByVal Puntos As ColeccionDePuntos, ByVal Vinculos As ColeccionDeVinculos)
        AgregandoPoligono = True
        Dim Ppantalla As New ColeccionDePuntosPantalla
        For Each pp As Punto In Puntos
            Me.Puntos.Add(pp)
            Dim nuevoPP As New ClsPuntoPantalla(pp, Vista)
            CargarMedicionDePunto(nuevoPP)
            AddHandler nuevoPP.OnNumeroChange, AddressOf HandlerOnNumeroChange
            AddHandler nuevoPP.OnSentidoChange, AddressOf HandlerOnSentidoChange
            AddHandler nuevoPP.OnPositionChange, AddressOf HandlerOnPositionChange
            PuntosPantalla.Add(nuevoPP)
            Ppantalla.Add(nuevoPP)
        Next
        For Each V As Vinculo In Vinculos
            Me.Vinculos.Add(V)
        Next
        AgregandoPoligono = False
        RaiseEvent OnDibujar()
        RaiseEvent OnAgregandoMuchosPuntos(Ppantalla)
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' These only signal listeners; no state changes here.
    ''' </summary>
    Public Sub StartConfigurMediciones()
        RaiseEvent OnStartConfigurandoMediciones()
    End Sub
    Public Sub StopConfigurMediciones()
        RaiseEvent OnStopConfigurandoMediciones()
    End Sub
    ''' <summary>
    ''' The first pass finds the largest absolute coordinate and per-axis bounds, which start at
    ''' ±10000. The camera goes to the midpoint of the bounds: X from -2 to 6 gives CamaraX 2. The
    ''' second pass projects points at a starting zoom and records the four extreme projected
    ''' points, then grows or shrinks the zoom to fit them.
    ''' </summary>
    Private Sub AjustarZoomEstatico(ByVal ImagenVisible As Boolean)
        Dim PuntoSuperior, PuntoInferior, PuntoDerecha, PuntoIzquierda As Punto

        Dim R As New RectangleF(0, 0, Vista.Tamaño.Width, Vista.Tamaño.Height)
        Dim CentroX As Single = Vista.Tamaño.Width / 2
        Dim CentroY As Single = Vista.Tamaño.Height / 2
        Dim input As Single = 0
        Dim xR, xA As Single
        Dim yR, yA As Single
        Dim zR, zA As Single
        xR = -10000
        yR = -10000
        zR = -10000
        xA = 10000
        yA = 10000
        zA = 10000
        'Buscar puntos extremos en cada eje
        For Each P As Punto In Puntos

            If Math.Abs(P.X) > input Then
                input = Math.Abs(P.X)
            End If
            If Math.Abs(P.Y) > input Then
                input = Math.Abs(P.Y)
            End If
            If Math.Abs(P.Z) > input Then
                input = Math.Abs(P.Z)
            End If

            If P.X > xR Then
                xR = P.X
            End If
            If P.Y > yR Then
                yR = P.Y
            End If
            If P.Z > zR Then
                zR = P.Z
            End If

            If P.X < xA Then
                xA = P.X
            End If
            If P.Y < yA Then
                yA = P.Y
            End If
            If P.Z < zA Then
                zA = P.Z
            End If

        Next
        Vista.OffsetX = 0
        Vista.OffsetY = 0
        Vista.CamaraX = (xR + xA) / 2
        Vista.CamaraY = (yR + yA) / 2
        Vista.CamaraZ = (zR + zA) / 2
        ' With a loaded image that is visible, the camera is placed at the origin instead of the
        ' points' midpoint.
        If Imagen IsNot Nothing Then
            If ImagenVisible = True Then
                Vista.CamaraX = 0
                Vista.CamaraY = 0
                Vista.CamaraZ = 0
            End If
        End If

        Vista.ZoomX = 100
        Vista.ZoomY = 100
        Vista.ZoomZ = 100

        ' Fewer than two points, or all coordinates zero, leave the zoom at 100. Otherwise the
        ' starting zoom is AMP_EST_MAX divided by the largest coordinate, clamped to 1–10000.
        If (input > 0) And (Puntos.Count > 1) Then
            Dim Zoom As Single = Math.Max(Math.Min(PARAMETROS.AMP_EST_MAX / (input), 10000), 1)
            Dim yMin As Single = 100000
            Dim yMax As Single = -100000
            Dim xMin As Single = 100000
            Dim xMax As Single = -100000
            Dim Entra As Boolean = True
            For Each P As Punto In Puntos
                ' Coordinates are taken relative to the camera and scaled by SemiEjeMenor times
                ' Zoom over AMP_EST_MAX. The projection is then shifted to the panel centre, with
                ' Y flipped because screen Y grows downward.
                Dim tP As PointF = Transforma.Proyectar((P.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (P.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (P.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                tP.X = tP.X + CentroX
                tP.Y = CentroY - tP.Y
                If tP.X > xMax Then
                    PuntoDerecha = P
                    xMax = tP.X
                End If
                If tP.X < xMin Then
                    PuntoIzquierda = P
                    xMin = tP.X
                End If
                If tP.Y < yMin Then
                    PuntoSuperior = P
                    yMin = tP.Y
                End If
                If tP.Y > yMax Then
                    PuntoInferior = P
                    yMax = tP.Y
                End If
                If Not (R.Contains(tP)) Then
                    Entra = False
                End If
            Next
            Dim ZoomSQ As Single
            ' When every point fits, zoom grows 15% per step while only the four extreme points
            ' are rechecked. ZoomSQ keeps the last zoom that fitted, and 95% of it is applied as a
            ' margin. Starting at 10: 11.5 fits and 13.225 fails, so the view gets 10.925.
            If Entra Then
                While Entra
                    ZoomSQ = Zoom
                    Zoom = Zoom * 1.15
                    If ZoomSQ > 10000 Then
                        ZoomSQ = 10000
                        Exit While
                    End If
                    Dim px As PointF = Transforma.Proyectar((PuntoSuperior.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoSuperior.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoSuperior.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                    px = Transforma.Proyectar((PuntoInferior.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoInferior.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoInferior.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                    px = Transforma.Proyectar((PuntoDerecha.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoDerecha.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoDerecha.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                    px = Transforma.Proyectar((PuntoIzquierda.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoIzquierda.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoIzquierda.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                End While
                Vista.ZoomX = Math.Max(Math.Min(ZoomSQ * 0.95, 10000), 1)
                Vista.ZoomY = Math.Max(Math.Min(ZoomSQ * 0.95, 10000), 1)
                Vista.ZoomZ = Math.Max(Math.Min(ZoomSQ * 0.95, 10000), 1)
            Else
                ' Otherwise zoom shrinks 10% per step until the four extremes fit, stopping at 1.
                ' Each check writes 95% of the zoom tried: starting at 10, 9 fails and 8.1 fits,
                ' so the view ends at 7.695.
                While Not Entra
                    Zoom = Zoom * 0.9
                    If Zoom < 1 Then
                        Zoom = 1
                        Exit While
                    End If
                    Entra = True
                    Dim px As PointF = Transforma.Proyectar((PuntoSuperior.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoSuperior.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoSuperior.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                    px = Transforma.Proyectar((PuntoInferior.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoInferior.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoInferior.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                    px = Transforma.Proyectar((PuntoDerecha.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoDerecha.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoDerecha.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)
                    px = Transforma.Proyectar((PuntoIzquierda.X - Vista.CamaraX) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoIzquierda.Y - Vista.CamaraY) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, (PuntoIzquierda.Z - Vista.CamaraZ) * Vista.SemiEjeMenor * Zoom / PARAMETROS.AMP_EST_MAX, Vista)
                    Entra = Entra And R.Contains(CentroX + px.X, CentroY - px.Y)

                    Vista.ZoomX = Math.Max(Math.Min(Zoom * 0.95, 10000), 1)
                    Vista.ZoomY = Math.Max(Math.Min(Zoom * 0.95, 10000), 1)
                    Vista.ZoomZ = Math.Max(Math.Min(Zoom * 0.95, 10000), 1)
                End While

            End If

        Else
            Vista.ZoomX = 100             'Diseño original
            Vista.ZoomY = 100
            Vista.ZoomZ = 100
        End If
        ' The image is scaled so its larger side spans twice SemiEjeMenor, and the zoom is 100
        ' times how often that fits the panel. An 800×600 image with SemiEjeMenor 200 gives
        ' 400×300; on a 600×450 panel that is 150, applied only when lower than the points' zoom.
        If Imagen IsNot Nothing Then
            If ImagenVisible = True Then
                Dim si As Single = Math.Max(Imagen.Width / (2 * Vista.SemiEjeMenor), Imagen.Height / (2 * Vista.SemiEjeMenor))
                Dim ancho As Single = Imagen.Width / si
                Dim alto As Single = Imagen.Height / si
                Dim Zoom As Single = 100 * Math.Min(R.Width / ancho, R.Height / alto)
                If Zoom < Vista.ZoomX Then
                    Vista.ZoomX = Math.Max(Math.Min(Zoom, 10000), 1)
                    Vista.ZoomY = Math.Max(Math.Min(Zoom, 10000), 1)
                    Vista.ZoomZ = Math.Max(Math.Min(Zoom, 10000), 1)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Uses the largest absolute amplitude among the axes flagged as measured on points with an
    ''' attached measurement, so it depends on CargarMedicionDePunto having run. Zoom is 40 over
    ''' that amplitude, clamped to 0.001–10000: 0.5 gives 80, and 0.002 gives 20000, clamped to
    ''' 10000. With no amplitude the zoom is 100.
    ''' </summary>
    Private Sub AjustarZoomDinamico()
        Dim input As Single = 0
        For Each pp As ClsPuntoPantalla In PuntosPantalla
            If pp.Medicion IsNot Nothing Then
                If pp.Punto.HayMedX Then
                    If Math.Abs(pp.Medicion.Amp_X) > input Then
                        input = Math.Abs(pp.Medicion.Amp_X)
                    End If
                End If
                If pp.Punto.HayMedY Then
                    If Math.Abs(pp.Medicion.Amp_Y) > input Then
                        input = Math.Abs(pp.Medicion.Amp_Y)
                    End If
                End If
                If pp.Punto.HayMedZ Then
                    If Math.Abs(pp.Medicion.Amp_Z) > input Then
                        input = Math.Abs(pp.Medicion.Amp_Z)
                    End If
                End If
            End If
        Next
        If input > 0 Then
            Vista.ZoomDinamicoX = Math.Max(Math.Min(40.0 / (input), 10000), 0.001)
            Vista.ZoomDinamicoY = Math.Max(Math.Min(40.0 / (input), 10000), 0.001)
            Vista.ZoomDinamicoZ = Math.Max(Math.Min(40.0 / (input), 10000), 0.001)
        Else
            Vista.ZoomDinamicoX = 100
            Vista.ZoomDinamicoY = 100
            Vista.ZoomDinamicoZ = 100
        End If
    End Sub
    ''' <summary>
    ''' Any failure while loading, converting or sizing shows one message and leaves the dirty flag
    ''' alone.
    ''' </summary>
    Public Sub InsertarImagen()
        Dim FDialog As New OpenFileDialog
        FDialog.Filter = "Archivos de imagen (*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG|Todos los archivos (*.*)|*.*"
        FDialog.FilterIndex = 0
        FDialog.RestoreDirectory = True
        FDialog.Title = "Seleccionar Imagen"
        If FDialog.ShowDialog = DialogResult.OK Then
            Try
                'cargar imagen

                Dim Fuente As Image = Image.FromFile(FDialog.FileName)
                Imagen = ComprimirImagen(Fuente)
                ' The source is disposed once recompressed; Image.FromFile keeps the file locked
                ' while the source image lives.
                Fuente.Dispose()
                Vista.BeginUpdate()

                'Calcular escala de imagen en función del diámtro de la esfera
                Dim sim As Single = Math.Max(Imagen.Width / (2 * Vista.SemiEjeMenor), Imagen.Height / (2 * Vista.SemiEjeMenor))
                Dim ancho As Single = Imagen.Width / sim
                Dim alto As Single = Imagen.Height / sim
                ' Same sizing as the static fit's image step, but as a plain ratio: 800×600 with
                ' SemiEjeMenor 200 on a 600×450 panel gives 1.5, so zoom becomes 150. Ratios of 1
                ' or less keep the zoom at 100.
                Dim Zoom As Single = Math.Min(Vista.Tamaño.Width / ancho, Vista.Tamaño.Height / alto)


                Vista.ZoomX = 100
                Vista.ZoomY = 100
                Vista.ZoomZ = 100
                If Zoom > 1 Then
                    Vista.ZoomX = 100 * Zoom
                    Vista.ZoomY = 100 * Zoom
                    Vista.ZoomZ = 100 * Zoom
                End If
                Vista.EndUpdate()
                'Postionar ejes en la imagen (Asistente)
                AbrirAsistenteOrientacionEjes()
                If Not HayCambios Then
                    _HayCambios = True
                    RaiseEvent OnNameFiguraChanges(Nombre & "*")
                End If
            Catch ex As Exception
                MsgBox(FDialog.FileName & vbNewLine & "MAINTraq no puede leer este archivo." & vbNewLine & "Este archivo no es un archivo de mapa de bits válido o su formato no es compatible.", MsgBoxStyle.Exclamation, "MAINTraq")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Only clears and redraws; the view's zoom and stored image angles stay as they were.
    ''' </summary>
    Public Sub EliminarImagen()
        Imagen = Nothing

        RaiseEvent OnDibujar()

        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
    ''' <summary>
    ''' Images larger than 1920×1080 are reduced by the smaller of the two ratios, keeping the
    ''' aspect ratio: 3840×1600 gives min(0.5, 0.675) = 0.5, so 1920×800. Every image is re-encoded
    ''' as JPEG.
    ''' </summary>
    Private Function ComprimirImagen(ByVal Imagen As Image) As Image

        Dim s As New MemoryStream
        Dim ImgR As Image
        ImgR = Imagen


        If (Imagen.Width > 1920) Or (Imagen.Height > 1080) Then

            Dim Zoom As Single = Math.Min(1920 / Imagen.Width, 1080 / Imagen.Height)
            ImgR = New Bitmap(Imagen, New Size(Imagen.Width * Zoom, Imagen.Height * Zoom))
        End If

        ImgR.Save(s, System.Drawing.Imaging.ImageFormat.Jpeg)
        s.Flush()
        s.Position = 0

        ' The stream stays open because Image.FromStream requires its stream for the returned
        ' image's whole lifetime.
        Return Image.FromStream(s)
    End Function
    ''' <summary>
    ''' Before the wizard opens, the current view angles are stored as the image angles, so a cancel
    ''' leaves the image matching the current view. On OK, the wizard's angles go to the view, and
    ''' the view's resulting angles are stored back. AbrirFigura restores them from the same fields.
    ''' The figure is marked dirty whether or not the wizard was accepted.
    ''' </summary>
    Public Sub AbrirAsistenteOrientacionEjes()
        Dim F As New FormAsistenteOrientacionEjes
        F.Imagen = Imagen
        ImagenPhi = Vista.AnguloPhi
        ImagenTita = Vista.AnguloTita
        If F.ShowDialog = DialogResult.OK Then
            Vista.BeginUpdate()
            Vista.SetEjesImagen(F.Tita, F.Phi)
            ImagenPhi = Vista.AnguloPhi
            ImagenTita = Vista.AnguloTita
            ImagenPhi = Vista.AnguloPhi
            ImagenTita = Vista.AnguloTita
            Vista.CalcularAngulos()

            Vista.EndUpdate()
        End If
        If Not HayCambios Then
            _HayCambios = True
            RaiseEvent OnNameFiguraChanges(Nombre & "*")
        End If
    End Sub
#End Region
End Class
