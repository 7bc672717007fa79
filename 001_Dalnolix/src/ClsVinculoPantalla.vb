' Pairs an Entity.Vinculo with the two screen points it joins and stores them in a typed list. A
' link subscribes to no events and computes nothing. Its ends are the same ClsPuntoPantalla
' objects held elsewhere, so their geometry stays current with the view. The collection keeps
' insertion order, unlike the point collection, which re-sorts.
Imports Dalnolix.MAINTraqODS

Friend Class ColeccionDeVinculosPantalla
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As ClsVinculoPantalla
        Get
            Return CType(List(index), ClsVinculoPantalla)
        End Get
    End Property

    ''' <summary>
    ''' The new item is appended at the end without sorting, so the returned index stays valid until
    ''' something is removed.
    ''' </summary>
    Public Function Add(ByVal value As ClsVinculoPantalla) As Integer
        Return List.Add(value)
    End Function

    Public Function IndexOf(ByVal value As ClsVinculoPantalla) As Integer
        Return List.IndexOf(value)
    End Function

    ''' <summary>
    ''' A link that is not present is ignored instead of causing an error.
    ''' </summary>
    Public Sub Remove(ByVal value As ClsVinculoPantalla)
        If Contains(value) Then
            List.Remove(value)
        End If
    End Sub

    Public Function Contains(ByVal value As ClsVinculoPantalla) As Boolean
        Return List.Contains(value)
    End Function

    Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
        If value.GetType() IsNot GetType(ClsVinculoPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
        If value.GetType() IsNot GetType(ClsVinculoPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        If newValue.GetType() IsNot GetType(ClsVinculoPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnValidate(ByVal value As Object)
        If value.GetType() IsNot GetType(ClsVinculoPantalla) Then
        End If
    End Sub

    Public Sub Clear()
        MyBase.Clear()
    End Sub
End Class
Friend Class ClsVinculoPantalla
#Region "declaración de métodos"
    ''' <summary>
    ''' Stores references, not copies. If a point object is replaced in its own collection, this
    ''' link keeps pointing at the old one.
    ''' </summary>
    Public Sub New(ByVal Vinculo As Entity.Vinculo, ByVal PuntoA As ClsPuntoPantalla, ByVal PuntoB As ClsPuntoPantalla)
        Me._Vinculo = Vinculo
        Me._PuntoA = PuntoA
        Me._PuntoB = PuntoB
    End Sub
#End Region

#Region "declaración de propiedades"
    Public ReadOnly Property Vinculo() As Entity.Vinculo
        Get
            Return Me._Vinculo
        End Get
    End Property
    Public ReadOnly Property PuntoA() As ClsPuntoPantalla
        Get
            Return Me._PuntoA
        End Get
    End Property
    Public ReadOnly Property PuntoB() As ClsPuntoPantalla
        Get
            Return Me._PuntoB
        End Get
    End Property
#End Region

#Region "declaración de miembros privados"
    Private _Vinculo As Entity.Vinculo
    Private _PuntoA As ClsPuntoPantalla
    Private _PuntoB As ClsPuntoPantalla
#End Region
End Class
