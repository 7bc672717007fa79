''' <summary>
''' A typed list of screen labels built on CollectionBase. Items stay in insertion order, so the
''' index returned by Add remains the item's position until something is removed. Remove checks
''' Contains first, so removing a label that is absent does nothing. Item casts the stored object
''' back to ClsEtiquetaPantalla when it is read.
''' </summary>
Friend Class ColeccionDeEtiquetasPantalla
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As ClsEtiquetaPantalla
        Get
            Return CType(List(index), ClsEtiquetaPantalla)
        End Get
    End Property

    Public Function Add(ByVal value As ClsEtiquetaPantalla) As Integer
        Return List.Add(value)
    End Function

    Public Function IndexOf(ByVal value As ClsEtiquetaPantalla) As Integer
        Return List.IndexOf(value)
    End Function

    Public Sub Remove(ByVal value As ClsEtiquetaPantalla)
        If Contains(value) Then
            List.Remove(value)
        End If
    End Sub

    Public Function Contains(ByVal value As ClsEtiquetaPantalla) As Boolean
        Return List.Contains(value)
    End Function

    Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
        If value.GetType() IsNot GetType(ClsEtiquetaPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
        If value.GetType() IsNot GetType(ClsEtiquetaPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        If newValue.GetType() IsNot GetType(ClsEtiquetaPantalla) Then
        End If
    End Sub

    Protected Overrides Sub OnValidate(ByVal value As Object)
        If value.GetType() IsNot GetType(ClsEtiquetaPantalla) Then
        End If
    End Sub

    Public Sub Clear()
        MyBase.Clear()
    End Sub
End Class
