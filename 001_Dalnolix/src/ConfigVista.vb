' Holds the view settings for a 3D drawing: two viewing angles, a camera position, per-axis zoom,
' dynamic zoom, canvas size, pixel offsets, unit and background-image visibility. Most setters
' store the value, recompute derived data through CalcularAngulos and CalcularCentroPantalla, and
' raise a "Pri" event followed by its plain counterpart, so handlers on the Pri events run first.
' A BeginUpdate/EndUpdate pair suppresses that per-setter work so several values can change and be
' announced once. Angle, size and offset inputs are clamped to fixed ranges before they are
' stored.
Imports Dalnolix.MAINTraqODS.Entity

Partial Friend Class ConfigVista

    Private _AnguloTita, _AnguloPhi As Single
    Private _CamaraX As Single
    Private _CamaraY As Single
    Private _CamaraZ As Single
    Private _ZoomX As Single
    Private _ZoomY As Single
    Private _ZoomZ As Single

    Private _ZoomDinamicoX As Single
    Private _ZoomDinamicoY As Single
    Private _ZoomDinamicoZ As Single

    Private _Unidad As EnumUnidadMedicion
    Private _HayImagenFondoVisible As Boolean
    Private _SemiEjeMenor As Integer
    Private _tam As SizeF
    Private _TransparenciaImagen As EnumTransparenciaImagen
    Private _OffsetX As Integer
    Private _OffsetY As Integer
    ''' <summary>
    ''' A single flag rather than a counter, so nested BeginUpdate calls are not tracked and the
    ''' first EndUpdate ends the batch.
    ''' </summary>
    Private OnUpdate As Boolean

    Public Event OnVariablesDibujoChangesPri()
    Public Event OnVariablesDibujoChanges()
    Public Event OnSizeChangesPri()
    Public Event OnSizeChanges()
    Public Event OnUnidadChanges()
    Public Event OnImagenFondoChanges(ByVal HayImagen As Boolean)
    Public Event OnRotandoConImagen()

    Public Sub BeginUpdate()
        OnUpdate = True
    End Sub

    Public Sub EndUpdate()
        ' A second EndUpdate, or one without a BeginUpdate, does nothing. A completed batch always
        ' recalculates and announces, even if no value changed. Size changes made inside it update
        ' the center but raise only the drawing-variable events, not OnSizeChanges.
        If OnUpdate Then
            OnUpdate = False
            CalcularAngulos()
            CalcularCentroPantalla()
            RaiseEvent OnVariablesDibujoChangesPri()
            RaiseEvent OnVariablesDibujoChanges()
        End If
    End Sub

    Public Function Clone() As ConfigVista
        ' MemberwiseClone makes a shallow copy that includes the event delegate fields and the
        ' OnUpdate flag, so a clone raises its events to the same handlers as the original.
        Return DirectCast(Me.MemberwiseClone, ConfigVista)
    End Function

    ''' <summary>
    ''' Unlike SetEjes, this never raises OnRotandoConImagen.
    ''' </summary>
    Public Sub SetEjesImagen(ByVal Tita As Single, ByVal Phi As Single)
        ' Tita is limited to 0..180 here, e.g. 200 becomes 180 and -5 becomes 0; Phi is limited to
        ' 0..360.
        _AnguloTita = Math.Min(180, Math.Max(0, Tita))
        _AnguloPhi = Math.Min(360, Math.Max(0, Phi))
        If Not OnUpdate Then
            CalcularAngulos()
            CalcularCentroPantalla()
            RaiseEvent OnVariablesDibujoChangesPri()
            RaiseEvent OnVariablesDibujoChanges()
        End If
    End Sub

    Public Sub SetEjes(ByVal Tita As Single, ByVal Phi As Single)

        'Movi esto aca arriba, porque se aprovecha de los valores
        'como estan antes de cambiar el angulo, el objeto RegistroImagen
        'los usa para cuando cambia de imagen o la visibilidad
        'conservar el angulo que este en ese momento
        If HayImagenFondoVisible Then
            RaiseEvent OnRotandoConImagen()
        End If

        ' Here Tita may range up to 360, e.g. 400 becomes 360.
        _AnguloTita = Math.Min(360, Math.Max(0, Tita))
        _AnguloPhi = Math.Min(360, Math.Max(0, Phi))

        If Not OnUpdate Then
            CalcularAngulos()
            CalcularCentroPantalla()
            RaiseEvent OnVariablesDibujoChangesPri()
            RaiseEvent OnVariablesDibujoChanges()
        End If

    End Sub

    Public Property HayImagenFondoVisible() As Boolean
        Get
            Return _HayImagenFondoVisible
        End Get
        Set(ByVal Value As Boolean)
            ' Assigning the current value again raises nothing.
            If _HayImagenFondoVisible <> Value Then
                _HayImagenFondoVisible = Value
                RaiseEvent OnImagenFondoChanges(_HayImagenFondoVisible)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Restores the default view: offsets 0, camera at the origin, all zooms at 100, angles 135 and
    ''' 225. It recalculates derived values even inside a batch but raises no events, so the caller
    ''' must notify listeners itself.
    ''' </summary>
    Public Sub ResetEscalas()
        ' Goes through the properties so the usual clamping applies.
        OffsetX = 0
        OffsetY = 0
        _ZoomX = 100
        _ZoomY = 100
        _ZoomZ = 100

        _CamaraX = 0
        _CamaraY = 0
        _CamaraZ = 0

        _ZoomDinamicoX = 100
        _ZoomDinamicoY = 100
        _ZoomDinamicoZ = 100

        _AnguloTita = 135
        _AnguloPhi = 225

        CalcularAngulos()
        CalcularCentroPantalla()
    End Sub

    Public ReadOnly Property AnguloTita() As Single
        Get
            Return _AnguloTita
        End Get
    End Property

    Public ReadOnly Property AnguloPhi() As Single
        Get
            Return _AnguloPhi
        End Get
    End Property

    Public Property CamaraX() As Single
        Get
            Return _CamaraX
        End Get
        Set(ByVal Value As Single)
            _CamaraX = Value
            ' Camera and zoom setters recompute the center because CalcularCentroPantalla reads
            ' CamaraX..Z and ZoomX..Z.
            If Not OnUpdate Then
                CalcularCentroPantalla()
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property CamaraY() As Single
        Get
            Return _CamaraY
        End Get
        Set(ByVal Value As Single)
            _CamaraY = Value
            If Not OnUpdate Then
                CalcularCentroPantalla()
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property CamaraZ() As Single
        Get
            Return _CamaraZ
        End Get
        Set(ByVal Value As Single)
            _CamaraZ = Value
            If Not OnUpdate Then
                CalcularCentroPantalla()
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property ZoomX() As Single
        Get
            Return _ZoomX
        End Get
        Set(ByVal Value As Single)
            _ZoomX = Value
            If Not OnUpdate Then
                CalcularCentroPantalla()
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property ZoomY() As Single
        Get
            Return _ZoomY
        End Get
        Set(ByVal Value As Single)
            _ZoomY = Value
            If Not OnUpdate Then
                CalcularCentroPantalla()
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property ZoomZ() As Single
        Get
            Return _ZoomZ
        End Get
        Set(ByVal Value As Single)
            _ZoomZ = Value
            If Not OnUpdate Then
                CalcularCentroPantalla()
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property ZoomDinamicoX() As Single
        Get
            Return _ZoomDinamicoX
        End Get
        Set(ByVal Value As Single)
            ' The dynamic zooms do not feed CalcularCentroPantalla, so only the events are raised.
            _ZoomDinamicoX = Value
            If Not OnUpdate Then
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property ZoomDinamicoY() As Single
        Get
            Return _ZoomDinamicoY
        End Get
        Set(ByVal Value As Single)
            _ZoomDinamicoY = Value
            If Not OnUpdate Then
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property ZoomDinamicoZ() As Single
        Get
            Return _ZoomDinamicoZ
        End Get
        Set(ByVal Value As Single)
            _ZoomDinamicoZ = Value
            If Not OnUpdate Then
                RaiseEvent OnVariablesDibujoChangesPri()
                RaiseEvent OnVariablesDibujoChanges()
            End If
        End Set
    End Property

    Public Property TransparenciaImagen() As EnumTransparenciaImagen
        Get
            Return _TransparenciaImagen
        End Get
        Set(ByVal Value As EnumTransparenciaImagen)
            ' No event is raised, so a change here is not announced to listeners.
            _TransparenciaImagen = Value
        End Set
    End Property

    Public Property Tamaño() As SizeF
        Get
            Return _tam
        End Get
        Set(ByVal Value As SizeF)
            _tam = Value
            ' Half the shorter side, rounded by CInt with banker's rounding: an 800x601 size gives
            ' 300.5, stored as 300; 800x603 gives 301.5, stored as 302. This is the only place
            ' that sets it, so it stays 0 until a size is assigned.
            _SemiEjeMenor = CInt(0.5 * Math.Min(Value.Height, Value.Width))
            If Not OnUpdate Then
                CalcularCentroPantalla()
                ' Size changes raise the size events, not the drawing-variable events.
                RaiseEvent OnSizeChangesPri()
                RaiseEvent OnSizeChanges()
            End If
        End Set
    End Property

    Public Property OffsetX() As Integer
        Get
            Return _OffsetX
        End Get
        Set(ByVal Value As Integer)
            ' Clamped to -MAX_OFFSET..MAX_OFFSET. No event is raised, so listeners are not told of
            ' offset changes.
            _OffsetX = Math.Max(-MAX_OFFSET, Math.Min(Value, MAX_OFFSET))

        End Set
    End Property

    Public Property OffsetY() As Integer
        Get
            Return _OffsetY
        End Get
        Set(ByVal Value As Integer)
            ' Same clamp as OffsetX: 1500 becomes 1000 and -2500 becomes -1000.
            _OffsetY = Math.Max(-MAX_OFFSET, Math.Min(Value, MAX_OFFSET))

        End Set
    End Property

    Public Property Unidad() As EnumUnidadMedicion
        Get
            Return _Unidad
        End Get
        Set(ByVal Value As EnumUnidadMedicion)
            _Unidad = Value
            ' Raised on every assignment, even when the unit does not change.
            RaiseEvent OnUnidadChanges()
        End Set
    End Property

    ''' <summary>
    ''' Bound for both offsets, in either direction.
    ''' </summary>
    Private Const MAX_OFFSET As Integer = 1000
    Private _CentroPantalla As PointF
    ''' <summary>
    ''' Cached values exposed only through read-only properties, so only this class changes them.
    ''' </summary>
    Private _CosenoTita, _SenoPhi, _CosenoPhi, _SenoTita As Single
    Private _VectorX, _VectorY, _VectorZ As PointF

    Public ReadOnly Property CosenoTita() As Single
        Get
            Return _CosenoTita
        End Get
    End Property


    Public ReadOnly Property SenoPhi() As Single
        Get
            Return _SenoPhi
        End Get
    End Property


    Public ReadOnly Property CosenoPhi() As Single
        Get
            Return _CosenoPhi
        End Get
    End Property

    Public ReadOnly Property SenoTita() As Single
        Get
            Return _SenoTita
        End Get
    End Property

    Public ReadOnly Property SemiEjeMenor() As Integer
        Get
            Return _SemiEjeMenor
        End Get
    End Property


    Public ReadOnly Property VectorX() As PointF
        Get
            Return _VectorX
        End Get
    End Property

    Public ReadOnly Property VectorY() As PointF
        Get
            Return _VectorY
        End Get
    End Property

    Public ReadOnly Property VectorZ() As PointF
        Get
            Return _VectorZ
        End Get
    End Property

    Public ReadOnly Property CentroPantalla() As PointF
        Get
            Return _CentroPantalla
        End Get
    End Property

    Private Sub CalcularCentroPantalla()
        ' Each camera coordinate is negated and scaled by SemiEjeMenor * Zoom /
        ' PARAMETROS.AMP_EST_MAX before projection, e.g. CamaraX 2, SemiEjeMenor 300 and ZoomX 100
        ' give -60000 / AMP_EST_MAX on X. A camera at the origin, or a SemiEjeMenor of 0, projects
        ' the point (0,0,0). Me is passed so Proyectar works with this configuration.
        _CentroPantalla = Transforma.Proyectar(-CamaraX * SemiEjeMenor * ZoomX / PARAMETROS.AMP_EST_MAX, -CamaraY * SemiEjeMenor * ZoomY / PARAMETROS.AMP_EST_MAX, -CamaraZ * SemiEjeMenor * ZoomZ / PARAMETROS.AMP_EST_MAX, Me)

    End Sub
End Class
