' Recovers a view orientation from a picture. The image is shown faded in PB, and the user drags
' one arrow along the picture's X axis and one along its Z axis. Each finished arrow goes to
' EstimarAngulos, which searches tita and phi for the orientation whose projected X and Z
' directions, from CalcularVectores, best line up with both arrows, then stores it in the form's
' ConfigVista. The paint handler redraws the faded image, the ClsEjesPantalla axis marker and the
' arrows after every change, and the mouse handlers, painter and estimator share the drawing
' modes, validity flags and arrow endpoints held in fields.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class FormAsistenteOrientacionEjes
    Private _Imagen As Image

    ''' <summary>
    ''' Both angles are in degrees; every trigonometric use converts them with PI / 180.
    ''' </summary>
    Private AnguloTita As Single
    Private AnguloPhi As Single
    Private VectorX, VectorY, VectorZ As PointF


    ''' <summary>
    ''' Filled by CalcularVectores for the angles currently being tried.
    ''' </summary>
    Private CosenoTita, SenoPhi, CosenoPhi, SenoTita As Single

    ''' <summary>
    ''' Dibujando is true while the button is held, ModoDibujo means the next press starts that
    ''' arrow, and EjeValido means a finished arrow with nonzero length.
    ''' </summary>
    Private DibujandoX, DibujandoZ As Boolean
    Private ModoDibujoX, ModoDibujoZ As Boolean
    Private EjeXValido, EjeZValido As Boolean
    ''' <summary>
    ''' Raw mouse coordinates in PB's pixel space, with Y growing downward.
    ''' </summary>
    Private P0_X, P1_X, P0_Z, P1_Z As Point '--puntos del vector en los dibujos X, Z

    Private Const LARGO As Integer = 200
    Private Vista As ConfigVista
    Private EjesPantalla As ClsEjesPantalla

    ''' <summary>
    ''' The wizard has its own view, so the axis marker turns without touching the figure's view.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Vista = New ConfigVista
        EjesPantalla = New ClsEjesPantalla(Vista)
        ' The wizard starts from the new ConfigVista's default orientation, so Tita and Phi report
        ' it until an estimate or a plane button changes it.
        AnguloTita = Vista.AnguloTita
        AnguloPhi = Vista.AnguloPhi
    End Sub

    Public Property Imagen() As Image
        Get
            Return _Imagen
        End Get
        Set(ByVal value As Image)
            _Imagen = value
            ' Redraws at once so the new picture appears under the arrows.
            PB.Refresh()
        End Set
    End Property


    ''' <summary>
    ''' Degrees as last set by the estimate or a plane button.
    ''' </summary>
    Public ReadOnly Property Tita() As Single
        Get
            Return AnguloTita
        End Get
    End Property

    Public ReadOnly Property Phi() As Single
        Get
            Return AnguloPhi
        End Get
    End Property

    Private Sub PB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PB.Paint
        Dim penX As New Pen(Color.Blue, 3)
        Dim penY As New Pen(Color.DarkGreen, 3)
        Dim penZ As New Pen(Color.Red, 3)
        Dim g As Graphics = e.Graphics
        Try
            g.Clear(Color.White)
            g.SmoothingMode = SmoothingMode.HighQuality

            '---------------------------------------------------------------
            'atenuar imagen
            Dim r As New Rectangle(0, 0, PB.Width, PB.Height)
            ' Scales the image to fit PB while keeping its aspect ratio, then centres it; e.g.
            ' 800x600 into 400x400 gives ratio max(2, 1.5) = 2, size 400x300 and offset (0, 50).
            Dim ratio As Single = Math.Max(Imagen.Width / r.Width, Imagen.Height / r.Height)
            Dim ancho As Single = Imagen.Width / ratio
            Dim alto As Single = Imagen.Height / ratio
            Dim x As Single = CSng(r.X) + (r.Width - ancho) / 2
            Dim y As Single = CSng(r.Y) + (r.Height - alto) / 2

            Dim rectDestino As New Rectangle(CInt(x), CInt(y), CInt(ancho), CInt(alto))

            ' The factor scales only alpha in the colour matrix, so over the cleared white
            ' background a lower value fades the picture more: Fuerte 0.25 is the faintest,
            ' Ninguna 1.0 leaves it unchanged.
            Dim factor As Single = 1.0
            If RB_Fuerte.Checked Then factor = 0.25
            If RB_Normal.Checked Then factor = 0.5
            If RB_Suave.Checked Then factor = 0.75
            If RB_Ninguna.Checked Then factor = 1.0

            Dim ia As New ImageAttributes()
            Dim atributos As Single()() = {New Single() {1, 0, 0, 0, 0}, New Single() {0, 1, 0, 0, 0}, New Single() {0, 0, 1, 0, 0}, New Single() {0, 0, 0, factor, 0}, New Single() {0, 0, 0, 0, 1}}
            Dim cm As New ColorMatrix(atributos)
            ia.SetColorMatrix(cm)

            g.DrawImage(Imagen, rectDestino, 0, 0, Imagen.Width, Imagen.Height, GraphicsUnit.Pixel, ia)

            '---------------------------------------------------------------

            Dim traslacionX As Single = r.Right - 60
            ' The axis marker sits on a white disc of radius 40 centred 60 pixels in from the top
            ' right corner.
            Dim traslacionY As Single = r.Top + 60

            g.FillEllipse(Brushes.White, traslacionX - 40, traslacionY - 40, 80, 80)

            Dim lapizEje As Pen = Pens.Black

            ' Flips Y so the marker's coordinates, which are Y-up, draw the right way on screen.
            g.Transform = New Matrix(1, 0, 0, -1, traslacionX, traslacionY)

            g.DrawLine(lapizEje, EjesPantalla.EjeXNeg, EjesPantalla.EjeXPos)
            g.DrawLine(lapizEje, EjesPantalla.EjeYNeg, EjesPantalla.EjeYPos)
            g.DrawLine(lapizEje, EjesPantalla.EjeZNeg, EjesPantalla.EjeZPos)

            ' Labels use an unflipped transform with negated Y so they land at the axis tips
            ' without mirrored text.
            g.Transform = New Matrix(1, 0, 0, 1, traslacionX, traslacionY)
            g.DrawString("z", New Font("arial", 8), Brushes.Black, EjesPantalla.EjeZPos.X, -EjesPantalla.EjeZPos.Y)
            g.DrawString("y", New Font("arial", 8), Brushes.Black, EjesPantalla.EjeYPos.X, -EjesPantalla.EjeYPos.Y)
            g.DrawString("x", New Font("arial", 8), Brushes.Black, EjesPantalla.EjeXPos.X, -EjesPantalla.EjeXPos.Y)

            ' The arrows come back to identity because their endpoints are plain mouse pixels.
            g.Transform = New Matrix(1, 0, 0, 1, 0, 0)

            Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(3, 10, True)

            '-------------------------------------------------------------------------

            If DibujandoX Or EjeXValido Then
                penZ.EndCap = LineCap.Custom
                penZ.CustomEndCap = cap
                g.DrawLine(penZ, P0_X, P1_X)
                Dim unitX As PointF = New PointF(P1_X.X - P0_X.X, P1_X.Y - P0_X.Y)
                unitX = New PointF(unitX.X / Math.Sqrt(unitX.X ^ 2 + unitX.Y ^ 2), unitX.Y / Math.Sqrt(unitX.X ^ 2 + unitX.Y ^ 2))
                Dim puntoX As New PointF(P1_X.X + 10 * unitX.X, P1_X.Y + unitX.Y * 10)
                g.DrawString("X", New Font("arial", 10), Brushes.Red, puntoX)

            End If
            ' The Z arrow is drawn in blue, labelled the same way.
            If DibujandoZ Or EjeZValido Then
                penX.EndCap = LineCap.Custom
                penX.CustomEndCap = cap
                g.DrawLine(penX, P0_Z, P1_Z)
                Dim unitZ As PointF = New PointF(P1_Z.X - P0_Z.X, P1_Z.Y - P0_Z.Y)
                unitZ = New PointF(unitZ.X / Math.Sqrt(unitZ.X ^ 2 + unitZ.Y ^ 2), unitZ.Y / Math.Sqrt(unitZ.X ^ 2 + unitZ.Y ^ 2))
                Dim puntoZ As New PointF(P1_Z.X + 10 * unitZ.X, P1_Z.Y + unitZ.Y * 10)
                g.DrawString("Z", New Font("arial", 10), Brushes.Blue, puntoZ)

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Any change of fading strength repaints with the new alpha factor.
    ''' </summary>
    Private Sub RB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Normal.CheckedChanged, RB_Ninguna.CheckedChanged, RB_Fuerte.CheckedChanged, RB_Suave.CheckedChanged
        PB.Actualizar()
    End Sub

    ''' <summary>
    ''' Hides the old X arrow and arms X drawing; a finished Z arrow stays valid and visible.
    ''' </summary>
    Private Sub B_DibujarX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_DibujarX.Click
        ModoDibujoX = True
        ModoDibujoZ = False
        EjeXValido = False
        PB.Actualizar()
    End Sub

    ''' <summary>
    ''' Arms Z drawing and hides the old Z arrow.
    ''' </summary>
    Private Sub B_DibujarY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_DibujarY.Click
        ModoDibujoZ = True
        ModoDibujoX = False
        EjeZValido = False
        PB.Actualizar()
    End Sub

    Private Sub EstimarAngulos()

        ' Needs both arrows; after the first one this returns without changing the angles.
        If Not (EjeXValido And EjeZValido) Then Exit Sub
        CosenoTita = Math.Cos(Math.PI * AnguloTita / 180)
        SenoPhi = Math.Sin(Math.PI * AnguloPhi / 180)
        CosenoPhi = Math.Cos(Math.PI * AnguloPhi / 180)
        SenoTita = Math.Sin(Math.PI * AnguloTita / 180)

        Dim unitX As PointF = New PointF(P0_X.X - P1_X.X, P0_X.Y - P1_X.Y)
        Dim largoX As Single = Math.Sqrt(unitX.X ^ 2 + unitX.Y ^ 2)
        Dim angXpant As Single = Math.Acos(unitX.X / largoX)

        ' Direction from tip to tail, made unit length with Y negated into the Y-up frame that
        ' CalcularVectores uses.
        unitX = New PointF(unitX.X / largoX, -unitX.Y / largoX)


        Dim unitZ As PointF = New PointF(P0_Z.X - P1_Z.X, P0_Z.Y - P1_Z.Y)
        Dim largoZ As Single = Math.Sqrt(unitZ.X ^ 2 + unitZ.Y ^ 2)
        Dim angZpant As Single = Math.Acos(unitZ.X / largoZ)

        unitZ = New PointF(unitZ.X / largoZ, -unitZ.Y / largoZ)

        PB.Cursor = Cursors.WaitCursor

        Dim mejorFi As Single = 0
        Dim mejorTita As Single = 0
        Dim mejorFiFino As Single = 0
        Dim mejorTitaFino As Single = 0
        Dim mejorValor As Single = 0
        Dim fi, tita As Integer
        Dim ang1, ang2 As Single
        tita = 180
        Dim suma As Single
        Dim valor As Single
        mejorValor = 0
        ' Coarse grid: 73 phi values by 37 tita values, 2701 orientations. The score is the summed
        ' absolute cosine between each arrow and its projected axis, at most 2, so arrow sense is
        ' ignored here; a strict greater-than keeps the first maximum found.
        For fi = 0 To 360 Step 5
            For tita = 180 To 0 Step -5

                AnguloTita = tita
                AnguloPhi = fi
                CalcularVectores()
                ang1 = Math.Abs(unitX.X * VectorX.X + unitX.Y * VectorX.Y)
                ang2 = Math.Abs(unitZ.X * VectorZ.X + unitZ.Y * VectorZ.Y)

                suma = ang1 + ang2
                If suma > mejorValor Then
                    mejorValor = suma
                    mejorFi = fi
                    mejorTita = tita
                End If
            Next
        Next

        ' Fine pass over a 9x9 square within 4 degrees of the coarse winner, filling the 5 degree
        ' gaps.
        mejorValor = 0
        For f As Integer = -4 To 4
            For t As Integer = -4 To 4
                AnguloTita = mejorTita + t
                AnguloPhi = mejorFi + f

                CalcularVectores()
                ang1 = Math.Abs(unitX.X * VectorX.X + unitX.Y * VectorX.Y)
                ang2 = Math.Abs(unitZ.X * VectorZ.X + unitZ.Y * VectorZ.Y)
                valor = ang1 + ang2
                If valor > mejorValor Then
                    mejorValor = valor
                    mejorFiFino = AnguloPhi
                    mejorTitaFino = AnguloTita
                End If
            Next
        Next

        AnguloTita = mejorTitaFino
        AnguloPhi = mejorFiFino
        CalcularVectores()
        ' Settles the sign the absolute values dropped; unitX points tail-ward, so a non-positive
        ' product means VectorX runs along the drawn arrow. Adding 180 to phi negates both sine
        ' and cosine, reversing both screen vectors.
        Dim correcto As Boolean = unitX.X * VectorX.X + unitX.Y * VectorX.Y <= 0
        If Not correcto Then
            mejorFiFino += 180
        End If

        CalcularVectores()
        AnguloTita = Math.Min(360, mejorTitaFino)
        ' Mod brings phi back under 360 after the shift, e.g. 275 + 180 = 455 becomes 95.
        AnguloPhi = mejorFiFino Mod 360
        CalcularVectores()
        ' Stores the result in the wizard's view so the marker redraws in the found orientation.
        Vista.SetEjes(AnguloTita, AnguloPhi)
        PB.Actualizar()
        PB.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Screen directions of world X and Z under AnguloTita and AnguloPhi, as Transforma.Proyectar projects
    ''' one unit along each, made unit length in the Y-up frame of the axis marker.
    ''' </summary>
    Private Sub CalcularVectores()
        CosenoTita = CSng(Math.Cos(Math.PI * AnguloTita / 180))
        SenoTita = CSng(Math.Sin(Math.PI * AnguloTita / 180))
        CosenoPhi = CSng(Math.Cos(Math.PI * AnguloPhi / 180))
        SenoPhi = CSng(Math.Sin(Math.PI * AnguloPhi / 180))
        ' Escorzo shortens the vertical part of each axis; at tita 90 it is 1, so VectorX is (-sin
        ' phi, cos phi), and near tita 0 or 180 it is about 0, leaving only the horizontal part.
        Dim Escorzo As Single = SenoTita * (PARAMETROS.PROPORCION - Math.Abs(CosenoTita)) / PARAMETROS.PROPORCION
        VectorX = Unitario(-SenoPhi, CosenoPhi * Escorzo)
        VectorZ = Unitario(CosenoPhi, SenoPhi * Escorzo)
    End Sub

    ''' <summary>
    ''' An axis seen end-on has no direction on screen and stays (0, 0).
    ''' </summary>
    Private Shared Function Unitario(ByVal X As Single, ByVal Y As Single) As PointF
        Dim Largo As Single = CSng(Math.Sqrt(X ^ 2 + Y ^ 2))
        If Largo = 0 Then Return New PointF(0, 0)
        Return New PointF(X / Largo, Y / Largo)
    End Function

    Private Sub PB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB.MouseDown
        ' Only the left button starts an arrow, and only when a mode is armed; both ends begin at
        ' the click so the arrow grows from zero length.
        If e.Button <> MouseButtons.Left Then Exit Sub
        If ModoDibujoX Then
            DibujandoX = True
            P0_X = e.Location
            P1_X = e.Location
        ElseIf ModoDibujoZ Then
            DibujandoZ = True
            P0_Z = e.Location
            P1_Z = e.Location
        End If
    End Sub

    Private Sub PB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB.MouseMove
        ' Moves the tip and repaints so the arrow follows the mouse.
        If DibujandoX Then
            P1_X = e.Location
            PB.Actualizar()
        ElseIf DibujandoZ Then
            P1_Z = e.Location
            PB.Actualizar()
        End If
    End Sub

    ''' <summary>
    ''' An arrow with a length becomes valid and ends its mode; with both valid the angles are
    ''' estimated.
    ''' </summary>
    Private Sub PB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB.MouseUp
        If DibujandoX Then
            DibujandoX = False
            P1_X = e.Location
            ' A click without dragging leaves P1 equal to P0, so the arrow stays invalid and its
            ' mode stays armed for another try.
            EjeXValido = P1_X <> P0_X
            ModoDibujoX = Not EjeXValido
        ElseIf DibujandoZ Then
            DibujandoZ = False
            P1_Z = e.Location
            EjeZValido = P1_Z <> P0_Z
            ModoDibujoZ = Not EjeZValido
        Else
            Exit Sub
        End If
        ' Redrawing either arrow once both are valid re-runs the estimate.
        EstimarAngulos()
        PB.Actualizar()
    End Sub

    Private Sub B_PlanoYX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_PlanoYX.Click
        ' Reads the angles back from Vista so Tita, Phi and the marker agree on whatever SetEjes
        ' stored.
        Vista.SetEjes(180, 270)
        AnguloTita = Vista.AnguloTita
        AnguloPhi = Vista.AnguloPhi
        PB.Actualizar()
    End Sub

    Private Sub B_PlanoZY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_PlanoZY.Click
        Vista.SetEjes(180, 0)
        AnguloTita = Vista.AnguloTita
        AnguloPhi = Vista.AnguloPhi
        PB.Actualizar()
    End Sub

    Private Sub B_PlanoZX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_PlanoZX.Click
        Vista.SetEjes(90, 0)
        AnguloTita = Vista.AnguloTita
        AnguloPhi = Vista.AnguloPhi
        PB.Actualizar()
    End Sub

End Class
