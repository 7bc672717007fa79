' Paints the animator control and starts mouse interaction for each operating mode, working on the
' points, links and labels held in Figura. Animador3D_Paint draws the axes, then the links, then
' the points with their editing overlays, then the labels, so each later layer covers the earlier
' ones. Each drawing routine builds its own transform, with the origin at the control centre
' shifted by the Vista pan offset. Mouse-down and mouse-up dispatch on ModoOperacion, and the
' selection and drawing handlers receive coordinates with the pan offset already removed, which
' they then convert to centre-origin, Y-up coordinates. The V2_ fields carry the drag state set on
' mouse-down into the painting code.
Partial Public Class Animador3D
    Inherits GraficadorBase

#Region "Variables v2"

#End Region

    ''' <summary>
    ''' Draws the points, their measurement-direction strokes and number labels, and every editing
    ''' overlay: the selected link, the selected points, the rubber band, the drawing preview and
    ''' the move guides. While Animando is true, none of this is drawn.
    ''' </summary>
    Private Sub DibujarPuntos(ByRef G As Graphics, ByVal R As RectangleF)
        If Not PuntosVisibles Then
            Exit Sub
        End If

        ' The screen origin for all point drawing is the control centre shifted by the pan offset.
        ' For a 400x300 control with pan (30,-10), OffsetX is 230 and OffsetY is 140.
        Dim OffsetX As Single = R.X + R.Width / 2 + Vista.OffsetX
        Dim OffsetY As Single = R.Y + R.Height / 2 + Vista.OffsetY
        Dim FuentePuntos As Font
        Dim FuenteNegrita As Font
        Dim LapizEditorPuntos As Pen
        Dim LapizSentido As Pen = New Pen(ColorSentido, 2)
        FuentePuntos = New Font("arial", 10)
        FuenteNegrita = New Font("arial", 10, FontStyle.Bold)
        LapizEditorPuntos = New Pen(ColorEditorPuntos)

        Dim PuntoP As ClsPuntoPantalla

        If Not Animando Then
            If Not V2_VinculoSeleccionado Is Nothing Then
                ' Matrix(1,0,0,-1,...) flips Y so that model coordinates grow upward from the
                ' origin.
                G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
                ' The selected link is drawn again, 3 wide, on top of the links that
                ' DibujarVinculos already painted, which highlights it.
                G.DrawLine(New Pen(ColorVinculo, 3), V2_VinculoSeleccionado.PuntoA.PuntoEstatico, V2_VinculoSeleccionado.PuntoB.PuntoEstatico)
                G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
            End If
            Dim TextoPunto As String
            For Each PuntoP In Figura.PuntosPantalla
                ' The flipped matrix is set again on every pass because the label branch at the
                ' end of the loop leaves an unflipped one behind.
                G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
                ' A 2-wide stroke runs from the point to its direction endpoint, once for each
                ' axis that has a measurement.
                If SentidoMedicionVisible Then
                    If PuntoP.Punto.HayMedX Then
                        G.DrawLine(LapizSentido, PuntoP.PuntoEstatico, PuntoP.PuntoSentidoX)
                    End If
                    If PuntoP.Punto.HayMedY Then
                        G.DrawLine(LapizSentido, PuntoP.PuntoEstatico, PuntoP.PuntoSentidoY)
                    End If
                    If PuntoP.Punto.HayMedZ Then
                        G.DrawLine(LapizSentido, PuntoP.PuntoEstatico, PuntoP.PuntoSentidoZ)
                    End If
                End If

                G.FillEllipse(New SolidBrush(ColorPunto), PuntoP.Circulo)

                If ModoOperacion = EnuModoOperacion.Numerar Then
                    ' In Numerar mode, a point that has no new number yet shows "??", so the
                    ' points still to be renumbered stand out.
                    TextoPunto = "??"
                    If PuntoP.Punto.NumeroNuevoSeteado Then
                        TextoPunto = PuntoP.Punto.NumeroNuevo.ToString
                    End If
                    ' Text uses an unflipped matrix so the glyphs are not upside down, and Y is
                    ' negated by hand to land where the flipped drawing would put it. A point at
                    ' model Y 20 is written at offset -20, above the origin.
                    G.Transform = New Drawing2D.Matrix(1, 0, 0, 1, OffsetX, OffsetY)
                    G.DrawString(TextoPunto, FuenteNegrita, New SolidBrush(ColorReferencias), PuntoP.PuntoEstatico.X, -PuntoP.PuntoEstatico.Y)
                ElseIf ReferenciaPuntosVisibles Then
                    G.Transform = New Drawing2D.Matrix(1, 0, 0, 1, OffsetX, OffsetY)
                    G.DrawString(PuntoP.Punto.Numero.ToString, FuentePuntos, New SolidBrush(ColorReferencias), PuntoP.PuntoEstatico.X, -PuntoP.PuntoEstatico.Y)
                End If
            Next PuntoP

            ' Selected points are painted after all the other points, so their selection circles
            ' and direction strokes sit on top.
            Dim PuntoSeleccionadoP As ClsPuntoPantalla
            For Each PuntoSeleccionadoP In Figura.PuntosSeleccionados
                G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
                G.FillEllipse(New SolidBrush(ColorPuntoSeleccionado), PuntoSeleccionadoP.CirculoSeleccionado)
                If SentidoMedicionVisible Then
                    If PuntoSeleccionadoP.Punto.HayMedX Then
                        G.DrawLine(LapizSentido, PuntoSeleccionadoP.PuntoEstatico, PuntoSeleccionadoP.PuntoSentidoX)
                    End If
                    If PuntoSeleccionadoP.Punto.HayMedY Then
                        G.DrawLine(LapizSentido, PuntoSeleccionadoP.PuntoEstatico, PuntoSeleccionadoP.PuntoSentidoY)
                    End If
                    If PuntoSeleccionadoP.Punto.HayMedZ Then
                        G.DrawLine(LapizSentido, PuntoSeleccionadoP.PuntoEstatico, PuntoSeleccionadoP.PuntoSentidoZ)
                    End If
                End If
            Next PuntoSeleccionadoP

            'Selección multiple
            If (ModoOperacion = EnuModoOperacion.Seleccionar Or ModoOperacion = EnuModoOperacion.Mover) And V2_Seleccionando Then
                ' Only the pan offset is added here, not the centre. The click that starts the
                ' rectangle is stored with the pan offset already removed (see Animador3D_MouseDown), so
                ' adding it back puts the rectangle under the cursor.
                G.Transform = New Drawing2D.Matrix(1, 0, 0, 1, Vista.OffsetX, Vista.OffsetY)
                ' The rubber band uses the inverse of the background colour so it shows on any
                ' background; a white background (255,255,255) gives black.
                Dim ColorRectanguloSeleccion As Color = Color.FromArgb(255 - ColorFondo.R, 255 - ColorFondo.G, 255 - ColorFondo.B)
                Dim LapizRectanguloSeleccion As Pen = New Pen(ColorRectanguloSeleccion)
                LapizRectanguloSeleccion.DashStyle = Drawing2D.DashStyle.Custom
                ' Dashes are four pen widths long, with gaps two pen widths long.
                LapizRectanguloSeleccion.DashPattern = {4, 2}
                G.DrawRectangle(LapizRectanguloSeleccion, V2_RecSeleccionando)
            End If
            'Ingresando puntos:
            If ModoOperacion = EnuModoOperacion.Dibujar Then
                ' V2_P0 is the start of the segment being entered and V2_P1 is its current end.
                ' Each holds the mouse point and possibly a nearby point it is aligned to.
                G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
                LapizEditorPuntos.Width = 1
                ' While dragging with both ends known, this fills the start, dots a guide from
                ' P1's nearby point, draws the segment, and marks the end with an X cross of plus
                ' or minus 5 units.
                If V2_Dibujando And Not V2_P0 Is Nothing And Not V2_P1 Is Nothing Then
                    G.FillEllipse(New SolidBrush(ColorEditorPuntos), V2_P0.PuntoMouse.CirculoSeleccionado)
                    If Not V2_P1.PuntoCercano Is Nothing Then
                        LapizEditorPuntos.DashStyle = Drawing2D.DashStyle.Custom
                        LapizEditorPuntos.DashPattern = {1, 2}
                        G.DrawLine(LapizEditorPuntos, V2_P1.PuntoCercano.PuntoEstatico.X, V2_P1.PuntoCercano.PuntoEstatico.Y, V2_P1.PuntoMouse.PuntoEstatico.X, V2_P1.PuntoMouse.PuntoEstatico.Y)
                    End If
                    LapizEditorPuntos.DashStyle = Drawing2D.DashStyle.Solid
                    G.DrawLine(LapizEditorPuntos, V2_P0.PuntoMouse.PuntoEstatico.X, V2_P0.PuntoMouse.PuntoEstatico.Y, V2_P1.PuntoMouse.PuntoEstatico.X, V2_P1.PuntoMouse.PuntoEstatico.Y)
                    G.DrawLine(LapizEditorPuntos, V2_P1.PuntoMouse.PuntoEstatico.X + 5, V2_P1.PuntoMouse.PuntoEstatico.Y + 5, V2_P1.PuntoMouse.PuntoEstatico.X - 5, V2_P1.PuntoMouse.PuntoEstatico.Y - 5)
                    G.DrawLine(LapizEditorPuntos, V2_P1.PuntoMouse.PuntoEstatico.X - 5, V2_P1.PuntoMouse.PuntoEstatico.Y + 5, V2_P1.PuntoMouse.PuntoEstatico.X + 5, V2_P1.PuntoMouse.PuntoEstatico.Y - 5)
                ElseIf Not V2_P0 Is Nothing Then
                    If Not V2_P0.PuntoCercano Is Nothing Then
                        LapizEditorPuntos.DashStyle = Drawing2D.DashStyle.Custom
                        LapizEditorPuntos.DashPattern = {1, 2}
                        G.DrawLine(LapizEditorPuntos, V2_P0.PuntoCercano.PuntoEstatico.X, V2_P0.PuntoCercano.PuntoEstatico.Y, V2_P0.PuntoMouse.PuntoEstatico.X, V2_P0.PuntoMouse.PuntoEstatico.Y)
                    End If
                    LapizEditorPuntos.DashStyle = Drawing2D.DashStyle.Solid
                    G.DrawLine(LapizEditorPuntos, V2_P0.PuntoMouse.PuntoEstatico.X + 5, V2_P0.PuntoMouse.PuntoEstatico.Y + 5, V2_P0.PuntoMouse.PuntoEstatico.X - 5, V2_P0.PuntoMouse.PuntoEstatico.Y - 5)
                    G.DrawLine(LapizEditorPuntos, V2_P0.PuntoMouse.PuntoEstatico.X - 5, V2_P0.PuntoMouse.PuntoEstatico.Y + 5, V2_P0.PuntoMouse.PuntoEstatico.X + 5, V2_P0.PuntoMouse.PuntoEstatico.Y - 5)
                End If
            End If
            ' Each moved point is joined by a dotted line to its copy from before the move. The
            ' two lists are matched by index, which holds because MouseDownSeleccionando appends
            ' to both in the same loop.
            If V2_Moviendo Then
                LapizEditorPuntos.DashStyle = Drawing2D.DashStyle.Custom
                LapizEditorPuntos.DashPattern = {1, 2}
                G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
                Dim i As Integer
                For i = 0 To V2_PuntosSeleccionadosMovidos.Count - 1
                    G.DrawLine(LapizEditorPuntos, V2_PuntosSeleccionadosMovidos(i).PuntoEstatico.X, V2_PuntosSeleccionadosMovidos(i).PuntoEstatico.Y, V2_PuntosSeleccionadosBackUp(i).PuntoEstatico.X, V2_PuntosSeleccionadosBackUp(i).PuntoEstatico.Y)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws every link in its static position and, while animating, draws it again displaced by
    ''' each endpoint's DeltaDinamico at time T00.
    ''' </summary>
    Private Sub DibujarVinculos(ByRef G As Graphics, ByVal R As RectangleF)
        Dim OffsetX As Single = R.X + R.Width / 2 + Vista.OffsetX
        Dim OffsetY As Single = R.Y + R.Height / 2 + Vista.OffsetY
        Dim LapizEstatico As Pen = New Pen(ColorVinculo, 0.1)
        Dim LapizAnimado As Pen = New Pen(ColorVinculo, 0.1)

        G.Transform = New Drawing2D.Matrix(1, 0, 0, -1, OffsetX, OffsetY)
        ' While animating, the static copy takes ColorVinculoEstatico so it can be told apart from
        ' the moving links.
        If Animando Then
            LapizEstatico.Color = ColorVinculoEstatico
        End If

        Dim VinculoP As ClsVinculoPantalla
        Dim PuntoEstaticoA, PuntoEstaticoB, PuntoRelativoA, PuntoRelativoB As PointF

        'y dibujamos los vinculos:
        For Each VinculoP In Figura.VinculosPantalla
            PuntoEstaticoA = VinculoP.PuntoA.PuntoEstatico
            PuntoEstaticoB = VinculoP.PuntoB.PuntoEstatico
            ' The static line is drawn when not animating, or while animating if
            ' DiagramaEstaticoVisible asks for the reference diagram.
            If DiagramaEstaticoVisible Or Not Animando Then
                G.DrawLine(LapizEstatico, PuntoEstaticoA, PuntoEstaticoB)
            End If
            If Animando Then
                PuntoRelativoA = VinculoP.PuntoA.DeltaDinamico(T00)
                PuntoRelativoB = VinculoP.PuntoB.DeltaDinamico(T00)
                ' Each animated endpoint is its static position plus its offset: a point at (10,5)
                ' with delta (2,-1) is drawn at (12,4).
                G.DrawLine(LapizAnimado, PuntoEstaticoA.X + PuntoRelativoA.X, PuntoEstaticoA.Y + PuntoRelativoA.Y, PuntoEstaticoB.X + PuntoRelativoB.X, PuntoEstaticoB.Y + PuntoRelativoB.Y)
            End If
        Next VinculoP
        ' Leaves the identity transform for whatever draws next.
        G.Transform = New Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
    End Sub

    ''' <summary>
    ''' Draws each label as a filled box, its text and a border. Labels are skipped while animating
    ''' or when hidden. They use the same unflipped matrix with negated Y as the point numbers, so
    ''' Rectangulo.Y is taken as the model Y of the top-left corner.
    ''' </summary>
    Private Sub DibujarEtiquetas(ByRef G As Graphics, ByVal R As RectangleF)
        If (Not EtiquetasVisibles) Or Animando Then
            Exit Sub
        End If

        Dim OffsetX As Single = R.X + R.Width / 2 + Vista.OffsetX
        Dim OffsetY As Single = R.Y + R.Height / 2 + Vista.OffsetY
        G.Transform = New Drawing2D.Matrix(1, 0, 0, 1, OffsetX, OffsetY)

        Dim EtiquetaDiagrama As ClsEtiquetaPantalla
        For Each EtiquetaDiagrama In Figura.EtiquetasPantalla
            G.FillRectangle(New SolidBrush(ColorFondoEtiquetas), EtiquetaDiagrama.Rectangulo.X, -EtiquetaDiagrama.Rectangulo.Y, EtiquetaDiagrama.Rectangulo.Width, EtiquetaDiagrama.Rectangulo.Height)
            G.DrawString(EtiquetaDiagrama.Etiqueta.Texto, New Font("arial", 10), New SolidBrush(ColorEtiquetas), EtiquetaDiagrama.Rectangulo.X, -EtiquetaDiagrama.Rectangulo.Y)
            G.DrawRectangle(New Pen(ColorEtiquetas), EtiquetaDiagrama.Rectangulo.X, -EtiquetaDiagrama.Rectangulo.Y, EtiquetaDiagrama.Rectangulo.Width, EtiquetaDiagrama.Rectangulo.Height)
        Next EtiquetaDiagrama
        G.Transform = New Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
    End Sub

    Private Sub Animador3D_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' V2_DibujandoControl stays set while painting, so a paint that arrives during painting is
        ' skipped. In design mode this check is ignored.
        If Me.DesignMode = False AndAlso V2_DibujandoControl Then
            Exit Sub
        End If
        V2_DibujandoControl = True
        Dim R As New RectangleF(0, 0, Me.Width, Me.Height)
        ' This order sets the stacking: axes at the bottom, then links, then points and overlays,
        ' then labels on top.
        DibujarEjesImg(e.Graphics, R, False, False)
        DibujarVinculos(e.Graphics, R)
        DibujarPuntos(e.Graphics, R)
        DibujarEtiquetas(e.Graphics, R)
        V2_DibujandoControl = False
    End Sub
    ''' <summary>
    ''' On regaining focus, clears the Shift/Ctrl flag and every drag flag, so a press or drag begun
    ''' before focus left does not carry on.
    ''' </summary>
    Private Sub Animador3D_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        V2_ShiftCtrltApretado = False
        V2_Rotando = False
        V2_Desplazando = False
        V2_Dibujando = False
        V2_Seleccionando = False
    End Sub

    ''' <summary>
    ''' In drawing mode, leaving the control drops the hover and drag points and repaints, so no
    ''' preview cross is left behind.
    ''' </summary>
    Private Sub Animador3D_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If ModoOperacion = EnuModoOperacion.Dibujar Then
            V2_P0 = Nothing
            V2_P1 = Nothing
            Me.Actualizar()
        End If
    End Sub

    Private Sub Animador3D_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' E2 is the click with the pan offset removed, for the selection and drawing handlers;
        ' rotation and translation get the raw screen coordinates. With pan (30,-10), a click at
        ' (200,150) gives E2 at (170,160).
        Dim E2 As New MouseEventArgs(e.Button, e.Clicks, e.X - Vista.OffsetX, e.Y - Vista.OffsetY, e.Delta)
        ' Numerar has no mouse-down action; it acts only on mouse-up.
        Select Case ModoOperacion
            Case EnuModoOperacion.Rotar : MouseDownRotando(e) : Exit Sub
            Case EnuModoOperacion.Transladar : MouseDownTransladando(e) : Exit Sub
            Case EnuModoOperacion.Seleccionar : MouseDownSeleccionando(E2) : Exit Sub
            Case EnuModoOperacion.Mover : MouseDownSeleccionando(E2) : Exit Sub
            Case EnuModoOperacion.Dibujar : MouseDownDibujando(E2) : Exit Sub
        End Select
    End Sub

