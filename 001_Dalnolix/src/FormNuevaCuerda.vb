''' <summary>
''' Dialog that asks for a single point count and returns it as an Integer through CantidadPuntos.
''' </summary>
Public Class FormNuevaCuerda

    Public ReadOnly Property CantidadPuntos() As Integer
        Get
            Return CType(Me.NUD_Puntos.Value, Integer)
        End Get
    End Property

    Private Sub NUD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Puntos.LostFocus

        ' Reading Value makes the NumericUpDown parse and commit any typed text, so the count is
        ' current when focus leaves.
        NUD_Puntos.Value = NUD_Puntos.Value

    End Sub

End Class
