''' <summary>
''' Dialog whose Texto maps to the text box and whose Titulo maps to the window caption, so a caller
''' can preset both and read the edited text back.
''' </summary>
Public Class FormNuevaEtiqueta

    Public Property Texto() As String
        Get
            Return Me.TB_Texto.Text
        End Get
        Set(ByVal value As String)
            Me.TB_Texto.Text = value
        End Set
    End Property

    Public Property Titulo() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

End Class
