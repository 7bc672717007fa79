Partial Friend Class ClsPuntoPantalla

    ''' <summary>
    ''' Screen displacement at phase T0, in degrees. On each measured axis it is Sentido * Amp *
    ''' ZoomDinamico * Sin(T0 - Fase), so the largest amplitude times the dynamic zoom is the reach
    ''' in screen units. It is projected without the camera offset, since it is added to
    ''' PuntoEstatico.
    ''' </summary>
    Private Sub CalcularPuntoDinamico(ByVal T0 As Integer)
        Dim DX, DY, DZ As Single
        If Me._Medicion IsNot Nothing Then
            If Me.P.HayMedX Then DX = Me.P.SentidoX * Me._Medicion.Amp_X * Me.Vista.ZoomDinamicoX * Armonico(T0, Me._Medicion.Fase_X)
            If Me.P.HayMedY Then DY = Me.P.SentidoY * Me._Medicion.Amp_Y * Me.Vista.ZoomDinamicoY * Armonico(T0, Me._Medicion.Fase_Y)
            If Me.P.HayMedZ Then DZ = Me.P.SentidoZ * Me._Medicion.Amp_Z * Me.Vista.ZoomDinamicoZ * Armonico(T0, Me._Medicion.Fase_Z)
        End If
        Me._PuntoDin = Transforma.Proyectar(DX, DY, DZ, Me.Vista)
    End Sub

    Private Shared Function Armonico(ByVal T0 As Integer, ByVal Fase As Single) As Single
        Return CSng(Math.Sin(Math.PI * (T0 - Fase) / 180))
    End Function
End Class
