''' <summary>
''' Dialog that asks for two point counts and shows two labels built from the four numbers given to
''' the constructor. The counts are read after the dialog closes through CantidadPuntos1 and
''' CantidadPuntos2.
''' </summary>
Public Class FormNuevaGrilla

    Public ReadOnly Property CantidadPuntos1() As Integer
        Get
            Return CType(Me.NUD_Puntos1.Value, Integer)
        End Get
    End Property

    Public ReadOnly Property CantidadPuntos2() As Integer
        Get
            Return CType(Me.NUD_Puntos2.Value, Integer)
        End Get
    End Property

    Public Sub New(ByVal PA As Integer, ByVal PB As Integer, ByVal PC As Integer, ByVal PD As Integer)


        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Pairs PA with PB and PD with PC; for PA=1, PB=2, PC=3, PD=4 this reads "1/2 ; 4/3".
        LSeg1.Text = PA.ToString & "/" & PB.ToString & " ; " & PD.ToString & "/" & PC.ToString
        ' Pairs PA with PD and PB with PC; with the same numbers this reads "1/4 ; 2/3".
        LSeg2.Text = PA.ToString & "/" & PD.ToString & " ; " & PB.ToString & "/" & PC.ToString

    End Sub

    ''' <summary>
    ''' Both controls share this handler, so each one is committed whichever of them lost focus.
    ''' </summary>
    Private Sub NUD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_Puntos1.LostFocus, NUD_Puntos2.LostFocus

        NUD_Puntos1.Value = NUD_Puntos1.Value
        NUD_Puntos2.Value = NUD_Puntos2.Value

    End Sub

End Class
