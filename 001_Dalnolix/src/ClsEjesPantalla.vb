''' <summary>
''' Keeps the screen-space endpoints of the three drawing axes, projected through
''' Transforma.Proyectar for the shared ConfigVista. They are computed once on construction and
''' again each time the view raises OnVariablesDibujoChangesPri or OnSizeChangesPri, so readers of
''' the Eje* properties always get points for the current view. Every negative endpoint is the
''' projected origin, so each axis is drawn from the origin to its positive end.
''' </summary>
Friend Class ClsEjesPantalla
#Region "declaración de variables"
    Private WithEvents Vista As ConfigVista
#End Region

#Region "declaración de métodos"
    Public Sub New(ByVal Vista As ConfigVista)
        Me.Vista = Vista
        CalcularEjes()
    End Sub
#End Region

#Region "declaración de métodos handles de eventos"
    Private Sub Vista_OnSizeChangesPri() Handles Vista.OnVariablesDibujoChangesPri, Vista.OnSizeChangesPri
        CalcularEjes()
    End Sub
#End Region

#Region "declaración de propiedades"
    Public ReadOnly Property EjeXNeg() As PointF
        Get
            Return Me._Xneg
        End Get
    End Property
    Public ReadOnly Property EjeXPos() As PointF
        Get
            Return Me._Xpos
        End Get
    End Property
    Public ReadOnly Property EjeYNeg() As PointF
        Get
            Return Me._Yneg
        End Get
    End Property
    Public ReadOnly Property EjeYPos() As PointF
        Get
            Return Me._Ypos
        End Get
    End Property
    Public ReadOnly Property EjeZNeg() As PointF
        Get
            Return Me._Zneg
        End Get
    End Property
    Public ReadOnly Property EjeZPos() As PointF
        Get
            Return Me._Zpos
        End Get
    End Property
#End Region

#Region "declaración de miembros privados"
    Private _Xneg As PointF
    Private _Xpos As PointF
    Private _Yneg As PointF
    Private _Ypos As PointF
    Private _Zneg As PointF
    Private _Zpos As PointF
#End Region

#Region "declaración de métodos privados"
    Public Sub CalcularEjes()
        ' No camera offset or zoom is applied here, unlike ClsPuntoPantalla, so an axis keeps a
        ' fixed projected length. For example, the X end is (-SenoPhi*25,
        ' CosenoPhi*SenoTita*(1.2-|CosenoTita|)*25/1.2).
        Me._Xpos = Transforma.Proyectar(PARAMETROS.LARGO_EJE, 0, 0, Me.Vista)
        ' The origin is projected once for each axis, so all three negative ends hold the same
        ' point.
        Me._Xneg = Transforma.Proyectar(0, 0, 0, Me.Vista)
        Me._Ypos = Transforma.Proyectar(0, PARAMETROS.LARGO_EJE, 0, Me.Vista)
        Me._Yneg = Transforma.Proyectar(0, 0, 0, Me.Vista)
        Me._Zpos = Transforma.Proyectar(0, 0, PARAMETROS.LARGO_EJE, Me.Vista)
        Me._Zneg = Transforma.Proyectar(0, 0, 0, Me.Vista)
    End Sub
#End Region

End Class
