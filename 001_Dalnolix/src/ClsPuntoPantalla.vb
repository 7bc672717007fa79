' Turns Entity.Punto instances into screen geometry for one ConfigVista. Each point is projected
' after subtracting the camera position and scaling by SemiEjeMenor*Zoom/AMP_EST_MAX. Every
' position, direction or view change recomputes the projection first and then re-raises a *Pri
' event followed by a public event. Internal listeners therefore run before outside ones.
' ColeccionDePuntosPantalla holds these screen points and keeps them ordered by point number.
Imports Dalnolix.MAINTraqODS

''' <summary>
''' A typed list of screen points that is re-sorted by Punto.Numero on every Add.
''' </summary>
Friend Class ColeccionDePuntosPantalla
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As ClsPuntoPantalla
        Get
            Return CType(List(index), ClsPuntoPantalla)
        End Get
    End Property

    ''' <summary>
    ''' The returned index is the position before sorting and may differ afterwards. For example,
    ''' with numbers 5 and 9 present, adding 7 returns 2 but the item ends up at index 1.
    ''' </summary>
    Public Function Add(ByVal value As ClsPuntoPantalla) As Integer
        Dim retVal As Integer = List.Add(value)
        Sort()
        Return retVal
    End Function

    Public Function IndexOf(ByVal value As ClsPuntoPantalla) As Integer
        Return List.IndexOf(value)
    End Function

    ''' <summary>
    ''' A value that is not in the list is ignored silently instead of causing an error.
    ''' </summary>
    Public Sub Remove(ByVal value As ClsPuntoPantalla)
        If Contains(value) Then
            List.Remove(value)
        End If
    End Sub

    Public Function Contains(ByVal value As ClsPuntoPantalla) As Boolean
        Return List.Contains(value)
    End Function

    Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
        If value.GetType() IsNot GetType(ClsPuntoPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
        If value.GetType() IsNot GetType(ClsPuntoPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        If newValue.GetType() IsNot GetType(ClsPuntoPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnValidate(ByVal value As Object)
        If value.GetType() IsNot GetType(ClsPuntoPantalla) Then
        End If
    End Sub

    Public Sub Clear()
        MyBase.Clear()
    End Sub
    Public Sub Sort()
        ' Sorting goes through InnerList, so the CollectionBase On* hooks are not called.
        ' ArrayList.Sort is unstable, so points with equal numbers may swap places.
        InnerList.Sort(New Comparador())
    End Sub
    Private Class Comparador
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' Compares by Punto.Numero only, so both objects must be ClsPuntoPantalla with a
            ' non-null Punto.
            Return CType(x, ClsPuntoPantalla).Punto.Numero.CompareTo(CType(y, ClsPuntoPantalla).Punto.Numero)
        End Function

    End Class
End Class
Partial Friend Class ClsPuntoPantalla
#Region "declaración de variables"
    Private WithEvents P As Entity.Punto
    Private WithEvents Vista As ConfigVista
    ''' <summary>
    ''' Starts as a fresh empty measurement, so Medicion is never Nothing until someone sets it that
    ''' way.
    ''' </summary>
    Private _Medicion As New Entity.MedicionDePunto
#End Region

#Region "declaracion de eventos"
    Public Event OnPositionChange(ByVal PP As ClsPuntoPantalla)
    Public Event OnSentidoChange(ByVal PP As ClsPuntoPantalla)
    Public Event OnSentidoChangePri(ByVal PP As ClsPuntoPantalla)
    Public Event OnNumeroChange(ByVal PP As ClsPuntoPantalla)
    Public Event OnMedicionChange()
    Public Event OnMedicionChangePri()
    Public Event OnNumeroChangePri(ByVal PP As ClsPuntoPantalla)
#End Region

#Region "declaracion de métodos"
    Public Sub New(ByVal Punto As Entity.Punto, ByVal Vista As ConfigVista)
        Me.P = Punto
        Me.Vista = Vista
        CalcularPuntosEstaticos()
    End Sub

    ''' <summary>
    ''' Deep-copies the entity but shares the same view. The clone starts with a new empty Medicion
    ''' instead of this one.
    ''' </summary>
    Public Function Clone() As ClsPuntoPantalla
        Return New ClsPuntoPantalla(Me.Punto.Clone, Me.Vista)
    End Function
#End Region

#Region "declaración de propiedades"
    'primera forma para obtener las propiedades de un punto 
    Public Property Medicion() As Entity.MedicionDePunto
        Get
            Return _Medicion
        End Get
        Set(ByVal value As Entity.MedicionDePunto)
            ' Reassigning the same instance raises no events. The Pri event always fires before
            ' the public one.
            If value Is Me._Medicion Then Exit Property
            Me._Medicion = value
            RaiseEvent OnMedicionChangePri()
            RaiseEvent OnMedicionChange()
        End Set
    End Property
    Public ReadOnly Property Punto() As Entity.Punto
        Get
            Return Me.P
        End Get
    End Property
    Public ReadOnly Property PuntoEstatico() As PointF
        Get
            Return Me._PuntoEst
        End Get
    End Property
    Public ReadOnly Property Circulo() As RectangleF 'especificar que el círculo comienza a una distancia de 2.5 del PuntoEstatico
        Get
            ' The rectangle is DIAM wide and centred on the projected point. For example, (100,40)
            ' gives (97.5,37.5,5,5).
            Return New RectangleF(Me._PuntoEst.X - (CSng(PARAMETROS.DIAM / 2)), Me._PuntoEst.Y - (CSng(PARAMETROS.DIAM / 2)), PARAMETROS.DIAM, PARAMETROS.DIAM)
        End Get
    End Property
    Public ReadOnly Property CirculoSeleccionado() As RectangleF 'especificar que el círculo comienza a una distancia de 5 del PuntoEstatico
        Get
            ' Same centring with DISTANCIA_PUNTO_DIBUJO, so (100,40) gives (95,35,10,10).
            Return New RectangleF(Me._PuntoEst.X - (CSng(PARAMETROS.DISTANCIA_PUNTO_DIBUJO / 2)), Me._PuntoEst.Y - (CSng(PARAMETROS.DISTANCIA_PUNTO_DIBUJO / 2)), PARAMETROS.DISTANCIA_PUNTO_DIBUJO, PARAMETROS.DISTANCIA_PUNTO_DIBUJO)
        End Get
    End Property
    Public ReadOnly Property PuntoSentidoX() As PointF
        Get
            Return Me._PuntoSenX
        End Get
    End Property
    Public ReadOnly Property PuntoSentidoY() As PointF
        Get
            Return Me._PuntoSenY
        End Get
    End Property
    Public ReadOnly Property PuntoSentidoZ() As PointF
        Get
            Return Me._PuntoSenZ
        End Get
    End Property
    Default Public ReadOnly Property DeltaDinamico(ByVal T0 As Integer) As PointF
        Get
            ' Recomputed through CalcularPuntoDinamico on every read, so the value follows T0 and
            ' is not cached.
            CalcularPuntoDinamico(T0)
            Return Me._PuntoDin
        End Get
    End Property
#End Region

#Region "declaración de miembros privados"
    Private _PuntoEst As PointF
    Private _PuntoDin As PointF
    Private _PuntoSenX As PointF
    Private _PuntoSenY As PointF
    Private _PuntoSenZ As PointF
#End Region

#Region "declaración de métodos privados"
    Private Sub CalcularPuntosEstaticos()
        ' Each coordinate becomes (value - camera) * SemiEjeMenor * Zoom / AMP_EST_MAX before
        ' projection. For example, X=1000, CamaraX=0, SemiEjeMenor=200 and ZoomX=1 give
        ' 1000*200/50000 = 4.
        Me._PuntoEst = Transforma.Proyectar((Me.P.X - Me.Vista.CamaraX) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomX / PARAMETROS.AMP_EST_MAX, (Me.P.Y - Me.Vista.CamaraY) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomY / PARAMETROS.AMP_EST_MAX, (Me.P.Z - Me.Vista.CamaraZ) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomZ / PARAMETROS.AMP_EST_MAX, Me.Vista)
        ' A direction tip is offset LARGO_SENTIDO*Sentido along one scaled axis. When its HayMed
        ' flag is false, the previous tip value is kept unchanged.
        If Me.P.HayMedX Then _
            Me._PuntoSenX = Transforma.Proyectar((Me.P.X - Me.Vista.CamaraX) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomX / PARAMETROS.AMP_EST_MAX + PARAMETROS.LARGO_SENTIDO * Me.P.SentidoX, (Me.P.Y - Me.Vista.CamaraY) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomY / PARAMETROS.AMP_EST_MAX, (Me.P.Z - Me.Vista.CamaraZ) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomZ / PARAMETROS.AMP_EST_MAX, Me.Vista)
        If Me.P.HayMedY Then _
            Me._PuntoSenY = Transforma.Proyectar((Me.P.X - Me.Vista.CamaraX) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomX / PARAMETROS.AMP_EST_MAX, (Me.P.Y - Me.Vista.CamaraY) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomY / PARAMETROS.AMP_EST_MAX + PARAMETROS.LARGO_SENTIDO * Me.P.SentidoY, (Me.P.Z - Me.Vista.CamaraZ) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomZ / PARAMETROS.AMP_EST_MAX, Me.Vista)
        If Me.P.HayMedZ Then _
            Me._PuntoSenZ = Transforma.Proyectar((Me.P.X - Me.Vista.CamaraX) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomX / PARAMETROS.AMP_EST_MAX, (Me.P.Y - Me.Vista.CamaraY) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomY / PARAMETROS.AMP_EST_MAX, (Me.P.Z - Me.Vista.CamaraZ) * Me.Vista.SemiEjeMenor * Me.Vista.ZoomZ / PARAMETROS.AMP_EST_MAX + PARAMETROS.LARGO_SENTIDO * Me.P.SentidoZ, Me.Vista)
    End Sub
#End Region

#Region "declaración de métodos handles de eventos"
    ''' <summary>
    ''' Handles both size and drawing-variable changes with a single recompute.
    ''' </summary>
    Private Sub Vista_OnVariablesDibujoChangesPri() Handles Vista.OnSizeChangesPri, Vista.OnVariablesDibujoChangesPri
        CalcularPuntosEstaticos()
    End Sub

    ''' <summary>
    ''' A number change moves no geometry, so nothing is recomputed here. Pri is raised before the
    ''' public event.
    ''' </summary>
    Private Sub P_OnNumeroChange() Handles P.OnNumeroChange
        RaiseEvent OnNumeroChangePri(Me)
        RaiseEvent OnNumeroChange(Me)
    End Sub
    ''' <summary>
    ''' The recompute runs before the event, so listeners read the new PuntoEstatico.
    ''' </summary>
    Private Sub P_OnPositionChange() Handles P.OnPositionChange
        CalcularPuntosEstaticos()
        RaiseEvent OnPositionChange(Me)
    End Sub
    Private Sub P_OnSentidoChange() Handles P.OnSentidoChange
        CalcularPuntosEstaticos()
        RaiseEvent OnSentidoChangePri(Me)
        RaiseEvent OnSentidoChange(Me)
    End Sub
#End Region
End Class
