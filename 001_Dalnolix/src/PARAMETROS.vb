Friend Class PARAMETROS
    ''' <summary>
    ''' Bound applied by Transforma.Desproyectar to every coordinate it returns.
    ''' </summary>
    Public Const MAXIMUM_VALUE_PUNTOS As Integer = 10000

    ''' <summary>
    ''' Kept above 1 so PROPORCION - |CosenoTita| stays at least 0.2 in the projection.
    ''' </summary>
    Public Const PROPORCION As Single = 1.2

    Public Const DIAM As Integer = 5

    Public Const LARGO_SENTIDO As Integer = 25

    ''' <summary>
    ''' A world offset of 50000 maps to SemiEjeMenor * Zoom screen units.
    ''' </summary>
    Public Const AMP_EST_MAX As Integer = 50000
    Public Const AMP_DIN_MAX As Integer = 1000

    Public Const LARGO_EJE As Single = 25
    Public Const LARGO_EJE_AUX As Single = 500

    Public Const DISTANCIA_ALINEACION As Integer = 2

    Public Const DISTANCIA_RECTAS As Integer = 30

    Public Const DISTANCIA_MINIMA_PUNTOS As Integer = 10

    ''' <summary>
    ''' distance used to select a point
    ''' </summary>
    Public Const DISTANCIA_PUNTO_SELECCION As Integer = 6
    ''' <summary>
    ''' diameter of circle that contains point
    ''' </summary>
    Public Const DISTANCIA_PUNTO_DIBUJO As Integer = 10

End Class
