''' <summary>
''' Draws a page header into the rectangle given by RegionDeImpresion, as one I_Region used by the
''' printing code, which calls GetSize and then Imprimir. The header has three zones: centered,
''' right-aligned and left-aligned. Each zone shows one or two lines of text, and the right and left
''' zones show an image instead when one is set. All text uses one font, and the header always
''' reports a fixed height of ALTO_ENCABEZADO. RegionDeImpresion has to be assigned before Imprimir,
''' because every position and the clip come from it.
''' </summary>
Public Class RegionEncabezado
    Implements I_Region
    ''' <summary>
    ''' Rectangle that every drawn position is measured from and that drawing is clipped to. Until
    ''' RegionDeImpresion sets it, it is an empty RectangleF at the origin.
    ''' </summary>
    Dim _R As RectangleF
    ''' <summary>
    ''' Fixed header height. GetSize reports it, and the two-line spacing uses it, even when
    ''' _R.Height differs.
    ''' </summary>
    Private Const ALTO_ENCABEZADO As Integer = 40

    ''' <summary>
    ''' Black pen for the border or bottom line; Pincel below is the black brush for all text.
    ''' </summary>
    Dim Lapiz As New Pen(Color.Black)
    Dim Pincel As New SolidBrush(Color.Black)

    Dim PincelTitulo As New SolidBrush(Color.FromArgb(208, 208, 208))
    Dim PincelBlanco As New SolidBrush(Color.White)
    Dim PincelGris As New SolidBrush(Color.FromArgb(224, 224, 224))

    ''' <summary>
    ''' Font used to measure and draw every text line; Fuente can replace it.
    ''' </summary>
    Dim fencabezado As New Font("Arial", 10, FontStyle.Regular)

    Dim _TextoCentradoSuperior As String = Nothing
    Dim _TextoCentradoInferior As String = Nothing

    Dim _TextoDerechoSuperior As String = Nothing
    Dim _TextoDerechoInferior As String = Nothing

    Dim _TextoIzquierdoSuperior As String = Nothing
    Dim _TextoIzquierdoInferior As String = Nothing

    Dim _ImagenDerecha As Image
    Dim _ImagenIzquierda As Image
    ''' <summary>
    ''' Border style; with this default a full rectangle is drawn around the header.
    ''' </summary>
    Dim _TipoDeRecuadro As TipoDeRecuadro = TipoDeRecuadro.RecuadroCompleto

    Public Property RegionDeImpresion() As System.Drawing.RectangleF Implements I_Region.RegionDeImpresion
        Get
            Return _R
        End Get
        Set(ByVal Value As System.Drawing.RectangleF)
            _R = Value
        End Set
    End Property

    Public ReadOnly Property AltoEncabezado()
        Get
            Return ALTO_ENCABEZADO
        End Get
    End Property
    Public Sub Imprimir(ByVal G As System.Drawing.Graphics, ByVal Pagina As Integer) Implements I_Region.Imprimir
        ' Confines the drawing to _R. The clip stays set on G after the method returns.
        G.Clip = New Region(_R)
        ' A zone is drawn only when at least one of its two texts is not Nothing.
        If Not ((TextoCentradoInferior Is Nothing) And (TextoCentradoSuperior Is Nothing)) Then
            ' In VB, comparing a String to Nothing with = treats an empty string as equal. Both
            ' lines are drawn only when both texts are non-empty.
            If Not (TextoCentradoInferior = Nothing) And Not (TextoCentradoSuperior = Nothing) Then
                Dim tamaño_titulo As SizeF = G.MeasureString(TextoCentradoSuperior, fencabezado)
                Dim tamaño_numero As SizeF = G.MeasureString(TextoCentradoInferior, fencabezado)
                ' Splits the leftover height into three equal gaps: above, between and below the
                ' two lines. For a 15-unit line height, (40 - 30) / 3 = 3.33 becomes 3 as an
                ' Integer. The upper line goes at Y+3 and the lower at Y+2*3+15 = Y+21.
                Dim Margen As Integer = (ALTO_ENCABEZADO - tamaño_titulo.Height * 2) / 3
                ' Left + (Width - textWidth) / 2 centers the text horizontally in _R.
                G.DrawString(TextoCentradoSuperior, fencabezado, Pincel, (_R.Right + _R.Left - tamaño_titulo.Width) / 2, _R.Y + Margen)
                G.DrawString(TextoCentradoInferior, fencabezado, Pincel, (_R.Right + _R.Left - tamaño_numero.Width) / 2, _R.Y + 2 * Margen + tamaño_titulo.Height)
            Else
                ' Here at most one text of the pair is non-empty. Superior is checked last, so it
                ' is the one kept if both pass.
                Dim Texto As String
                If TextoCentradoInferior <> Nothing Then
                    Texto = TextoCentradoInferior
                End If
                If TextoCentradoSuperior <> Nothing Then
                    Texto = TextoCentradoSuperior
                End If
                Dim tamaño_texto As SizeF = G.MeasureString(Texto, fencabezado)
                ' A single line is centered vertically within the full height of _R, not within
                ' ALTO_ENCABEZADO.
                G.DrawString(Texto, fencabezado, Pincel, (_R.Right + _R.Left - tamaño_texto.Width) / 2, (_R.Top + _R.Bottom - tamaño_texto.Height) / 2)
            End If
        End If

        ' When an image is set, it replaces both right-hand texts completely.
        If ImagenDerecha Is Nothing Then
            If Not ((TextoDerechoInferior Is Nothing) And (TextoDerechoSuperior Is Nothing)) Then
                If Not (TextoDerechoInferior = Nothing) And Not (TextoDerechoSuperior = Nothing) Then
                    Dim tamaño_titulo As SizeF = G.MeasureString(TextoDerechoSuperior, fencabezado)
                    Dim tamaño_numero As SizeF = G.MeasureString(TextoDerechoInferior, fencabezado)
                    Dim Margen As Integer = (ALTO_ENCABEZADO - tamaño_titulo.Height * 2) / 3
                    ' Subtracting the measured width from _R.Right makes each line end at the
                    ' right edge.
                    G.DrawString(TextoDerechoSuperior, fencabezado, Pincel, _R.Right - tamaño_titulo.Width, _R.Y + Margen)
                    G.DrawString(TextoDerechoInferior, fencabezado, Pincel, _R.Right - tamaño_numero.Width, _R.Y + 2 * Margen + tamaño_titulo.Height)
                Else
                    Dim Texto As String
                    If TextoDerechoInferior <> Nothing Then
                        Texto = TextoDerechoInferior
                    End If
                    If TextoDerechoSuperior <> Nothing Then
                        Texto = TextoDerechoSuperior
                    End If
                    Dim tamaño_texto As SizeF = G.MeasureString(Texto, fencabezado)
                    G.DrawString(Texto, fencabezado, Pincel, _R.Right - tamaño_texto.Width, (_R.Top + _R.Bottom - tamaño_texto.Height) / 2)
                End If
            End If
        Else
            ' Placed at the top-right corner at the image's pixel width and height. It is not
            ' scaled to the header height.
            G.DrawImage(ImagenDerecha, _R.Right - ImagenDerecha.Width, _R.Y, ImagenDerecha.Width, ImagenDerecha.Height)
        End If


        If ImagenIzquierda Is Nothing Then
            If Not ((TextoIzquierdoInferior Is Nothing) And (TextoIzquierdoSuperior Is Nothing)) Then
                ' Both left lines are spaced by the height of the sample "1A", not by the measured
                ' height of each actual text.
                Dim tamaño_texto As Single = G.MeasureString("1A", fencabezado).Height
                If Not (TextoIzquierdoInferior = Nothing) And Not (TextoIzquierdoSuperior = Nothing) Then
                    Dim Margen As Integer = (ALTO_ENCABEZADO - tamaño_texto * 2) / 3
                    G.DrawString(TextoIzquierdoSuperior, fencabezado, Pincel, _R.Left, _R.Y + Margen)
                    G.DrawString(TextoIzquierdoInferior, fencabezado, Pincel, _R.Left, _R.Y + 2 * Margen + tamaño_texto)
                Else
                    Dim Texto As String
                    If TextoIzquierdoInferior <> Nothing Then
                        Texto = TextoIzquierdoInferior
                    End If
                    If TextoIzquierdoSuperior <> Nothing Then
                        Texto = TextoIzquierdoSuperior
                    End If
                    G.DrawString(Texto, fencabezado, Pincel, _R.Left, (_R.Top + _R.Bottom - tamaño_texto) / 2)
                End If
            End If
        Else
            ' DrawImage with only a point draws the image at its physical size from its
            ' resolution, anchored at the top-left corner.
            G.DrawImage(ImagenIzquierda, _R.X, _R.Y)
        End If
        ' The border is drawn after the zones, so it lies on top of any text or image that reaches
        ' the edges.
        If TipoRecuadro = TipoDeRecuadro.RecuadroCompleto Then
            G.DrawRectangle(Lapiz, _R.X, _R.Y, _R.Width, _R.Height)
        End If
        If TipoRecuadro = TipoDeRecuadro.LineaInferior Then
            G.DrawLine(Lapiz, _R.Left, _R.Bottom, _R.Right, _R.Bottom)
        End If
    End Sub
    ''' <summary>
    ''' Selects between a full rectangle around _R and a single line along its bottom edge.
    ''' </summary>
    Public Enum TipoDeRecuadro
        RecuadroCompleto = 0
        LineaInferior = 1
    End Enum
    Public Property Pagina() As Integer Implements I_Region.Pagina
        Get

        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Public Property TipoRecuadro() As TipoDeRecuadro
        Get
            Return _TipoDeRecuadro
        End Get
        Set(ByVal Value As TipoDeRecuadro)
            _TipoDeRecuadro = Value
        End Set
    End Property

    Public Property TextoCentradoSuperior() As String
        Get
            Return _TextoCentradoSuperior
        End Get
        Set(ByVal value As String)
            _TextoCentradoSuperior = value
        End Set
    End Property

    Public Property TextoCentradoInferior() As String
        Get
            Return _TextoCentradoInferior
        End Get
        Set(ByVal value As String)
            _TextoCentradoInferior = value
        End Set
    End Property

    Public Property TextoDerechoSuperior() As String
        Get
            Return _TextoDerechoSuperior
        End Get
        Set(ByVal value As String)
            _TextoDerechoSuperior = value
        End Set
    End Property
    Public Property TextoDerechoInferior() As String
        Get
            Return _TextoDerechoInferior
        End Get
        Set(ByVal value As String)
            _TextoDerechoInferior = value
        End Set
    End Property

    Public Property TextoIzquierdoSuperior() As String
        Get
            Return _TextoIzquierdoSuperior
        End Get
        Set(ByVal value As String)
            _TextoIzquierdoSuperior = value
        End Set
    End Property
    Public Property TextoIzquierdoInferior() As String
        Get
            Return _TextoIzquierdoInferior
        End Get
        Set(ByVal value As String)
            _TextoIzquierdoInferior = value
        End Set
    End Property

    Public Property ImagenDerecha() As Image
        Get
            Return _ImagenDerecha
        End Get
        Set(ByVal value As Image)
            _ImagenDerecha = value
        End Set
    End Property

    Public Property ImagenIzquierda() As Image
        Get
            Return _ImagenIzquierda
        End Get
        Set(ByVal value As Image)
            _ImagenIzquierda = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the font changes the measurements and the centering, but not ALTO_ENCABEZADO. A
    ''' taller font can therefore make the two-line margin negative.
    ''' </summary>
    Public Property Fuente() As Font
        Get
            Return fencabezado
        End Get
        Set(ByVal value As Font)
            fencabezado = value
        End Set
    End Property
    Public Property DejarEspacio() As Boolean Implements I_Region.DejarEspacio
        Get

        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Ignores the texts, images and font. For a maximum size of 600x800 it returns 600x40.
    ''' </summary>
    Public Function GetSize(ByVal TamañoMaximo As System.Drawing.Size, ByVal G As System.Drawing.Graphics) As System.Drawing.Size Implements I_Region.GetSize
        Return New Size(TamañoMaximo.Width, ALTO_ENCABEZADO)
    End Function

End Class
