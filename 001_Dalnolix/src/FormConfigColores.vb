''' <summary>
''' A color settings form where each color lives only in the BackColor of a swatch control, with no
''' separate fields. Each public Color property reads or writes one swatch directly. A caller can
''' set the properties before showing the form and read them back afterwards to get the user's
''' choices. Every button handler edits one swatch the same way, through a single shared
''' ColorDialog1. It seeds the dialog with the swatch's current color, shows it modally, and copies
''' the result back only when the user confirms.
''' </summary>
Public Class FormConfigColores

    ''' <summary>
    ''' Because the swatch is the storage, a value set here appears on screen at once, and a later
    ''' pick from B_EditarFondo is what the getter returns. Nothing in this class checks how the
    ''' form itself was closed.
    ''' </summary>
    Public Property ColorFondo() As Color
        Get
            Return PB_ColorFondo.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_ColorFondo.BackColor = value
        End Set
    End Property

    Public Property ColorEjes() As Color
        Get
            Return PB_Ejes.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_Ejes.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the axis-text swatch PB_TextoEjes, which B_TextoEjes edits.
    ''' </summary>
    Public Property ColorTexto() As Color
        Get
            Return Me.PB_TextoEjes.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_TextoEjes.BackColor = value
        End Set
    End Property

    Public Property ColorPunto() As Color
        Get
            Return Me.PB_Puntos.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_Puntos.BackColor = value

        End Set
    End Property

    Public Property ColorPuntoSeleccionado() As Color
        Get
            Return Me.PB_PuntoSeleccionado.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_PuntoSeleccionado.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by PB_RefPuntos, the swatch that B_RefPuntos edits.
    ''' </summary>
    Public Property ColorReferencias() As Color
        Get
            Return Me.PB_RefPuntos.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_RefPuntos.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by PB_Sentido, which is changed through the B_SentidosMedicion button rather than a
    ''' button of matching name.
    ''' </summary>
    Public Property ColorSentido() As Color
        Get
            Return Me.PB_Sentido.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_Sentido.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by PB_EditorVinculos and edited through B_EditorVinculos, so the property name and
    ''' the control names differ.
    ''' </summary>
    Public Property ColorEditorPuntos() As Color
        Get
            Return Me.PB_EditorVinculos.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_EditorVinculos.BackColor = value
        End Set
    End Property

    Public Property ColorDiagrama() As Color
        Get
            Return Me.PB_Diagrama.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_Diagrama.BackColor = value
        End Set
    End Property

    Public Property ColorDiagramaEstatico() As Color
        Get
            Return Me.PB_DiagramaEstatico.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_DiagramaEstatico.BackColor = value
        End Set
    End Property

    Public Property ColorFondoEtiquetas() As Color
        Get
            Return Me.PB_FondoEtiquetas.BackColor
        End Get
        Set(ByVal value As Color)
            Me.PB_FondoEtiquetas.BackColor = value
        End Set
    End Property

    Public Property ColorEtiquetas() As Color
        Get
            Return Me.PB_Etiquetas.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.PB_Etiquetas.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Seeding ColorDialog1 first matters because one dialog instance serves every button. Without
    ''' this line, the dialog would open on whatever color the previous button left in it. For
    ''' example, after picking red for the axes, opening this button would show red instead of this
    ''' swatch's own color.
    ''' </summary>
    Private Sub B_EditorVinculos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_EditorVinculos.Click
        Me.ColorDialog1.Color = Me.PB_EditorVinculos.BackColor
        ' ShowDialog blocks until the user closes the dialog. Only an OK result writes back, so
        ' Cancel or closing the window leaves the swatch and its property unchanged.
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_EditorVinculos.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_TextoEjes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_TextoEjes.Click
        Me.ColorDialog1.Color = Me.PB_TextoEjes.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_TextoEjes.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_Puntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Puntos.Click
        Me.ColorDialog1.Color = Me.PB_Puntos.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_Puntos.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_Ejes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Ejes.Click
        Me.ColorDialog1.Color = Me.PB_Ejes.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_Ejes.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Edits the swatch behind ColorFondo, using the same seed, show and confirm steps as every
    ''' other handler here.
    ''' </summary>
    Private Sub B_EditarFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_EditarFondo.Click
        Me.ColorDialog1.Color = Me.PB_ColorFondo.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_ColorFondo.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_RefPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_RefPuntos.Click
        Me.ColorDialog1.Color = Me.PB_RefPuntos.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_RefPuntos.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Writes to PB_Sentido, so the change is what ColorSentido later returns.
    ''' </summary>
    Private Sub B_SentidosMedicion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_SentidosMedicion.Click
        Me.ColorDialog1.Color = Me.PB_Sentido.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_Sentido.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_Diagrama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Diagrama.Click
        Me.ColorDialog1.Color = Me.PB_Diagrama.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_Diagrama.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_DiagramaEstatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_DiagramaEstatico.Click
        Me.ColorDialog1.Color = Me.PB_DiagramaEstatico.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_DiagramaEstatico.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' The selected-point color is kept on its own swatch, separate from PB_Puntos, so the two can
    ''' be chosen independently.
    ''' </summary>
    Private Sub B_PuntoSeleccionado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_PuntoSeleccionado.Click
        Me.ColorDialog1.Color = Me.PB_PuntoSeleccionado.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_PuntoSeleccionado.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub B_Etiquetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Etiquetas.Click
        Me.ColorDialog1.Color = Me.PB_Etiquetas.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_Etiquetas.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' The label background swatch is edited separately from PB_Etiquetas, so ColorFondoEtiquetas
    ''' and ColorEtiquetas can end up with different values.
    ''' </summary>
    Private Sub B_FondoEtiquetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_FondoEtiquetas.Click
        Me.ColorDialog1.Color = Me.PB_FondoEtiquetas.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            PB_FondoEtiquetas.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

End Class
