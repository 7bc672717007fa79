' Sets up the designer-built context menus and animation timer for the 3D animator control, and
' exposes state that lives in Figura through thin properties. DibujarEjesImg paints the
' background: a fill in ColorFondo, then an optional background image scaled to the current zoom,
' then a small axis indicator in the top-right corner. The background image is drawn two ways: on
' screen it is alpha-blended with a color matrix, and when printing it is pre-blended pixel by
' pixel into a cached opaque bitmap. The V2_ fields carry that cache between calls.
Imports Dalnolix.MAINTraqODS.Entity

Partial Public Class Animador3D
    Inherits GraficadorBase

    'Requerido por el Diseñador de Windows Forms

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.T_Animacion = New System.Windows.Forms.Timer(Me.components)
        Me.CM_Punto = New System.Windows.Forms.ContextMenu
        Me.MI_Punto_CrearCuerda = New System.Windows.Forms.MenuItem
        Me.MI_Punto_CrearGrilla = New System.Windows.Forms.MenuItem
        Me.MI_Sep1 = New System.Windows.Forms.MenuItem
        Me.MI_Desplazar = New System.Windows.Forms.MenuItem
        Me.MI_Centrar = New System.Windows.Forms.MenuItem
        Me.MI_Propiedades = New System.Windows.Forms.MenuItem
        Me.MI_Sep2 = New System.Windows.Forms.MenuItem
        Me.MI_Eliminar = New System.Windows.Forms.MenuItem
        Me.MI_Sep3 = New System.Windows.Forms.MenuItem
        Me.MI_Agrupar = New System.Windows.Forms.MenuItem
        Me.MI_Desagrupar = New System.Windows.Forms.MenuItem
        Me.MI_Vincular = New System.Windows.Forms.MenuItem
        Me.MI_Desvincular = New System.Windows.Forms.MenuItem
        Me.CM_Vacio = New System.Windows.Forms.ContextMenu
        Me.MI_CrearCuerda = New System.Windows.Forms.MenuItem
        Me.MI_CrearGrilla = New System.Windows.Forms.MenuItem
        Me.MI_CrearCubo = New System.Windows.Forms.MenuItem
        Me.CM_Etiqueta = New System.Windows.Forms.ContextMenu
        Me.MI_ModificarEtiqueta = New System.Windows.Forms.MenuItem
        Me.MI_EliminarEtiqueta = New System.Windows.Forms.MenuItem
        Me.CM_Vinculo = New System.Windows.Forms.ContextMenu
        Me.MI_Vinc_CrearCuerda = New System.Windows.Forms.MenuItem
        Me.MI_Vinc_Sep1 = New System.Windows.Forms.MenuItem
        Me.MI_EliminarVinculo = New System.Windows.Forms.MenuItem
        Me.CM_InsertarEtiqueta = New System.Windows.Forms.ContextMenu
        Me.MI_InsertarEtiqueta = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'T_Animacion
        '
        Me.T_Animacion.Interval = 50
        '
        'CM_Punto
        '
        Me.CM_Punto.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Punto_CrearCuerda, Me.MI_Punto_CrearGrilla, Me.MI_Sep1, Me.MI_Desplazar, Me.MI_Centrar, Me.MI_Propiedades, Me.MI_Sep2, Me.MI_Eliminar, Me.MI_Sep3, Me.MI_Agrupar, Me.MI_Desagrupar, Me.MI_Vincular, Me.MI_Desvincular})
        '
        'MI_Punto_CrearCuerda
        '
        Me.MI_Punto_CrearCuerda.Index = 0
        Me.MI_Punto_CrearCuerda.Text = "Crear Cuerda"
        '
        'MI_Punto_CrearGrilla
        '
        Me.MI_Punto_CrearGrilla.Index = 1
        Me.MI_Punto_CrearGrilla.Text = "Crear Grilla"
        '
        'MI_Sep1
        '
        Me.MI_Sep1.Index = 2
        Me.MI_Sep1.Text = "-"
        '
        'MI_Desplazar
        '
        Me.MI_Desplazar.Index = 3
        Me.MI_Desplazar.Text = "Desplazar"
        '
        'MI_Centrar
        '
        Me.MI_Centrar.Index = 4
        Me.MI_Centrar.Text = "Centrar"
        '
        'MI_Propiedades
        '
        Me.MI_Propiedades.Index = 5
        Me.MI_Propiedades.Text = "Propiedades"
        Me.MI_Propiedades.Visible = False
        '
        'MI_Sep2
        '
        Me.MI_Sep2.Index = 6
        Me.MI_Sep2.Text = "-"
        '
        'MI_Eliminar
        '
        Me.MI_Eliminar.Index = 7
        Me.MI_Eliminar.Text = "Eliminar"
        '
        'MI_Sep3
        '
        Me.MI_Sep3.Index = 8
        Me.MI_Sep3.Text = "-"
        '
        'MI_Agrupar
        '
        Me.MI_Agrupar.Index = 9
        Me.MI_Agrupar.Text = "Agrupar"
        Me.MI_Agrupar.Visible = False
        '
        'MI_Desagrupar
        '
        Me.MI_Desagrupar.Index = 10
        Me.MI_Desagrupar.Text = "Desagrupar"
        Me.MI_Desagrupar.Visible = False
        '
        'MI_Vincular
        '
        Me.MI_Vincular.Index = 11
        Me.MI_Vincular.Text = "Vincular"
        '
        'MI_Desvincular
        '
        Me.MI_Desvincular.Index = 12
        Me.MI_Desvincular.Text = "Desvincular"
        '
        'CM_Vacio
        '
        Me.CM_Vacio.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_CrearCuerda, Me.MI_CrearGrilla, Me.MI_CrearCubo})
        '
        'MI_CrearCuerda
        '
        Me.MI_CrearCuerda.Index = 0
        Me.MI_CrearCuerda.Text = "Crear Cuerda"
        '
        'MI_CrearGrilla
        '
        Me.MI_CrearGrilla.Index = 1
        Me.MI_CrearGrilla.Text = "Crear Grilla"
        '
        'MI_CrearCubo
        '
        Me.MI_CrearCubo.Index = 2
        Me.MI_CrearCubo.Text = "Crear Cubo"
        '
        'CM_Etiqueta
        '
        Me.CM_Etiqueta.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ModificarEtiqueta, Me.MI_EliminarEtiqueta})
        '
        'MI_ModificarEtiqueta
        '
        Me.MI_ModificarEtiqueta.Index = 0
        Me.MI_ModificarEtiqueta.Text = "Modificar etiqueta"
        '
        'MI_EliminarEtiqueta
        '
        Me.MI_EliminarEtiqueta.Index = 1
        Me.MI_EliminarEtiqueta.Text = "Eliminar etiqueta"
        '
        'CM_Vinculo
        '
        Me.CM_Vinculo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Vinc_CrearCuerda, Me.MI_Vinc_Sep1, Me.MI_EliminarVinculo})
        '
        'MI_Vinc_CrearCuerda
        '
        Me.MI_Vinc_CrearCuerda.Index = 0
        Me.MI_Vinc_CrearCuerda.Text = "Crear Cuerda"
        '
        'MI_Vinc_Sep1
        '
        Me.MI_Vinc_Sep1.Index = 1
        Me.MI_Vinc_Sep1.Text = "-"
        '
        'MI_EliminarVinculo
        '
        Me.MI_EliminarVinculo.Index = 2
        Me.MI_EliminarVinculo.Text = "Eliminar"
        '
        'CM_InsertarEtiqueta
        '
        Me.CM_InsertarEtiqueta.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_InsertarEtiqueta})
        '
        'MI_InsertarEtiqueta
        '
        Me.MI_InsertarEtiqueta.Index = 0
        Me.MI_InsertarEtiqueta.Text = "Insertar Etiqueta"
        '
        'Animador3D
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Name = "Animador3D"
        Me.Size = New System.Drawing.Size(392, 424)
        Me.ResumeLayout(False)

    End Sub

