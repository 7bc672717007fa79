Partial Friend Class ConfigVista

    ''' <summary>
    ''' A new view starts from the defaults of ResetEscalas: zoom 100, camera at the origin, Tita
    ''' 135 and Phi 225.
    ''' </summary>
    Public Sub New()
        ResetEscalas()
    End Sub

    ''' <summary>
    ''' Takes the sines and cosines of AnguloTita and AnguloPhi, in degrees, and then the screen
    ''' vector that one unit along each world axis gets from Transforma.Proyectar.
    ''' </summary>
    Public Sub CalcularAngulos()
        _CosenoTita = CSng(Math.Cos(Math.PI * _AnguloTita / 180))
        _SenoTita = CSng(Math.Sin(Math.PI * _AnguloTita / 180))
        _CosenoPhi = CSng(Math.Cos(Math.PI * _AnguloPhi / 180))
        _SenoPhi = CSng(Math.Sin(Math.PI * _AnguloPhi / 180))
        _VectorX = Transforma.Proyectar(1, 0, 0, Me)
        _VectorY = Transforma.Proyectar(0, 1, 0, Me)
        _VectorZ = Transforma.Proyectar(0, 0, 1, Me)
    End Sub
End Class