#Region "MouseDown Seleccionando"
    ''' <summary>
    ''' Hit-tests for a point first and then for a link, and updates PuntosSeleccionados and
    ''' PuntoSeleccionado to match. In Mover mode with the left button, it also prepares a move by
    ''' recording the points to move together with cloned backups of where they started.
    ''' </summary>
    Private Sub MouseDownSeleccionando(ByVal e As MouseEventArgs)
        If Animando = True Then
            Exit Sub
        End If
        ' With Shift/Ctrl held, the selection from before this click is copied here; otherwise the
        ' list stays empty.
        V2_PuntosSeleccionadosAnteriores = New ArrayList
        Dim p As ClsPuntoPantalla
        If V2_ShiftCtrltApretado = True Then
            For Each p In PuntosSeleccionados
                V2_PuntosSeleccionadosAnteriores.Add(p)
            Next
        End If

        Dim PuntoCercano As ClsPuntoPantalla
        ' Converts the pan-free click to centre-origin, Y-up coordinates. In a 400x300 control,
        ' (170,160) becomes (-30,-10).
        PuntoCercano = GetPuntoCercanoSeleccion(e.X - Me.Width / 2, Me.Height / 2 - e.Y)
        V2_VinculoSeleccionado = Nothing
        If PuntoCercano Is Nothing Then 'NO se encontró un punto cercano
            Dim VinculoAlineado As ClsPuntoAlineado = Me.GetVinculoAlineado(e.X - Me.Width / 2, Me.Height / 2 - e.Y, True)
            If VinculoAlineado Is Nothing Then
                V2_VinculoSeleccionado = Nothing
                ' A click on empty space keeps the selection when Shift/Ctrl is held and clears it
                ' otherwise.
                If V2_ShiftCtrltApretado = True Then
                Else
                    Me.PuntosSeleccionados.Clear()
                    PuntoSeleccionado = Nothing
                    Me.Actualizar()
                End If
                ' A left click on empty space anchors the rubber band at the pan-free click;
                ' DibujarPuntos adds the pan offset back when it draws it.
                If e.Button = System.Windows.Forms.MouseButtons.Left Then
                    V2_PosClicY = e.Y
                    V2_PosClicX = e.X
                    V2_Seleccionando = True
                End If
            Else
                ' The link under the cursor is recorded as selected, whether or not a move starts.
                V2_VinculoSeleccionado = VinculoAlineado.Vinculo
                ' A move by dragging a link starts only with the left button, no Shift/Ctrl, and
                ' Mover mode.
                If e.Button = System.Windows.Forms.MouseButtons.Left And V2_ShiftCtrltApretado = False And ModoOperacion = EnuModoOperacion.Mover Then
                    BeginUpdate()
                    ' The drag reference is a clone of the point on the link under the mouse.
                    V2_PuntoRefParaMov = VinculoAlineado.PuntoMouse.Clone
                    V2_Moviendo = True

                    If V2_ShiftCtrltApretado = False Then
                        V2_PuntosSeleccionadosMovidos = New ArrayList
                        V2_PuntosSeleccionadosBackUp = New ArrayList
                    End If
                    Dim PuntoSel As ClsPuntoPantalla
                    For Each PuntoSel In Me.PuntosSeleccionados
                        V2_PuntosSeleccionadosMovidos.Add(PuntoSel)
                        V2_PuntosSeleccionadosBackUp.Add(PuntoSel.Clone)
                    Next PuntoSel
                    ' If the current selection lacks either endpoint of the link, the selection is
                    ' dropped and only the link's two endpoints are moved. Otherwise the whole
                    ' selection moves along with the link.
                    If Not V2_VinculoSeleccionado Is Nothing Then
                        Dim VinculoPuntoA As Boolean = False
                        Dim VinculoPuntoB As Boolean = False
                        Dim PuntoMovido As ClsPuntoPantalla
                        For Each PuntoMovido In V2_PuntosSeleccionadosMovidos
                            If PuntoMovido Is V2_VinculoSeleccionado.PuntoA Then
                                VinculoPuntoA = True
                            End If
                            If PuntoMovido Is V2_VinculoSeleccionado.PuntoB Then
                                VinculoPuntoB = True
                            End If
                        Next

                        If VinculoPuntoA = False Or VinculoPuntoB = False Then
                            V2_PuntosSeleccionadosMovidos = New ArrayList
                            V2_PuntosSeleccionadosBackUp = New ArrayList
                            PuntosSeleccionados.Clear()
                            PuntoSeleccionado = Nothing
                            V2_PuntosSeleccionadosMovidos.Add(V2_VinculoSeleccionado.PuntoA)
                            V2_PuntosSeleccionadosBackUp.Add(V2_VinculoSeleccionado.PuntoA.Clone)
                            V2_PuntosSeleccionadosMovidos.Add(V2_VinculoSeleccionado.PuntoB)
                            V2_PuntosSeleccionadosBackUp.Add(V2_VinculoSeleccionado.PuntoB.Clone)
                        End If
                    End If

                    ' The move counters start fresh for each new drag.
                    V2_CantEventosMove = 0
                    V2_MovimientoIniciado = False
                    ' A selection that is still non-empty means the whole group is moving, so the
                    ' link highlight is cleared. When only the endpoints move, the selection is
                    ' empty and the link stays highlighted.
                    If PuntosSeleccionados.Count > 0 Then
                        V2_VinculoSeleccionado = Nothing
                    End If
                    Me.Cursor = Cursores.Move
                    EndUpdate()
                Else
                    ' A click on a link that does not start a move clears the selected points
                    ' unless Shift/Ctrl is held, leaving the link highlighted.
                    If V2_ShiftCtrltApretado = False Then
                        Me.PuntosSeleccionados.Clear()
                        PuntoSeleccionado = Nothing
                        Me.Actualizar()
                    End If
                End If
            End If
        Else 'Si se encontró un punto cercano:
            ' Shift/Ctrl toggles the clicked point. Removing it is refused when it is the only
            ' selected point, and after a removal PuntoSeleccionado becomes the last point left in
            ' the list.
            If V2_ShiftCtrltApretado Then
                BeginUpdate()
                If Me.PuntosSeleccionados.Contains(PuntoCercano) Then
                    If Me.PuntosSeleccionados.Count > 1 Then
                        PuntosSeleccionados.Remove(PuntoCercano)
                        PuntoSeleccionado = PuntosSeleccionados(PuntosSeleccionados.Count - 1)
                    End If
                Else
                    PuntosSeleccionados.Add(PuntoCercano)
                    Me.PuntoSeleccionado = PuntoCercano
                End If
                EndUpdate()
            Else
                BeginUpdate()
                ' Without a modifier, clicking a point that is already selected keeps the whole
                ' group so it can be dragged together. Clicking any other point replaces the
                ' selection with that point alone.
                If Me.PuntosSeleccionados.Contains(PuntoCercano) = False Then
                    Me.PuntosSeleccionados.Clear()
                    PuntosSeleccionados.Add(PuntoCercano)
                End If
                Me.PuntoSeleccionado = PuntoCercano
                EndUpdate()
            End If
            ' Every selected point is moved, with the clicked point's clone as the drag reference.
            ' Each moved point's clone is kept in the backup list at the same index.
            If ModoOperacion = EnuModoOperacion.Mover AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                V2_Moviendo = True
                V2_CantEventosMove = 0
                V2_MovimientoIniciado = False
                Me.Cursor = Cursores.Move
                V2_PuntoRefParaMov = PuntoCercano.Clone

                V2_PuntosSeleccionadosMovidos = New ArrayList
                V2_PuntosSeleccionadosBackUp = New ArrayList
                Dim PuntoSel As ClsPuntoPantalla
                For Each PuntoSel In Me.PuntosSeleccionados
                    V2_PuntosSeleccionadosMovidos.Add(PuntoSel)
                    V2_PuntosSeleccionadosBackUp.Add(PuntoSel.Clone)
                Next PuntoSel
            End If
        End If
    End Sub
#End Region

#Region "MouseDown Dibujando"
    ''' <summary>
    ''' A left click records the click and, only if no start exists yet, takes V2_P0 from the
    ''' aligned point under it, using the same centre-origin conversion as selection. A right click
    ''' ends the drag and repaints. Nothing happens while animating.
    ''' </summary>
    Private Sub MouseDownDibujando(ByVal e As MouseEventArgs)
        If Animando = True Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Left Then
            V2_PosClicY = e.Y
            V2_PosClicX = e.X
            If V2_P0 Is Nothing Then
                V2_P0 = Me.GetPuntoAlineado(V2_PosClicX - Me.Width / 2, Me.Height / 2 - V2_PosClicY, False)
            End If
            V2_Dibujando = True
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            V2_Dibujando = False
            Me.Actualizar()
        End If
    End Sub
