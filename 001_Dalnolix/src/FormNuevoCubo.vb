Public Class FormNuevoCubo
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Value is Decimal and is returned as Single, so 12.34 comes back as the nearest Single, not
    ''' exactly 12.34. Origins range from 0 to 10000; sizes from 1 to 10000.
    ''' </summary>
    Public ReadOnly Property Xo() As Single
        Get
            Return NUD_X.Value
        End Get
    End Property
    Public ReadOnly Property Yo() As Single
        Get
            Return NUD_Y.Value
        End Get
    End Property
    Public ReadOnly Property Zo() As Single
        Get
            Return NUD_Z.Value
        End Get
    End Property
    Public ReadOnly Property Alto() As Single
        Get
            Return NUD_Alto.Value
        End Get
    End Property
    Public ReadOnly Property Ancho() As Single
        Get
            Return NUD_Ancho.Value
        End Get
    End Property
    Public ReadOnly Property Largo() As Single
        Get
            Return NUD_Largo.Value
        End Get
    End Property

    ''' <summary>
    ''' Writing each Value back to itself makes every field re-read its typed text, so all six
    ''' fields, not only the one losing focus, end inside their limits before the caller reads them.
    ''' </summary>
    Private Sub NUD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Ancho.LostFocus, NUD_Alto.LostFocus, NUD_Largo.LostFocus, NUD_X.LostFocus, NUD_Y.LostFocus, NUD_Z.LostFocus
        'Dado el comportamiento del control NumericUpDown, si el .Text contiene una expresión numérica que NO está considerada en los límites .Minimum y .Maximum, no activa este evento. Ni siquiera un evento que modifique el .Text. Un .Refesh() tampoco consigue que se actualice el .Value del control. Sin embargo, al escribir en el .Text del control una expresión numérica que SÍ está considerada, se activa el evento y actualizan todos los valores, incluido el que estaba mal porque formaba parte de un .Minimum o .Maximum.
        'Solución: calar los límites del control usando el Lost_Focus de cada control NumericUpDown y obligar a actualizar todos los valores.
        NUD_X.Value = NUD_X.Value
        NUD_Y.Value = NUD_Y.Value
        NUD_Z.Value = NUD_Z.Value
        NUD_Alto.Value = NUD_Alto.Value
        NUD_Ancho.Value = NUD_Ancho.Value
        NUD_Largo.Value = NUD_Largo.Value
    End Sub
End Class