#Region "Propiedades"

    ''' <summary>
    ''' Like the other properties in this region, this reads straight through to Figura and caches
    ''' nothing, so Figura must be set before any of them is used.
    ''' </summary>
    Private ReadOnly Property Vista() As ConfigVista
        Get
            Return Me.Figura.Vista
        End Get
    End Property

    Public ReadOnly Property FiguraODS() As FiguraODS
        Get
            Return Me.Figura
        End Get
    End Property
    Private Property PuntoSeleccionado() As ClsPuntoPantalla
        Get
            Return Me.Figura.PuntoSeleccionado
        End Get
        Set(ByVal Value As ClsPuntoPantalla)
            Me.Figura.PuntoSeleccionado = Value
        End Set
    End Property
    Private ReadOnly Property PuntosSeleccionados() As ColeccionDePuntosPantalla
        Get
            Return Me.Figura.PuntosSeleccionados
        End Get
    End Property

    ''' <summary>
    ''' Reports Figura.HayCambios unchanged, so whatever Figura counts as a change is what callers
    ''' see as unsaved work.
    ''' </summary>
    Public ReadOnly Property HayCambiosSinGuardar() As Boolean
        Get
            Return Me.Figura.HayCambios
        End Get
    End Property

#End Region

#Region "Eventos"
#Region "Dibujar"
    ''' <summary>
    ''' The background fill happens before the axes check, so the background and image are drawn
    ''' even when the axes are hidden.
    ''' </summary>
    Private Sub DibujarEjesImg(ByRef G As Drawing.Graphics, ByVal R As Drawing.RectangleF, ByVal Imprimiendo As Boolean, ByVal CreandoVideo As Boolean)
        G.FillRectangle(New Drawing.SolidBrush(ColorFondo), R)

        G.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality

        If Me.ImagenFondoVisible And Not Figura.Imagen Is Nothing Then
            Dim TransImg As Single
            ' Maps the transparency setting to an opacity factor. Any value not listed leaves
            ' TransImg at 0, which makes the image invisible on screen and pure background color
            ' when printing.
            Select Case Vista.TransparenciaImagen
                Case EnumTransparenciaImagen.Fuerte : TransImg = 0.25
                Case EnumTransparenciaImagen.Ninguna : TransImg = 1
                Case EnumTransparenciaImagen.Normal : TransImg = 0.5
                Case EnumTransparenciaImagen.Suave : TransImg = 0.75
            End Select

            ' The three axis zooms are averaged because the flat image cannot follow separate
            ' zooms per axis.
            Dim ZoomEsc As Single = (Vista.ZoomX + Vista.ZoomY + Vista.ZoomZ) / 3

            ' N is the shrink factor. For example, an 800x600 image with SemiEjeMenor 200 gives
            ' max(2, 1.5) = 2; at ZoomEsc 100, N stays 2 and the image is drawn 400x300. At
            ' ZoomEsc 200, N is 1 and the image is drawn full size.
            Dim N As Single = Math.Max(Figura.Imagen.Width / (2 * Vista.SemiEjeMenor), Figura.Imagen.Height / (2 * Vista.SemiEjeMenor))
            N = N * 100 / ZoomEsc

            Dim W As Single = Figura.Imagen.Width / N
            Dim H As Single = Figura.Imagen.Height / N
            ' Centers the image in R and then shifts it by CentroPantalla. The Y shift is
            ' subtracted because screen Y grows downward.
            Dim X1 As Single = R.X + (R.Width - W) / 2 + Vista.CentroPantalla.X
            Dim Y1 As Single = R.Y + (R.Height - H) / 2 - Vista.CentroPantalla.Y
            ' Rectangle takes Integer arguments, so the Single coordinates are rounded here.
            Dim DestRect As New Rectangle(X1, Y1, W, H)

            ' The pre-blended bitmap is rebuilt only when there is no cached bitmap yet, or when
            ' the transparency or background color differs from the values stored with the cache.
            ' Otherwise the ElseIf branch reuses the cache.
            If Imprimiendo And (Me.V2_ImagenSinAlfa Is Nothing Or Not V2_TransAnt = Vista.TransparenciaImagen Or Not Me.ColorFondo = V2_ColorFondoAnt) Then
                Dim Cur As Cursor = Me.Cursor
                Me.Cursor = Cursors.WaitCursor
                V2_ImagenSinAlfa = New Bitmap(Figura.Imagen)
                V2_TransAnt = Vista.TransparenciaImagen
                V2_ColorFondoAnt = Me.ColorFondo

                ' Printing bakes the blend into opaque pixels instead of using alpha. Each channel
                ' becomes TransImg*pixel + (1-TransImg)*background. For example, with TransImg
                ' 0.5, R=200 and a white background, 100 + 127.5 = 227.5, which is stored as 228.
                If TransImg < 1 Then
                    Dim Columna, Fila As Integer
                    Dim ValB, ValG, ValR As Integer
                    Dim C As Color
                    For Columna = 0 To V2_ImagenSinAlfa.Width - 1
                        For Fila = 0 To V2_ImagenSinAlfa.Height - 1
                            C = V2_ImagenSinAlfa.GetPixel(Columna, Fila)
                            ValR = TransImg * C.R + (1 - TransImg) * ColorFondo.R
                            ValG = TransImg * C.G + (1 - TransImg) * ColorFondo.G
                            ValB = TransImg * C.B + (1 - TransImg) * ColorFondo.B
                            ' Caps each channel at 255, because Color.FromArgb throws on values
                            ' above 255.
                            If ValR > 255 Then ValR = 255
                            If ValG > 255 Then ValG = 255
                            If ValB > 255 Then ValB = 255

                            V2_ImagenSinAlfa.SetPixel(Columna, Fila, Color.FromArgb(ValR, ValG, ValB))
                        Next
                    Next
                End If

                G.DrawImage(V2_ImagenSinAlfa, DestRect)
                ' Restores whatever cursor was showing before the slow per-pixel loop.
                Me.Cursor = Cur
            ElseIf Imprimiendo Then
                G.DrawImage(V2_ImagenSinAlfa, DestRect)
            Else
                ' On screen the ColorMatrix scales only the alpha channel by TransImg, so GDI+
                ' blends the image over the fill just drawn.
                Dim ia As New Drawing.Imaging.ImageAttributes
                Dim cm As New Drawing.Imaging.ColorMatrix(New Single(4)() _
                                                        {New Single() {1, 0, 0, 0, 0},
                                                         New Single() {0, 1, 0, 0, 0},
                                                         New Single() {0, 0, 1, 0, 0},
                                                         New Single() {0, 0, 0, TransImg, 0},
                                                         New Single() {0, 0, 0, 0, 1}})
                ia.SetColorMatrix(cm)

                ' Only this screen branch applies the view offset. ResetTransform afterwards keeps
                ' the offset from leaking into the axis drawing.
                G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, 1, Vista.OffsetX, Vista.OffsetY)
                G.DrawImage(Figura.Imagen, DestRect, 0, 0, Figura.Imagen.Width, Figura.Imagen.Height, Drawing.GraphicsUnit.Pixel, ia)

                G.ResetTransform()
            End If
        End If

        If Me.EjesVisibles = False Then Exit Sub

        If CreandoVideo Then
            Dim X1 As Single = R.Right - 30
            Dim Y1 As Single = R.Top + 30
            Dim P As New Drawing.Pen(ColorEjes)
            ' The matrix flips Y, so positive axis coordinates point up, with the origin 30 pixels
            ' inside the top-right corner.
            G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, -1, X1, Y1)
            '///Factor de proporcion con el tamaño real del control (va 75 dibujado, en vez de 100 (30+60))
            Dim Prop As Single = 0.75
            G.DrawLine(P, Figura.EjesPantalla.EjeXNeg.X * Prop, Figura.EjesPantalla.EjeXNeg.Y * Prop, Figura.EjesPantalla.EjeXPos.X * Prop, Figura.EjesPantalla.EjeXPos.Y * Prop)
            G.DrawLine(P, Figura.EjesPantalla.EjeYNeg.X * Prop, Figura.EjesPantalla.EjeYNeg.Y * Prop, Figura.EjesPantalla.EjeYPos.X * Prop, Figura.EjesPantalla.EjeYPos.Y * Prop)
            G.DrawLine(P, Figura.EjesPantalla.EjeZNeg.X * Prop, Figura.EjesPantalla.EjeZNeg.Y * Prop, Figura.EjesPantalla.EjeZPos.X * Prop, Figura.EjesPantalla.EjeZPos.Y * Prop)
            ' The labels are drawn without the flip so the text is not mirrored; their Y is
            ' negated by hand instead. The 3/4 factor matches Prop.
            G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, 1, X1, Y1)
            G.DrawString("z", New Drawing.Font("arial", 8), New Drawing.SolidBrush(ColorTexto), Figura.EjesPantalla.EjeZPos.X * 3 / 4, -Figura.EjesPantalla.EjeZPos.Y * 3 / 4)
            G.DrawString("y", New Drawing.Font("arial", 8), New Drawing.SolidBrush(ColorTexto), Figura.EjesPantalla.EjeYPos.X * 3 / 4, -Figura.EjesPantalla.EjeYPos.Y * 3 / 4)
            G.DrawString("x", New Drawing.Font("arial", 8), New Drawing.SolidBrush(ColorTexto), Figura.EjesPantalla.EjeXPos.X * 3 / 4, -Figura.EjesPantalla.EjeXPos.Y * 3 / 4)
            G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
        Else
            ' For screen drawing the origin sits 60 pixels inside the corner. An 80-pixel circle
            ' in ColorFondo is cleared first, so the axes stay readable over the image.
            Dim X1 As Single = R.Right - 60
            Dim Y1 As Single = R.Top + 60
            G.FillEllipse(New Drawing.SolidBrush(ColorFondo), X1 - 40, Y1 - 40, 80, 80)
            Dim P As New Drawing.Pen(ColorEjes)
            G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, -1, X1, Y1)
            G.DrawLine(P, Figura.EjesPantalla.EjeXNeg, Figura.EjesPantalla.EjeXPos)
            G.DrawLine(P, Figura.EjesPantalla.EjeYNeg, Figura.EjesPantalla.EjeYPos)
            G.DrawLine(P, Figura.EjesPantalla.EjeZNeg, Figura.EjesPantalla.EjeZPos)
            G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, 1, X1, Y1)
            G.DrawString("z", New Drawing.Font("arial", 8), New Drawing.SolidBrush(ColorTexto), Figura.EjesPantalla.EjeZPos.X, -Figura.EjesPantalla.EjeZPos.Y)
            G.DrawString("y", New Drawing.Font("arial", 8), New Drawing.SolidBrush(ColorTexto), Figura.EjesPantalla.EjeYPos.X, -Figura.EjesPantalla.EjeYPos.Y)
            G.DrawString("x", New Drawing.Font("arial", 8), New Drawing.SolidBrush(ColorTexto), Figura.EjesPantalla.EjeXPos.X, -Figura.EjesPantalla.EjeXPos.Y)
            ' Resets to identity so callers drawing after this method start untransformed.
            G.Transform = New Drawing.Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
        End If

    End Sub
#End Region
#End Region
End Class