#End Region

#Region "MouseUp, MouseDown y MouseMove Rotando"
    ''' <summary>
    ''' Records the raw click position for any button, but only the left button starts rotating.
    ''' </summary>
    Private Sub MouseDownRotando(ByVal e As MouseEventArgs)
        V2_PosClicY = e.Y
        V2_PosClicX = e.X
        If e.Button = MouseButtons.Left Then
            V2_Rotando = True
        End If
    End Sub
#End Region

#Region "MouseUp, MouseDown y MouseMove Transladando"
    ''' <summary>
    ''' Records the raw click position for any button, but only the left button starts panning.
    ''' </summary>
    Private Sub MouseDownTransladando(ByVal e As MouseEventArgs)
        V2_PosClicY = e.Y
        V2_PosClicX = e.X
        If (e.Button = MouseButtons.Left) Then
            V2_Desplazando = True
        End If
    End Sub
#End Region

    Private Sub Animador3D_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Mirrors the mouse-down dispatch: Rotar and Transladar get raw coordinates, the other
        ' modes get E2 without the pan offset, and Numerar is handled only here.
        Dim E2 As New MouseEventArgs(e.Button, e.Clicks, e.X - Vista.OffsetX, e.Y - Vista.OffsetY, e.Delta)

        Select Case ModoOperacion
            Case EnuModoOperacion.Rotar : MouseUpRotando(e)
            Case EnuModoOperacion.Transladar : MouseUpTransladando(e)
            Case EnuModoOperacion.Seleccionar : MouseUpSeleccionando(E2)
            Case EnuModoOperacion.Numerar : MouseUpNumerando(E2)
            Case EnuModoOperacion.Mover : MouseUpSeleccionando(E2)
            Case EnuModoOperacion.Dibujar : MouseUpDibujando(E2)
        End Select
    End Sub

End Class
