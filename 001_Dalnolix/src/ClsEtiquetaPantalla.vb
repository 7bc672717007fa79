' Wraps an Entity.Etiqueta for drawing against a ConfigVista. It recalculates its screen geometry
' whenever the view is resized or its drawing variables change, and whenever the label itself
' changes. Only label changes are passed on to listeners.
Imports Dalnolix.MAINTraqODS

Partial Friend Class ClsEtiquetaPantalla
#Region "declaración de variables"
    Private WithEvents E As Entity.Etiqueta
    Private WithEvents Vista As ConfigVista
#End Region

#Region "declaración de métodos"
    Public Sub New(ByVal Etiqueta As Entity.Etiqueta, ByVal Vista As ConfigVista)
        Me.E = Etiqueta
        Me.Vista = Vista
        CalcularPuntosEstaticos()
    End Sub
#End Region

#Region "declaración de métodos handles de eventos"
    Private Sub Vista_OnVariablesDibujoChangesPri() Handles Vista.OnSizeChangesPri, Vista.OnVariablesDibujoChangesPri
        CalcularPuntosEstaticos()
    End Sub
    ''' <summary>
    ''' The geometry is refreshed before OnChanges is raised, so handlers read the updated
    ''' Rectangulo.
    ''' </summary>
    Private Sub E_OnChanges() Handles E.OnChanges
        CalcularPuntosEstaticos()
        RaiseEvent OnChanges(Me)
    End Sub
#End Region

#Region "declaración de eventos"
    Public Event OnChanges(ByVal EE As ClsEtiquetaPantalla)
#End Region

#Region "declaración de propiedades"
    Public ReadOnly Property Etiqueta() As Entity.Etiqueta
        Get
            Return Me.E
        End Get
    End Property
    Public ReadOnly Property Rectangulo() As RectangleF
        Get
            Return Me._Rec
        End Get
    End Property
#End Region

#Region "declaración de miembros privados"
    Private _PuntoEst As PointF
    Private _Rec As RectangleF
    ''' <summary>
    ''' Shared by every instance rather than created for each label.
    ''' </summary>
    Private Shared F As Form = New Form()
#End Region
End Class
