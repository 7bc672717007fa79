Public Class FormNuevoPunto

    ' Inserta un nuevo pto; indica si se ha aceptado la insercion
    ' Ultima modificacion 01-02-04  y  06-10-16

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Read only en modo dialogo
    Public ReadOnly Property X() As Single
        Get
            ' Decimal to Single, so two decimals up to 10000 fit in Single's seven significant
            ' digits, though not always exactly.
            X = CSng(NUD_X.Value)
        End Get
    End Property

    ' Read only en modo dialogo
    Public ReadOnly Property Y() As Single
        Get
            Y = CSng(NUD_Y.Value)
        End Get
    End Property

    ' Read only en modo dialogo
    Public ReadOnly Property Z() As Single
        Get
            Z = CSng(NUD_Z.Value)
        End Get
    End Property

    ' Read and write
    Public Property Titulo() As String
        Get
            Titulo = Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    ' Read and write
    Public Property Leyenda() As String
        Get
            Leyenda = Me.Label_Titulo.Text
        End Get
        Set(ByVal Value As String)
            Me.Label_Titulo.Text = Value
        End Set
    End Property

    Private Sub NUD_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NUD_X.LostFocus, NUD_Y.LostFocus, NUD_Z.LostFocus
        ' Reading Value makes each box parse and clamp any typed text to 0..10000, so all three
        ' show committed values whichever one lost focus.
        NUD_X.Value = NUD_X.Value
        NUD_Y.Value = NUD_Y.Value
        NUD_Z.Value = NUD_Z.Value
    End Sub

End Class
