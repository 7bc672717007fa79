''' <summary>
''' A notice dialog. The caller sets its message and, after it closes, reads whether "don't show
''' again" was checked.
''' </summary>
Public Class FormCartelAviso
    Public WriteOnly Property Texto() As String
        Set(ByVal value As String)
            L.Text = value
        End Set
    End Property
    Public ReadOnly Property NoMostrarMas() As Boolean
        Get
            Return CB_NoMostrarMas.Checked
        End Get
    End Property
End Class
