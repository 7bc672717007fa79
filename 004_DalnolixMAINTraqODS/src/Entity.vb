''' <summary>
''' Holds the data model for measurement figures as nested classes: points with three coordinates
''' and per-axis direction flags, text labels, links between two points, per-axis amplitude and
''' phase readings, dated measurement runs, and a figure that owns one typed collection of each.
''' Every typed collection wraps CollectionBase's inner list and casts items back on read. All of
''' them except the readings collection also raise Added, Removed and Clearing events so a listener
''' can stay in step with the contents. Points and labels raise change events from their setters.
''' The run collection subscribes to each run's name-change event on Add, unsubscribes on Remove and
''' Clear, and forwards renames as one collection-level event. Its Sort puts the newest dates first.
''' </summary>
Public Class Entity

    ''' <summary>
    ''' Punto de medición
    ''' </summary>
    Public Class Punto

        'Coordenadas: X = radial, Y = vertical, Z = tangencial
        Private _X As Single = 0
        ''' <summary>
        ''' Y and Z, like X, start at 0 and change only through their properties, which raise
        ''' OnPositionChange on every assignment even when the new value equals the old one.
        ''' </summary>
        Private _Y As Single = 0
        Private _Z As Single = 0


        'Sentido de medición elegido (por el operador). Por defecto X=1 y Z=1
        'Ej. Si el operador toma lectura con sensor cercano al punto, el sentido de medición
        'es 0. Si el operador toca con la punta del sensor más lejano que el punto, el sentido
        'de medición es 1
        Private _SentidoX As Single = 1
        ''' <summary>
        ''' Because the direction fields start at 1 and the flags below start at False, a new point
        ''' reports a direction on every axis but a reading on none until a SetSentido call.
        ''' </summary>
        Private _SentidoY As Single = 1
        Private _SentidoZ As Single = 1
        'Boleano que indica si hay o no medición tomada con ése sentido
        Private _MedX As Boolean = False
        Private _MedY As Boolean = False
        Private _MedZ As Boolean = False

        ''' <summary>
        ''' Numero raises OnNumeroChange when set, while Id stores silently, so listeners hear about
        ''' renumbering but never about ID changes.
        ''' </summary>
        Private _Numero As Integer = 0
        Private _ID As Integer = 0

        ''' <summary>
        ''' These are bare public fields: writing them raises no event and no member of Punto reads
        ''' them, so the caller keeps the value and its flag consistent.
        ''' </summary>
        Public NumeroNuevo As Integer
        Public NumeroNuevoSeteado As Boolean

        ''' <summary>
        ''' The events carry no arguments, so a handler must already hold the point it subscribed to
        ''' and re-read what it needs; OnPositionChange does not say which axis moved.
        ''' </summary>
        Event OnPositionChange()
        Event OnSentidoChange()
        Event OnNumeroChange()

        ''' <summary>
        ''' MemberwiseClone makes a shallow copy of every field, including the hidden delegate
        ''' fields behind the three events, so the clone starts with the same subscribers as the
        ''' original and raises events to them.
        ''' </summary>
        Public Shadows Function Clone() As Punto
            Return MyBase.MemberwiseClone()
        End Function


        ''' <summary>
        ''' Each setter stores first and then raises the event, so handlers read the new value;
        ''' moving a point on all three axes fires OnPositionChange three times.
        ''' </summary>
        Public Property X As Single
            Set(value As Single)
                _X = value
                RaiseEvent OnPositionChange()
            End Set
            Get
                Return _X
            End Get
        End Property

        Public Property Y As Single
            Set(value As Single)
                _Y = value
                RaiseEvent OnPositionChange()
            End Set
            Get
                Return _Y
            End Get
        End Property

        Public Property Z As Single
            Set(value As Single)
                _Z = value
                RaiseEvent OnPositionChange()
            End Set
            Get
                Return _Z
            End Get
        End Property

        ''' <summary>
        ''' The flags and directions are read-only here and change only through the SetSentido
        ''' methods, which update one axis's flag and direction together.
        ''' </summary>
        Public ReadOnly Property HayMedX As Boolean
            Get
                Return _MedX
            End Get
        End Property

        Public ReadOnly Property HayMedY As Boolean
            Get
                Return _MedY
            End Get
        End Property

        Public ReadOnly Property HayMedZ As Boolean
            Get
                Return _MedZ
            End Get
        End Property

        Public ReadOnly Property SentidoX As Single
            Get
                Return _SentidoX
            End Get
        End Property

        Public ReadOnly Property SentidoY As Single
            Get
                Return _SentidoY
            End Get
        End Property

        Public ReadOnly Property SentidoZ As Single
            Get
                Return _SentidoZ
            End Get
        End Property

        ''' <summary>
        ''' Any Single is accepted as direction, not only 0 or 1. One OnSentidoChange is raised for
        ''' both assignments, so handlers never see the flag updated without its direction.
        ''' </summary>
        Public Sub SetSentidoX(hayMed As Boolean, Sentido As Single)
            _MedX = hayMed
            _SentidoX = Sentido
            RaiseEvent OnSentidoChange()
        End Sub

        Public Sub SetSentidoY(hayMed As Boolean, Sentido As Single)
            _MedY = hayMed
            _SentidoY = Sentido
            RaiseEvent OnSentidoChange()
        End Sub

        Public Sub SetSentidoZ(hayMed As Boolean, Sentido As Single)
            _MedZ = hayMed
            _SentidoZ = Sentido
            RaiseEvent OnSentidoChange()
        End Sub

        Public Property Numero As Integer
            Set(value As Integer)
                _Numero = value
                RaiseEvent OnNumeroChange()
            End Set
            Get
                Return _Numero
            End Get
        End Property

        Public Property Id As Integer
            Set(value As Integer)
                _ID = value
            End Set
            Get
                Return _ID
            End Get
        End Property

    End Class


    ''' <summary>
    ''' ColeccionDePuntos
    ''' </summary>
    Public Class ColeccionDePuntos
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' Add and Remove raise their events after the inner list has changed, but OnClearing fires
        ''' before the clear, so its handlers can still walk the points being dropped.
        ''' </summary>
        Event OnAdded(ByVal P As Punto)
        Event OnRemoved(ByVal P As Punto)
        Event OnClearing()

        ''' <summary>
        ''' DirectCast restores the Punto type; an index outside 0 to Count - 1 makes the inner list
        ''' throw ArgumentOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Punto
            Get
                Return DirectCast(List.Item(index), Punto)
            End Get
        End Property

        ''' <summary>
        ''' Returns the zero-based slot the inner list assigned, which equals Count before the call,
        ''' e.g. 3 when three points were present. Duplicates are accepted, so the same point can
        ''' appear twice.
        ''' </summary>
        Public Function Add(ByVal value As Punto) As Integer
            Dim resultado As Integer = List.Add(value)
            RaiseEvent OnAdded(value)
            Return resultado
        End Function

        ''' <summary>
        ''' Matching uses Equals, which Punto does not override, so only the same instance is found;
        ''' a Clone with identical values gives -1.
        ''' </summary>
        Public Function IndexOf(ByVal value As Punto) As Integer
            Return List.IndexOf(value)
        End Function

        ''' <summary>
        ''' The guard returns early for an absent point, so OnRemoved is never raised for it and
        ''' CollectionBase, which throws ArgumentException for an item it cannot find, is not asked
        ''' to remove it. Only the first occurrence of a duplicate is removed.
        ''' </summary>
        Public Sub Remove(ByVal value As Punto)
            If (Not Me.Contains(value)) Then
                Exit Sub
            End If
            List.Remove(value)
            RaiseEvent OnRemoved(value)
        End Sub

        Public Function Contains(ByVal value As Punto) As Boolean
            Return List.Contains(value)
        End Function

        Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(Punto) Then
            End If
        End Sub

        Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(Punto) Then
            End If
        End Sub

        Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            If newValue.GetType IsNot GetType(Punto) Then
            End If
        End Sub

        ''' <summary>
        ''' CollectionBase calls OnValidate before each insert, set and remove; value.GetType throws
        ''' NullReferenceException on Nothing, so a null item cannot be stored.
        ''' </summary>
        Protected Overrides Sub OnValidate(ByVal value As Object)
            If value.GetType IsNot GetType(Punto) Then
            End If
        End Sub

        ''' <summary>
        ''' Shadows, not Overrides: OnClearing is raised only when Clear is called through a
        ''' ColeccionDePuntos reference. A call through a CollectionBase reference empties the list
        ''' without the event.
        ''' </summary>
        Public Shadows Sub Clear()
            RaiseEvent OnClearing()
            MyBase.Clear()
        End Sub

    End Class


    ''' <summary>
    ''' Every setter, Texto included, raises the same argument-less OnChanges, so one handler covers
    ''' both moves and text edits.
    ''' </summary>
    Public Class Etiqueta

        Private _X As Single = 0
        Private _Y As Single = 0
        Private _Z As Single = 0
        Private _Texto As String = ""

        Event OnChanges()

        Public Property X As Single
            Set(value As Single)
                _X = value
                RaiseEvent OnChanges()
            End Set
            Get
                Return _X
            End Get
        End Property

        Public Property Y As Single
            Set(value As Single)
                _Y = value
                RaiseEvent OnChanges()
            End Set
            Get
                Return _Y
            End Get
        End Property

        Public Property Z As Single
            Set(value As Single)
                _Z = value
                RaiseEvent OnChanges()
            End Set
            Get
                Return _Z
            End Get
        End Property

        Public Property Texto As String
            Set(value As String)
                _Texto = value
                RaiseEvent OnChanges()
            End Set
            Get
                Return _Texto
            End Get
        End Property


    End Class

    ''' <summary>
    ''' Follows the point collection's pattern; labels are matched by instance because Etiqueta does
    ''' not override Equals.
    ''' </summary>
    Public Class ColeccionDeEtiquetas
        Inherits CollectionBase
        Event OnAdded(ByVal E As Etiqueta)
        Event OnRemoved(ByVal E As Etiqueta)
        Event OnClearing()

        Default Public ReadOnly Property Item(ByVal index As Integer) As Etiqueta
            Get
                Return DirectCast(List.Item(index), Etiqueta)
            End Get
        End Property

        Public Function Add(ByVal value As Etiqueta) As Integer
            Dim resultado As Integer = List.Add(value)
            RaiseEvent OnAdded(value)
            Return resultado
        End Function

        Public Function IndexOf(ByVal value As Etiqueta) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Remove(ByVal value As Etiqueta)
            If (Not Me.Contains(value)) Then
                Exit Sub
            End If
            ' Here OnRemoved is raised before the removal, so handlers still find the label in the
            ' collection and Count has not yet dropped, unlike the point and link collections.
            RaiseEvent OnRemoved(value)
            List.Remove(value)

        End Sub

        Public Function Contains(ByVal value As Etiqueta) As Boolean
            Return List.Contains(value)
        End Function

        Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(Etiqueta) Then
            End If
        End Sub

        Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(Etiqueta) Then
            End If
        End Sub

        Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            If newValue.GetType IsNot GetType(Etiqueta) Then
            End If
        End Sub

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If value.GetType IsNot GetType(Etiqueta) Then
            End If
        End Sub

        Public Shadows Sub Clear()
            RaiseEvent OnClearing()
            MyBase.Clear()
        End Sub


    End Class

    ''' <summary>
    ''' Holds two point references, fixed at construction and exposed read-only. Moving either point
    ''' is seen through the link because the same Punto objects are shared. The constructor accepts
    ''' any pair, including one point twice or Nothing.
    ''' </summary>
    Public Class Vinculo

        Private _PuntoA As Punto
        Private _PuntoB As Punto

        Public ReadOnly Property PuntoA As Punto
            Get
                Return _PuntoA
            End Get
        End Property

        Public ReadOnly Property PuntoB As Punto
            Get
                Return _PuntoB
            End Get
        End Property


        Public Sub New(ByVal PuntoA As Punto, ByVal PuntoB As Punto)
            _PuntoA = PuntoA
            _PuntoB = PuntoB
        End Sub

    End Class

    ''' <summary>
    ''' Removing a point from ColeccionDePuntos leaves this collection untouched, so a link can keep
    ''' referencing a point that is no longer listed.
    ''' </summary>
    Public Class ColeccionDeVinculos
        Inherits CollectionBase
        Event OnAdded(ByVal V As Vinculo)
        Event OnRemoved(ByVal V As Vinculo)
        Event OnClearing()

        Default Public ReadOnly Property Item(ByVal index As Integer) As Vinculo
            Get
                Return DirectCast(List.Item(index), Vinculo)
            End Get
        End Property

        ''' <summary>
        ''' As with points, OnAdded fires after the link is stored and the returned value is its
        ''' zero-based index.
        ''' </summary>
        Public Function Add(ByVal value As Vinculo) As Integer
            Dim resultado As Integer = List.Add(value)
            RaiseEvent OnAdded(value)
            Return resultado
        End Function

        Public Function IndexOf(ByVal value As Vinculo) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Remove(ByVal value As Vinculo)
            If (Not Me.Contains(value)) Then
                Exit Sub
            End If
            List.Remove(value)
            RaiseEvent OnRemoved(value)
        End Sub

        Public Function Contains(ByVal value As Vinculo) As Boolean
            Return List.Contains(value)
        End Function

        Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(Vinculo) Then
            End If
        End Sub

        Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(Vinculo) Then
            End If
        End Sub

        Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            If newValue.GetType IsNot GetType(Vinculo) Then
            End If
        End Sub

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If value.GetType IsNot GetType(Vinculo) Then
            End If
        End Sub

        Public Shadows Sub Clear()
            RaiseEvent OnClearing()
            MyBase.Clear()
        End Sub

    End Class

    ''' <summary>
    ''' One reading row with amplitude and phase for each axis. Punto here is a plain integer, not a
    ''' Punto reference. No setter raises an event, so edits are invisible to the holding collection
    ''' and run.
    ''' </summary>
    Public Class MedicionDePunto

        Private _Punto As Integer
        Private _Amp_X As Single
        Private _Amp_Y As Single
        Private _Amp_Z As Single
        Private _Fase_X As Single
        Private _Fase_Y As Single
        Private _Fase_Z As Single

        Public Property Punto As Integer
            Set(value As Integer)
                _Punto = value
            End Set
            Get
                Return _Punto
            End Get
        End Property

        Public Property Amp_X As Single
            Set(value As Single)
                _Amp_X = value
            End Set
            Get
                Return _Amp_X
            End Get
        End Property

        Public Property Amp_Y As Single
            Set(value As Single)
                _Amp_Y = value
            End Set
            Get
                Return _Amp_Y
            End Get
        End Property

        Public Property Amp_Z As Single
            Set(value As Single)
                _Amp_Z = value
            End Set
            Get
                Return _Amp_Z
            End Get
        End Property

        Public Property Fase_X As Single
            Set(value As Single)
                _Fase_X = value
            End Set
            Get
                Return _Fase_X
            End Get
        End Property

        Public Property Fase_Y As Single
            Set(value As Single)
                _Fase_Y = value
            End Set
            Get
                Return _Fase_Y
            End Get
        End Property

        Public Property Fase_Z As Single
            Set(value As Single)
                _Fase_Z = value
            End Set
            Get
                Return _Fase_Z
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A plain typed list: it declares no events, and its Clear only forwards to the base.
    ''' </summary>
    Public Class ColeccionDeMedicionesDePunto
        Inherits CollectionBase



        Default Public ReadOnly Property Item(ByVal index As Integer) As MedicionDePunto
            Get
                Return DirectCast(List.Item(index), MedicionDePunto)
            End Get
        End Property

        ''' <summary>
        ''' Returns the new index; several rows with the same Punto number are allowed because
        ''' nothing keys the list by point.
        ''' </summary>
        Public Function Add(ByVal value As MedicionDePunto) As Integer
            Return List.Add(value)

        End Function

        Public Function IndexOf(ByVal value As MedicionDePunto) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Remove(ByVal value As MedicionDePunto)
            If (Not Me.Contains(value)) Then
                Exit Sub
            End If
            List.Remove(value)

        End Sub

        Public Function Contains(ByVal value As MedicionDePunto) As Boolean
            Return List.Contains(value)
        End Function

        Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(MedicionDePunto) Then
            End If
        End Sub

        Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(MedicionDePunto) Then
            End If
        End Sub

        Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            If newValue.GetType IsNot GetType(MedicionDePunto) Then
            End If
        End Sub

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If value.GetType IsNot GetType(MedicionDePunto) Then
            End If
        End Sub

        Public Shadows Sub Clear()
            MyBase.Clear()
        End Sub


    End Class

    Public Class MedicionODS

        Private _Fecha As Date
        Private _Nombre As String
        Private _CPM As Integer
        Private _Comentarios As String

        ''' <summary>
        ''' The readings list is created with the run and exposed read-only, so its instance cannot
        ''' be swapped though its contents can.
        ''' </summary>
        Private _MedicionesDePunto As New ColeccionDeMedicionesDePunto

        Event OnNombreChanges(ByVal Medicion As MedicionODS)

        Public Property Fecha As Date
            Set(value As Date)
                _Fecha = value
            End Set
            Get
                Return _Fecha
            End Get
        End Property

        Public Property Nombre As String
            Set(value As String)
                ' VB string comparison treats Nothing and an empty string as equal, so assigning
                ' "" to a new run raises nothing. A real change such as "A" to "B" stores the
                ' value first and then raises OnNombreChanges with this run.
                If (value <> _Nombre) Then
                    _Nombre = value
                    RaiseEvent OnNombreChanges(Me)
                End If
            End Set
            Get
                Return _Nombre
            End Get
        End Property

        Public Property Comentarios As String
            Set(value As String)
                _Comentarios = value
            End Set
            Get
                Return _Comentarios
            End Get
        End Property

        Public Property CPM As Integer
            Set(value As Integer)
                _CPM = value
            End Set
            Get
                Return _CPM
            End Get
        End Property

        Public ReadOnly Property MedicionesDePunto As ColeccionDeMedicionesDePunto
            Get
                Return _MedicionesDePunto
            End Get
        End Property


    End Class

    Public Class ColeccionDeMedicionesODS
        Inherits CollectionBase
        Event OnAdded(ByVal Medicion As MedicionODS)
        Event OnRemoved(ByVal Medicion As MedicionODS)
        Event OnClearing()
        ''' <summary>
        ''' Re-raises a member run's OnNombreChanges, so a listener subscribes once to the
        ''' collection instead of to every run.
        ''' </summary>
        Event OnNombreDeMedicionChanges(ByVal Medicion As MedicionODS)

        Default Public ReadOnly Property Item(ByVal index As Integer) As MedicionODS
            Get
                Return DirectCast(List.Item(index), MedicionODS)
            End Get
        End Property

        Public Function Add(ByVal value As MedicionODS) As Integer
            Dim resultado As Integer = List.Add(value)
            ' The handler is attached only after the list accepts the run, so a rejected insert
            ' leaves no subscription. Adding one run twice attaches two handlers, and a rename
            ' then raises OnNombreDeMedicionChanges twice.
            AddHandler value.OnNombreChanges, AddressOf CambioEnNombre
            RaiseEvent OnAdded(value)
            Return resultado
        End Function

        Public Function IndexOf(ByVal value As MedicionODS) As Integer
            Return List.IndexOf(value)
        End Function

        Public Sub Remove(ByVal value As MedicionODS)
            If (Not Me.Contains(value)) Then
                Exit Sub
            End If
            List.Remove(value)
            ' Detaching keeps renames of a dropped run from reaching this collection. For a run
            ' added twice, one Remove takes out one list entry and one handler, keeping the two
            ' counts equal.
            RemoveHandler value.OnNombreChanges, AddressOf CambioEnNombre
            RaiseEvent OnRemoved(value)
        End Sub

        Public Function Contains(ByVal value As MedicionODS) As Boolean
            Return List.Contains(value)
        End Function

        Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(MedicionODS) Then
            End If
        End Sub

        Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
            If value.GetType IsNot GetType(MedicionODS) Then
            End If
        End Sub

        Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            If newValue.GetType IsNot GetType(MedicionODS) Then
            End If
        End Sub

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If value.GetType IsNot GetType(MedicionODS) Then
            End If
        End Sub

        Public Shadows Sub Clear()
            RaiseEvent OnClearing()
            ' OnClearing is raised first so its handlers still see every run. The loop unhooks
            ' each run before the base clear; otherwise dropped runs would keep raising rename
            ' events through this collection.
            For Each Medicion As MedicionODS In Me
                RemoveHandler Medicion.OnNombreChanges, AddressOf CambioEnNombre
            Next
            MyBase.Clear()
        End Sub

        Public Sub Sort()
            ' ArrayList.Sort reorders in place and is not stable, so runs equal on both date and
            ' name may swap. No add or remove event is raised, so listeners must re-read the order
            ' themselves.
            InnerList.Sort(New Comparador)
        End Sub

        Private Sub CambioEnNombre(ByVal Medicion As MedicionODS)
            RaiseEvent OnNombreDeMedicionChanges(Medicion)
        End Sub

        Private Class Comparador
            Implements IComparer

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                ' x and y are swapped in Date.Compare so later dates come first: a run one day
                ' newer than another compares as smaller and sorts ahead of it. Equal dates fall
                ' back to a culture-sensitive ascending String.Compare on Nombre, where Nothing
                ' sorts before any string.
                Dim Result As Integer = Date.Compare(DirectCast(y, MedicionODS).Fecha, DirectCast(x, MedicionODS).Fecha)
                If Result = 0 Then
                    Result = String.Compare(DirectCast(x, MedicionODS).Nombre, DirectCast(y, MedicionODS).Nombre)
                End If
                Return Result
            End Function
        End Class
    End Class

    ''' <summary>
    ''' Owns one instance of each collection, created with the figure and reachable only through
    ''' read-only properties, so callers change contents but never replace a collection.
    ''' </summary>
    Public Class FiguraODS

        ''' <summary>
        ''' A new figure has this default name until Nombre is set; the setter raises no event.
        ''' </summary>
        Private _Nombre As String = "Nueva Figura"

        Protected WithEvents _Puntos As New ColeccionDePuntos
        Protected WithEvents _Etiquetas As New ColeccionDeEtiquetas
        Protected WithEvents _Vinculos As New ColeccionDeVinculos
        Protected WithEvents _MedicionesODS As New ColeccionDeMedicionesODS

        Public Property Nombre As String
            Set(value As String)
                _Nombre = value
            End Set
            Get
                Return _Nombre
            End Get
        End Property

        Public ReadOnly Property Puntos As ColeccionDePuntos
            Get
                Return _Puntos
            End Get
        End Property

        Public ReadOnly Property Vinculos As ColeccionDeVinculos
            Get
                Return _Vinculos
            End Get
        End Property

        Public ReadOnly Property Etiquetas As ColeccionDeEtiquetas
            Get
                Return _Etiquetas
            End Get
        End Property

        Public ReadOnly Property MedicionesODS As ColeccionDeMedicionesODS
            Get
                Return _MedicionesODS
            End Get
        End Property

        ''' <summary>
        ''' The image and its two angles are stored independently: setting one leaves the others
        ''' unchanged, and none of these setters raises an event.
        ''' </summary>
        Private _Imagen As System.Drawing.Image
        Private _ImagenPhi As Single = 225
        Private _ImagenTita As Single = 135
        Private _ImagenAngulosValidos As Boolean = False

        Public Property Imagen As System.Drawing.Image
            Set(value As System.Drawing.Image)
                _Imagen = value
            End Set
            Get
                Return _Imagen
            End Get
        End Property

        Public Property ImagenPhi As Single
            Set(value As Single)
                _ImagenPhi = value
            End Set
            Get
                Return _ImagenPhi
            End Get
        End Property

        Public Property ImagenTita As Single
            Set(value As Single)
                _ImagenTita = value
            End Set
            Get
                Return _ImagenTita
            End Get
        End Property

    End Class


#Region "Enumerados"

    ''' <summary>
    ''' Ninguna is 0, so a variable of this type that is never assigned means no transparency.
    ''' </summary>
    Public Enum EnumTransparenciaImagen
        Ninguna = 0
        Suave = 1
        Normal = 2
        Fuerte = 3
    End Enum

    ''' <summary>
    ''' The first member is 0, so it is the unit an unassigned variable of this type holds.
    ''' </summary>
    Public Enum EnumUnidadMedicion
        µm = 0
        mils = 1
    End Enum

    ''' <summary>
    ''' Ok is 0, so a result left at its default reads as success; each nonzero value is a distinct
    ''' other outcome.
    ''' </summary>
    Public Enum ResultadoLectura
        Ok = 0
        ErrorArchivo = 1
        ErrorLectura = 2
        ErrorDatos = 3
        ArchivoMasNuevo = 4
    End Enum

#End Region

End Class
