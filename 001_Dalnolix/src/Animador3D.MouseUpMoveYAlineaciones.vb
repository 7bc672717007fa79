' Handles mouse-up and mouse-move for the 3D editor control according to ModoOperacion: box
' selection and dragging of points, drawing links between points, rotating and panning the view,
' and renumbering points by clicking. The snapping helpers in the Alineaciones region turn a
' cursor position into a ClsPuntoAlineado: an existing point, a point inside an existing link, a
' point along a world axis through an existing point, or the unprojected default. That cursor
' position is centre-origin with Y up, from e.X - Width/2 and Height/2 - e.Y. Rotation, panning
' and point dragging act only while their V2_ flags are true, and the up handlers clear those
' flags. Most changes to Figura and the selection are grouped between BeginUpdate and EndUpdate.
#Region "Imports"

Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Dalnolix.MAINTraqODS.Entity
Imports Dalnolix.MAINTraqODS.Service

#End Region

Partial Public Class Animador3D
Inherits GraficadorBase

#Region "Atributos"

#End Region

#Region "Operaciones Con el Mouse"

    ''' <summary>
    ''' Ends a box selection, ends or cancels a point drag, or opens a context menu. A right-button
    ''' release after a drag has started puts every moved point back to its backed-up coordinates,
    ''' so right-clicking during a drag undoes it. A left release keeps the new positions and only
    ''' redraws.
    ''' </summary>
    Private Sub MouseUpSeleccionando(ByVal e As System.Windows.Forms.MouseEventArgs)

        If Animando Then Exit Sub

        If V2_Seleccionando Then

            V2_Seleccionando = False
            V2_RecSeleccionando = New Rectangle
            Actualizar()

        Else

            V2_Moviendo = False

            If V2_MovimientoIniciado Then

                ' Resetting the counter makes the next drag skip its first move event again.
                V2_CantEventosMove = 0
                V2_MovimientoIniciado = False
                V2_Moviendo = False
                Cursor = Cursors.Default

                ' This is a bitwise test, so the release counts as right even when other buttons
                ' are reported with it.
                If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then

                    BeginUpdate()

                    Dim i As Integer
                    ' V2_PuntosSeleccionadosMovidos and V2_PuntosSeleccionadosBackUp are matched
                    ' by index, so both lists must hold the same points in the same order.
                    For i = 0 To V2_PuntosSeleccionadosMovidos.Count - 1

                        V2_PuntosSeleccionadosMovidos(i).Punto.X _
                            = ValidarCoordenadasPunto(V2_PuntosSeleccionadosBackUp(i).Punto.X)

                        V2_PuntosSeleccionadosMovidos(i).Punto.y _
                            = ValidarCoordenadasPunto(V2_PuntosSeleccionadosBackUp(i).Punto.y)

                        V2_PuntosSeleccionadosMovidos(i).Punto.z _
                            = ValidarCoordenadasPunto(V2_PuntosSeleccionadosBackUp(i).Punto.z)

                    Next

                    EndUpdate()

                Else

                    Actualizar()

                End If

                Exit Sub

            End If

            ' Without a drag, a right click picks its menu by what is under the cursor: a point
            ' first, then a link, then empty space.
            If e.Button = Windows.Forms.MouseButtons.Right And Not V2_MovimientoIniciado Then

                Dim PuntoCercano As ClsPuntoPantalla
                Dim VinculoCercano As ClsPuntoAlineado

                PuntoCercano = GetPuntoCercanoSeleccion(e.X - Width/2, Height/2 - e.Y)

                If PuntoCercano Is Nothing Then

                    ' Passing True narrows the link tolerance from 29 to 5.8 pixels, so the cursor
                    ' must be almost on the link.
                    VinculoCercano = GetVinculoAlineado(e.X - Width/2, Height/2 - e.Y, True)

                    If VinculoCercano Is Nothing Then

                        V2_PosClicX = e.X
                        V2_PosClicY = e.Y

                        ' Adding Vista.OffsetX and OffsetY converts coordinates taken less the pan
                        ' offset back to control coordinates for the menu.
                        CM_Vacio.Show(Me, New Point(e.X + Vista.OffsetX, e.Y + Vista.OffsetY))

                    Else

                        V2_VinculoSeleccionado = VinculoCercano.Vinculo

                        CM_Vinculo.Show(Me, New Point(e.X + Vista.OffsetX, e.Y + Vista.OffsetY))

                    End If

                Else

                    MostrarCM(New Point(e.X + Vista.OffsetX, e.Y + Vista.OffsetY))

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' On a left release while drawing, commits the previewed segment from V2_P0 to V2_P1. New
    ''' endpoints get a free Id and Numero and are added, and the link is added unless both
    ''' endpoints already existed and were linked. An endpoint that landed inside an existing link
    ''' splits that link in two. A right release opens the label menu, or the insert-label menu
    ''' after recomputing V2_P0 at the last mouse position.
    ''' </summary>
    Private Sub MouseUpDibujando(ByVal e As System.Windows.Forms.MouseEventArgs)

        If Animando Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Left And V2_Dibujando Then

            If (Not V2_P0 Is Nothing) And (Not V2_P1 Is Nothing) Then

                ' The length is in screen pixels, from the projected positions. For example, (0,0)
                ' to (3,4) gives 5 and is kept, while (0,0) to (3,3) gives about 4.24 and drops
                ' the segment.
                Dim Lado As Double = Sqrt((V2_P0.PuntoMouse.PuntoEstatico.X - V2_P1.PuntoMouse.PuntoEstatico.X)^2 _
                    + (V2_P0.PuntoMouse.PuntoEstatico.Y - V2_P1.PuntoMouse.PuntoEstatico.Y)^2)

                If Lado >= 5 Then

                    BeginUpdate()

                    Dim PA, PB As Punto

                    PA = V2_P0.PuntoMouse.Punto
                    PB = V2_P1.PuntoMouse.Punto

                    ' An endpoint that snapped to an existing point reuses the point already in
                    ' Figura.Puntos instead of adding a new one.
                    If Not V2_P0.PuntoExistente Then
                        PA.Id = BuscarIdLibre()
                        PA.Numero = BuscarNumeroLibre()
                        Figura.Puntos.Add(PA)
                    End If

                    If Not V2_P1.PuntoExistente Then
                        PB.Id = BuscarIdLibre()
                        PB.Numero = BuscarNumeroLibre()
                        Figura.Puntos.Add(PB)
                    End If

                    ' Only two existing points can already be joined, so only then is the list
                    ' searched. Ids are matched in either order, so A-B and B-A count as the same
                    ' link.
                    If V2_P0.PuntoExistente And V2_P1.PuntoExistente Then

                        Dim NuevoVinculo As Boolean = True

                        Dim V As Vinculo
                        For Each V In Figura.Vinculos
                            If (V.PuntoA.Id = PA.Id And V.PuntoB.Id = PB.Id) _
                                Or (V.PuntoA.Id = PB.Id And V.PuntoB.Id = PA.Id) Then
                                NuevoVinculo = False
                                Exit For
                            End If
                        Next

                        If NuevoVinculo Then
                            Figura.Vinculos.Add(New Vinculo(PA, PB))
                        End If

                    Else

                        Figura.Vinculos.Add(New Vinculo(PA, PB))

                    End If

                    ' V2_P0.Vinculo is set when the start snapped onto the inside of a link; that
                    ' link C-D is replaced by A-C and A-D, so the new point becomes a joint of it.
                    If V2_P0.Vinculo IsNot Nothing Then

                        Dim PC, PD As Punto

                        PC = V2_P0.Vinculo.Vinculo.PuntoA
                        PD = V2_P0.Vinculo.Vinculo.PuntoB

                        Figura.Vinculos.Add(New Vinculo(PA, PC))
                        Figura.Vinculos.Add(New Vinculo(PA, PD))
                        Figura.Vinculos.Remove(V2_P0.Vinculo.Vinculo)

                    End If

                    If V2_P1.Vinculo IsNot Nothing Then

                        Dim PC, PD As Punto

                        PC = V2_P1.Vinculo.Vinculo.PuntoA
                        PD = V2_P1.Vinculo.Vinculo.PuntoB

                        Figura.Vinculos.Add(New Vinculo(PB, PC))
                        Figura.Vinculos.Add(New Vinculo(PB, PD))
                        Figura.Vinculos.Remove(V2_P1.Vinculo.Vinculo)

                    End If

                End If

                ' The endpoints are cleared once the segment has been handled, whether or not it
                ' was long enough.
                V2_P0 = Nothing
                V2_P1 = Nothing
                EndUpdate()

            End If
            V2_Dibujando = False
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The label lookup takes the raw event coordinates, not the centre-origin ones the
            ' point and link lookups use.
            V2_EtiquetaSeleccionada = GetEtiquetaCercana(e.X, e.Y)
            If Not V2_EtiquetaSeleccionada Is Nothing Then
                CM_Etiqueta.Show(Me, New Point(e.X + Vista.OffsetX, e.Y + Vista.OffsetY))
            Else
                ' Uses the last position stored by MouseMoveDibujando rather than this event's
                ' position.
                V2_P0 = GetPuntoAlineado(V2_PosMouseX - Width/2, Height/2 - V2_PosMouseY, False)
                CM_InsertarEtiqueta.Show(Me, New Point(e.X + Vista.OffsetX, e.Y + Vista.OffsetY))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clearing the flag is enough; MouseMoveRotando rotates only while V2_Rotando is true.
    ''' </summary>
    Private Sub MouseUpRotando(ByVal e As System.Windows.Forms.MouseEventArgs)

        V2_Rotando = False

    End Sub

    ''' <summary>
    ''' Clearing the flag is enough; MouseMoveTransladando pans only while V2_Desplazando is true.
    ''' </summary>
    Private Sub MouseUpTransladando(ByVal e As System.Windows.Forms.MouseEventArgs)

        V2_Desplazando = False

    End Sub

    ''' <summary>
    ''' Each click on a point that has no new number yet gives it V2_IndiceNumeracion and advances
    ''' the counter. Points already numbered are ignored, so each point is numbered at most once.
    ''' When the counter reaches Figura.Puntos.Count, the mode switches to Rotar. For example, with
    ''' four points and the counter starting at 0, the fourth click sets NumeroNuevo 3 and the
    ''' counter becomes 4.
    ''' </summary>
    Private Sub MouseUpNumerando(ByVal e As System.Windows.Forms.MouseEventArgs)

        If Animando Then Exit Sub

        Dim Punto As ClsPuntoPantalla = GetPuntoCercanoSeleccion(e.X - Width/2, Height/2 - e.Y)

        If Not Punto Is Nothing AndAlso Not Punto.Punto.NumeroNuevoSeteado Then

            V2_NumeracionComenzada = True

            Punto.Punto.NumeroNuevo = V2_IndiceNumeracion
            V2_IndiceNumeracion += 1
            Punto.Punto.NumeroNuevoSeteado = True

            If V2_IndiceNumeracion = Figura.Puntos.Count Then
                ModoOperacion = EnuModoOperacion.Rotar
            Else
                Actualizar()
                Cursor = Cursors.Default
            End If

        End If

    End Sub

    Private Sub Animador3D_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' This copy of the event has the pan offset subtracted, so positions line up with the
        ' figure as drawn. Rotation and panning get the raw event because they work on differences
        ' between successive positions, and panning changes the offset itself.
        Dim NewMGArgs As MouseEventArgs = New MouseEventArgs(e.Button, e.Clicks, e.X - Me.Vista.OffsetX, e.Y - Me.Vista.OffsetY, e.Delta)

        Select Case ModoOperacion
            Case EnuModoOperacion.Rotar : MouseMoveRotando(e)
            Case EnuModoOperacion.Seleccionar : MouseMoveSeleccionando(NewMGArgs)
            Case EnuModoOperacion.Mover : MouseMoveSeleccionando(NewMGArgs)
            Case EnuModoOperacion.Dibujar : MouseMoveDibujando(NewMGArgs)
            Case EnuModoOperacion.Transladar : MouseMoveTransladando(e)
            Case EnuModoOperacion.Numerar : MouseMoveNumerando(NewMGArgs)
        End Select

    End Sub

    ''' <summary>
    ''' Shows a hand cursor over any point, numbered yet or not, and the default cursor elsewhere.
    ''' </summary>
    Private Sub MouseMoveNumerando(ByVal e As System.Windows.Forms.MouseEventArgs)

        If Animando Then Exit Sub

        Dim Punto As ClsPuntoPantalla = GetPuntoCercanoSeleccion(e.X - Width/2, Height/2 - e.Y)

        If Punto Is Nothing Then
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.Hand
        End If

    End Sub

    ''' <summary>
    ''' While a left press on empty canvas is held, the rubber band between the press and the mouse
    ''' selects the points inside it, added to those held before a Shift press. While a move is
    ''' held, every moved point goes to its start position plus the displacement of the reference
    ''' point along the axis nearest the mouse.
    ''' </summary>
    Private Sub MouseMoveSeleccionando(ByVal e As System.Windows.Forms.MouseEventArgs)

        If Animando Then Exit Sub

        If V2_Seleccionando Then

            ' The rectangle is normalised so the band works in any drag direction: click (100,50)
            ' and mouse (40,80) give a rectangle at (40,50) sized 60 by 30.
            V2_RecSeleccionando = New Rectangle(Min(V2_PosClicX, e.X), Min(V2_PosClicY, e.Y), _
                Abs(e.X - V2_PosClicX), Abs(e.Y - V2_PosClicY))

            BeginUpdate()
            ' The selection is rebuilt from the pre-press set on every move, so points leave it
            ' again when the band shrinks away from them.
            PuntosSeleccionados.Clear()
            For Each P As ClsPuntoPantalla In V2_PuntosSeleccionadosAnteriores
                PuntosSeleccionados.Add(P)
            Next
            ' The rectangle is in control coordinates less the pan offset, as the click was.
            Dim Rec As RectangleF = V2_RecSeleccionando
            For Each P As ClsPuntoPantalla In Figura.PuntosPantalla
                ' Static positions are centre-origin with Y up, so Width/2 + X and Height/2 - Y
                ' map them back to the rectangle's coordinates.
                If Rec.Contains(Width/2 + P.PuntoEstatico.X, Height/2 - P.PuntoEstatico.Y) _
                    AndAlso Not PuntosSeleccionados.Contains(P) Then
                    PuntosSeleccionados.Add(P)
                End If
            Next
            ' Keeps the current primary point when it is still selected, otherwise takes the first
            ' selected one.
            If PuntosSeleccionados.Count = 0 Then
                PuntoSeleccionado = Nothing
            ElseIf Not PuntosSeleccionados.Contains(PuntoSeleccionado) Then
                PuntoSeleccionado = PuntosSeleccionados(0)
            End If
            EndUpdate()

        ElseIf V2_Moviendo Then

            ' The move event that follows the press itself does not start a move.
            V2_CantEventosMove += 1
            If V2_CantEventosMove < 2 Then Exit Sub
            V2_MovimientoIniciado = True

            ' Snaps the cursor onto whichever world axis through the reference point lies closest
            ' on screen, so a drag moves along one axis at a time.
            Dim Alineado As ClsPuntoAlineado = GetCoordenadaAlineada(V2_PuntoRefParaMov, e.X - Width/2, Height/2 - e.Y)
            If Alineado Is Nothing Then Exit Sub

            Dim DX As Single = Alineado.PuntoMouse.Punto.X - V2_PuntoRefParaMov.Punto.X
            Dim DY As Single = Alineado.PuntoMouse.Punto.Y - V2_PuntoRefParaMov.Punto.Y
            Dim DZ As Single = Alineado.PuntoMouse.Punto.Z - V2_PuntoRefParaMov.Punto.Z

            BeginUpdate()
            ' Each position is recomputed from its backup plus the total displacement rather than
            ' added to the last position, so repeated moves do not accumulate.
            For i As Integer = 0 To V2_PuntosSeleccionadosMovidos.Count - 1
                V2_PuntosSeleccionadosMovidos(i).Punto.X = ValidarCoordenadasPunto(V2_PuntosSeleccionadosBackUp(i).Punto.X + DX)
                V2_PuntosSeleccionadosMovidos(i).Punto.Y = ValidarCoordenadasPunto(V2_PuntosSeleccionadosBackUp(i).Punto.Y + DY)
                V2_PuntosSeleccionadosMovidos(i).Punto.Z = ValidarCoordenadasPunto(V2_PuntosSeleccionadosBackUp(i).Punto.Z + DZ)
            Next
            EndUpdate()

        End If

    End Sub

    ''' <summary>
    ''' Tracks the cursor for the drawing preview. Before a segment is started it snaps the
    ''' candidate start V2_P0; during one it snaps the end V2_P1 with the second-point rules of
    ''' GetPuntoAlineado.
    ''' </summary>
    Private Sub MouseMoveDibujando(ByVal e As System.Windows.Forms.MouseEventArgs)

        V2_PosMouseY = e.Y
        V2_PosMouseX = e.X

        Dim rgDibujo As New Region()

        If V2_Dibujando Then

            V2_P1 = GetPuntoAlineado(V2_PosMouseX - Width/2, Height/2 - V2_PosMouseY, True)

        Else

            V2_P0 = GetPuntoAlineado(V2_PosMouseX - Width/2, Height/2 - V2_PosMouseY, False)

        End If

        Actualizar()

    End Sub

    ''' <summary>
    ''' While V2_Rotando is true, vertical mouse movement changes Tita and horizontal movement
    ''' changes Phi, both in degrees and kept in [0, 360).
    ''' </summary>
    Private Sub MouseMoveRotando(ByVal e As MouseEventArgs)

        If V2_Rotando Then

            ' Vertical pixels are scaled by 0.5*|cos Tita| + 0.05, so a 10-pixel move gives 5.5 at
            ' Tita 0 but only 0.5 at Tita 90.
            Dim dTita As Single = (e.Y - V2_PosClicY)*(0.5*Abs(Cos(Vista.AnguloTita * Math.PI/180)) + 0.05)
            Dim GradosTita As Integer
            ' Rounding away from zero makes any nonzero movement turn at least one degree: 5.5
            ' becomes 6 and -0.5 becomes -1.
            If dTita < 0 Then
                GradosTita = Math.Floor(dTita)
            Else
                GradosTita = Math.Ceiling(dTita)
            End If
            Vista.BeginUpdate()
            Dim Tita As Single = Vista.AnguloTita + GradosTita
            Dim Phi As Single = Vista.AnguloPhi
            ' Mod keeps the sign of the dividend in VB, so negatives are wrapped: -10 Mod 360 is
            ' -10, which becomes 350.
            Tita = Tita Mod 360
            If Tita < 0 Then Tita += 360
            ' Phi changes one degree per horizontal pixel. The sign depends on which half of the
            ' circle Tita is in and on whether the mouse is below the middle of the control.
            If Tita < 180 Then
                If e.Y > Me.Height/2 Then
                    Phi += e.X - V2_PosClicX
                Else
                    Phi -= e.X - V2_PosClicX
                End If
            Else
                If e.Y > Me.Height/2 Then
                    Phi -= e.X - V2_PosClicX
                Else
                    Phi += e.X - V2_PosClicX
                End If
            End If
            Phi = Phi Mod 360
            If Phi < 0 Then Phi += 360
            Vista.SetEjes(Tita, Phi)
            Vista.EndUpdate()
            ' Storing the current position makes each step relative to the previous event, not to
            ' the original press.
            V2_PosClicY = e.Y
            V2_PosClicX = e.X
            Actualizar()

        End If

    End Sub

    Private Sub MouseMoveTransladando(ByVal e As System.Windows.Forms.MouseEventArgs)

        If V2_Desplazando Then
            ' Pans by the pixel difference since the previous event; a move from (100,100) to
            ' (110,95) adds 10 to OffsetX and -5 to OffsetY.
            Me.Vista.OffsetY += e.Y - V2_PosClicY
            Me.Vista.OffsetX += e.X - V2_PosClicX
            V2_PosClicY = e.Y
            V2_PosClicX = e.X
            Actualizar()
        End If

    End Sub

#Region "Alineaciones"

    ''' <summary>
    ''' Resolves a cursor position to the point a drawn segment would use, in priority order. An
    ''' existing point within 10 pixels comes first, then a link or axis-line snap, then the cursor
    ''' unprojected by Transforma.Desproyectar with PuntoExistente left False. For a start point a
    ''' link snap wins over an axis snap; for the end point (BuscandoP1) both are computed and
    ''' compared.
    ''' </summary>
    Private Function GetPuntoAlineado(ByVal MouseX As Integer, ByVal MouseY As Integer, ByVal BuscandoP1 As Boolean) As ClsPuntoAlineado

        Dim Punto As ClsPuntoPantalla = GetPuntoCercanoDibujo(MouseX, MouseY)

        If Not Punto Is Nothing Then

            Dim PuntoAlineado As New ClsPuntoAlineado
            PuntoAlineado.PuntoMouse = Punto
            PuntoAlineado.PuntoExistente = True
            Return PuntoAlineado

        End If

        If BuscandoP1 Then

            Dim VinculoAlineado As ClsPuntoAlineado = GetVinculoAlineado(MouseX, MouseY, BuscandoP1)
            Dim RectaAlineada As ClsPuntoAlineado = GetRectaAlineadaP1(MouseX, MouseY)

            If VinculoAlineado Is Nothing Then Return RectaAlineada

            If RectaAlineada Is Nothing Then Return VinculoAlineado

            Dim DistVinculo, DistRecta As Single

            DistVinculo = Sqrt((VinculoAlineado.PuntoMouse.PuntoEstatico.X - MouseX)^2 _
                + (VinculoAlineado.PuntoMouse.PuntoEstatico.Y - MouseY)^2)

            DistRecta = Sqrt((RectaAlineada.PuntoMouse.PuntoEstatico.X - MouseX)^2 _
                + (RectaAlineada.PuntoMouse.PuntoEstatico.Y - MouseY)^2)

            ' The axis line is preferred unless its point is more than 10 pixels farther from the
            ' cursor than the link's. With 3 pixels to the link, an axis distance of 12 still wins
            ' and 14 does not.
            If DistRecta < DistVinculo + 10 Then
                Return RectaAlineada

            Else
                Return VinculoAlineado
            End If

        Else

            'Punto Alineado al vinculo mas cercano
            Dim VinculoAlineado As ClsPuntoAlineado = GetVinculoAlineado(MouseX, MouseY, BuscandoP1)
            If Not VinculoAlineado Is Nothing Then Return VinculoAlineado

            'Punto sobre recta que pase por dos puntos existentes que estan en el mismo eje que el punto mas cercano
            Dim RectaAlineada As ClsPuntoAlineado = GetRectaAlineada(MouseX, MouseY)
            If Not RectaAlineada Is Nothing Then
                Return RectaAlineada
            End If

        End If

        'Punto sin considerar ninguna condición por lo tanto no existe y es sobre el plano
        Dim PuntoDefault As New ClsPuntoAlineado
        PuntoDefault.PuntoMouse = Transforma.Desproyectar(MouseX, MouseY, Vista)
        Return PuntoDefault

    End Function

    ''' <summary>
    ''' Returns the first point in list order whose projected position is strictly inside a 20 by 20
    ''' square centred on (X,Y); a point at (5,5) matches X from -4 to 14.
    ''' </summary>
    Private Function GetPuntoCercanoDibujo(ByVal X As Integer, ByVal Y As Integer) As ClsPuntoPantalla

        For Each PuntoPantalla As ClsPuntoPantalla In Figura.PuntosPantalla

            With PuntoPantalla.PuntoEstatico
                If .X + 10 > X And PuntoPantalla.PuntoEstatico.X - 10 < X _
                 And PuntoPantalla.PuntoEstatico.Y + 10 > Y And PuntoPantalla.PuntoEstatico.Y - 10 < Y Then Return PuntoPantalla
            End With

        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Projects the cursor offset from P onto Vector, the on-screen direction of one world axis,
    ''' with kx, ky, kz picking that axis. The cross product over |Vector| gives the perpendicular
    ''' distance and the dot product over |Vector| the distance along it. With Vector (3,4) and
    ''' offset (6,8), perpendicular is 0, parallel is 10 and FactorP is 2. The new point moves from
    ''' P along that axis by FactorP divided by SemiEjeMenor times that axis's zoom over
    ''' AMP_EST_MAX. It is then clamped to MAXIMUM_VALUE_PUNTOS in magnitude and rounded to whole
    ''' units.
    ''' </summary>
    Private Function GetDistanciaARecta(ByVal P As ClsPuntoPantalla, ByVal X As Integer, ByVal Y As Integer, 
            ByVal Vector As PointF, ByVal kx As Single, ByVal ky As Single, ByVal kz As Single) As ClsPuntoAlineado

        ' An axis seen end-on has no screen direction to project onto, so no candidate is
        ' produced.
        If Abs(Vector.X) < 0.00001 And Abs(Vector.Y) < 0.00001 Then Return Nothing

        Dim OffsetX As Single = X - P.PuntoEstatico.X
        Dim OffsetY As Single = Y - P.PuntoEstatico.Y

        Dim DistPerpendicular As Single _
            = (-Vector.y*OffsetX + Vector.x*OffsetY)/Sqrt(Vector.x^2 + Vector.y^2)

        Dim DistParalela As Single _
            = (Vector.x*OffsetX + Vector.y*OffsetY)/Sqrt(Vector.x^2 + Vector.y^2)

        Dim PuntoAlineado As New ClsPuntoAlineado
        ' Distances are stored unsigned for comparison, while FactorP keeps the sign so the point
        ' can fall on either side of P.
        PuntoAlineado.DistanciaPerpendicular = Abs(DistPerpendicular)
        PuntoAlineado.DistanciaParalela = Abs(DistParalela)
        PuntoAlineado.PuntoCercano = P

        Dim FactorP As Single = DistParalela/Sqrt(Vector.x^2 + Vector.y^2)

        Dim Punto As New Punto
        Punto.X = Min(PARAMETROS.MAXIMUM_VALUE_PUNTOS, (Max(-PARAMETROS.MAXIMUM_VALUE_PUNTOS, (P.Punto.X + FactorP*kx/((Vista.SemiEjeMenor*Vista.ZoomX/PARAMETROS.AMP_EST_MAX))))))
        Punto.Y = Min(PARAMETROS.MAXIMUM_VALUE_PUNTOS, (Max(-PARAMETROS.MAXIMUM_VALUE_PUNTOS, (P.Punto.Y + FactorP*ky/((Vista.SemiEjeMenor*Vista.ZoomY/PARAMETROS.AMP_EST_MAX))))))
        Punto.Z = Min(PARAMETROS.MAXIMUM_VALUE_PUNTOS, (Max(-PARAMETROS.MAXIMUM_VALUE_PUNTOS, (P.Punto.Z + FactorP*kz/((Vista.SemiEjeMenor*Vista.ZoomZ/PARAMETROS.AMP_EST_MAX))))))
        Punto.X = Math.Round(Punto.X)
        Punto.Y = Math.Round(Punto.Y)
        Punto.Z = Math.Round(Punto.Z)
        PuntoAlineado.PuntoMouse = New ClsPuntoPantalla(Punto, Vista)
        PuntoAlineado.PuntoExistente = False

        Return PuntoAlineado

    End Function

    ''' <summary>
    ''' Searches the three axis lines through every existing point for the one the cursor is
    ''' nearest. A candidate is accepted when its perpendicular distance is under the best so far
    ''' plus 1, starting from 30, and it is closer along its own axis than earlier accepted
    ''' candidates on that axis. The perpendicular bound is shared by all axes and tightens to each
    ''' accepted candidate. Returns Nothing when no line passes within 31 pixels.
    ''' </summary>
    Private Function GetRectaAlineada(ByVal MouseX As Integer, ByVal MouseY As Integer) As ClsPuntoAlineado

        Dim PX As ClsPuntoAlineado = Nothing
        Dim PY As ClsPuntoAlineado = Nothing
        Dim PZ As ClsPuntoAlineado = Nothing
        Dim PuntoAlineado As ClsPuntoAlineado = Nothing
        Dim DistParalelaX As Single = Single.MaxValue
        Dim DistParalelaY As Single = Single.MaxValue
        Dim DistParalelaZ As Single = Single.MaxValue
        Dim MaxDPerp As Single = 30

        For Each P As ClsPuntoPantalla In Figura.PuntosPantalla

            PX = GetDistanciaARecta(P, MouseX, MouseY, Vista.VectorX, 1, 0, 0)
            PY = GetDistanciaARecta(P, MouseX, MouseY, Vista.VectorY, 0, 1, 0)
            PZ = GetDistanciaARecta(P, MouseX, MouseY, Vista.VectorZ, 0, 0, 1)

            If (Not IsNothing(PX)) AndAlso PX.DistanciaPerpendicular < MaxDPerp + 1 _
                AndAlso PX.DistanciaParalela < DistParalelaX Then

                PuntoAlineado = PX
                MaxDPerp = PX.DistanciaPerpendicular
                DistParalelaX = PX.DistanciaParalela

            End If
            If (Not IsNothing(PY)) AndAlso PY.DistanciaPerpendicular < MaxDPerp + 1 _
                AndAlso PY.DistanciaParalela < DistParalelaY Then

                PuntoAlineado = PY
                MaxDPerp = PY.DistanciaPerpendicular
                DistParalelaY = PY.DistanciaParalela

            End If
            If (Not IsNothing(PZ)) AndAlso PZ.DistanciaPerpendicular < MaxDPerp + 1 _
                AndAlso PZ.DistanciaParalela < DistParalelaZ Then

                PuntoAlineado = PZ
                MaxDPerp = PZ.DistanciaPerpendicular
                DistParalelaZ = PZ.DistanciaParalela

            End If

        Next

        Return PuntoAlineado

    End Function

    ''' <summary>
    ''' Snaps the end of a segment along an axis through the start V2_P0, so V2_P0 must be set. The
    ''' axis with the smallest perpendicular distance is chosen, a later axis winning ties within 1
    ''' pixel. The free coordinate is then matched to an existing point that shares one of the other
    ''' two coordinates, if the matched position lies near the plain axis point. A matched position
    ''' on top of an existing point returns that point instead.
    ''' </summary>
    Private Function GetRectaAlineadaP1(ByVal MouseX As Integer, ByVal MouseY As Integer) As ClsPuntoAlineado

        Dim RectaAlineada As ClsPuntoAlineado = Nothing
        Dim PuntoAlineado As ClsPuntoAlineado = Nothing
        Dim PuntoExistenteCercano As ClsPuntoPantalla
        Dim DistPerpendicular As Single = Single.MaxValue
        Dim MaxDPerp As Single
        Dim MenorDistPerp As Single
        Dim MenorDistVinculo As Single
        Dim DistPerpAux As Single

        RectaAlineada = GetDistanciaARecta(V2_P0.PuntoMouse, MouseX, MouseY, Vista.VectorX, 1, 0, 0)
        Dim LibreX, LibreY, LibreZ As Boolean
        If Not IsNothing(RectaAlineada) AndAlso RectaAlineada.DistanciaPerpendicular < DistPerpendicular + 1 Then

            PuntoAlineado = RectaAlineada
            DistPerpendicular = RectaAlineada.DistanciaPerpendicular
            LibreX = True
            LibreY = False
            LibreZ = False

        End If

        RectaAlineada = GetDistanciaARecta(V2_P0.PuntoMouse, MouseX, MouseY, Vista.VectorY, 0, 1, 0)
        If Not IsNothing(RectaAlineada) AndAlso RectaAlineada.DistanciaPerpendicular < DistPerpendicular + 1 Then

            PuntoAlineado = RectaAlineada
            DistPerpendicular = RectaAlineada.DistanciaPerpendicular
            LibreX = False
            LibreY = True
            LibreZ = False

        End If

        RectaAlineada = GetDistanciaARecta(V2_P0.PuntoMouse, MouseX, MouseY, Vista.VectorZ, 0, 0, 1)
        If Not IsNothing(RectaAlineada) AndAlso RectaAlineada.DistanciaPerpendicular < DistPerpendicular + 1 Then

            PuntoAlineado = RectaAlineada
            DistPerpendicular = RectaAlineada.DistanciaPerpendicular
            LibreX = False
            LibreY = False
            LibreZ = True

        End If

        MaxDPerp = 10

        PuntoExistenteCercano = PuntoAlineado.PuntoMouse
        MenorDistVinculo = Single.MaxValue
        PuntoAlineado.PuntoCercano = Nothing

        For Each P As ClsPuntoPantalla In Figura.PuntosPantalla

            Dim PuntoCoincide As Boolean = False

            Dim XReal As Single = PuntoAlineado.PuntoMouse.Punto.X
            Dim YReal As Single = PuntoAlineado.PuntoMouse.Punto.Y
            Dim ZReal As Single = PuntoAlineado.PuntoMouse.Punto.Z

            ' Only the chosen axis coordinate is replaced by P's; with X free, candidate (7,0,0)
            ' and point (5,0,3) share Y, giving (5,0,0).
            If LibreX Then
                XReal = P.Punto.X
                PuntoCoincide = Abs(YReal - P.Punto.Y) < 1 Or Abs(ZReal - P.Punto.Z) < 1
            End If

            If LibreY Then
                YReal = P.Punto.Y
                PuntoCoincide = Abs(XReal - P.Punto.X) < 1 Or Abs(ZReal - P.Punto.Z) < 1
            End If

            If LibreZ Then
                ZReal = P.Punto.Z
                PuntoCoincide = Abs(XReal - P.Punto.X) < 1 Or Abs(YReal - P.Punto.Y) < 1
            End If

            If PuntoCoincide Then

                Dim Punto As New Punto
                Punto.X = XReal
                Punto.Y = YReal
                Punto.Z = ZReal
                Dim PuntoPantallaAlineado As New ClsPuntoPantalla(Punto, Vista)

                DistPerpAux = Sqrt((PuntoPantallaAlineado.PuntoEstatico.X - PuntoAlineado.PuntoMouse.PuntoEstatico.X)^2 _
                    + (PuntoPantallaAlineado.PuntoEstatico.Y - PuntoAlineado.PuntoMouse.PuntoEstatico.Y)^2)

                MenorDistPerp = Sqrt((P.PuntoEstatico.X - PuntoAlineado.PuntoMouse.PuntoEstatico.X)^2 _
                    + (P.PuntoEstatico.Y - PuntoAlineado.PuntoMouse.PuntoEstatico.Y)^2)

                ' The matched position must stay within MaxDPerp + 1 screen pixels of the axis
                ' point, starting from 11. P may be at most 1 pixel farther from it than the best
                ' match so far, and both bounds tighten with each accepted match.
                If DistPerpAux < MaxDPerp + 1 And MenorDistPerp - 1 < MenorDistVinculo Then
                    PuntoExistenteCercano = PuntoPantallaAlineado
                    MaxDPerp = DistPerpAux
                    MenorDistVinculo = MenorDistPerp
                    PuntoAlineado.PuntoCercano = P
                End If

            End If

        Next

        ' If the snapped position lies on an existing point, it becomes that point and is marked
        ' existing; otherwise the GetVinculoAlineado overload taking a screen position is asked
        ' for a link there.
        Dim PuntoExistenteRealAux As ClsPuntoPantalla _
            = GetPuntoCercanoDibujo(PuntoExistenteCercano.PuntoEstatico.X, PuntoExistenteCercano.PuntoEstatico.Y)

        If PuntoExistenteRealAux Is Nothing Then
            PuntoAlineado.PuntoMouse = PuntoExistenteCercano
            PuntoAlineado.Vinculo = GetVinculoAlineado(PuntoExistenteCercano.PuntoEstatico)
        Else
            PuntoAlineado.PuntoExistente = True
            PuntoAlineado.PuntoMouse = PuntoExistenteRealAux
        End If

        Return PuntoAlineado

    End Function

    ''' <summary>
    ''' Picks the one of the three axis lines through PCentro with the smallest perpendicular
    ''' distance to the cursor, with no distance limit. Ties go to the earlier axis, X before Y
    ''' before Z. Returns Nothing only when all three axes are seen end-on.
    ''' </summary>
    Private Function GetCoordenadaAlineada(ByVal PCentro As ClsPuntoPantalla, ByVal MouseX As Integer, 
            ByVal MouseY As Integer) As ClsPuntoAlineado

        Dim PX As ClsPuntoAlineado = Nothing
        Dim PY As ClsPuntoAlineado = Nothing
        Dim PZ As ClsPuntoAlineado = Nothing
        Dim PuntoAlineado As ClsPuntoAlineado = Nothing
        Dim DistPerpendicular As Single = Single.MaxValue

        PX = GetDistanciaARecta(PCentro, MouseX, MouseY, Vista.VectorX, 1, 0, 0)
        PY = GetDistanciaARecta(PCentro, MouseX, MouseY, Vista.VectorY, 0, 1, 0)
        PZ = GetDistanciaARecta(PCentro, MouseX, MouseY, Vista.VectorZ, 0, 0, 1)

        If (Not IsNothing(PX)) AndAlso PX.DistanciaPerpendicular < DistPerpendicular Then

            PuntoAlineado = PX
            DistPerpendicular = PX.DistanciaPerpendicular

        End If
        If (Not IsNothing(PY)) AndAlso PY.DistanciaPerpendicular < DistPerpendicular Then

            PuntoAlineado = PY
            DistPerpendicular = PY.DistanciaPerpendicular

        End If
        If (Not IsNothing(PZ)) AndAlso PZ.DistanciaPerpendicular < DistPerpendicular Then

            PuntoAlineado = PZ
            DistPerpendicular = PZ.DistanciaPerpendicular

        End If

        Return PuntoAlineado

    End Function

    ''' <summary>
    ''' Projects the cursor onto link V between its endpoints' screen positions. FactorP is the
    ''' fraction of the way from A to B, and only strictly inner points (0 &lt; FactorP &lt; 1) give
    ''' a result, leaving the ends to point snapping. The world point is interpolated between the
    ''' endpoints, then rounded only when at least two coordinates are already whole. For example, A
    ''' (0,0,0) and B (10,0,4) at 0.3 give (3,0,1.2); two coordinates are whole, so it becomes
    ''' (3,0,1).
    ''' </summary>
    Private Function GetDistanciaAVinculo(ByVal V As ClsVinculoPantalla, ByVal X As Integer, 
            ByVal Y As Integer) As ClsPuntoAlineado

        Dim Recta As PointF = New PointF(V.PuntoB.PuntoEstatico.X - V.PuntoA.PuntoEstatico.X, V.PuntoB.PuntoEstatico.Y _
            - V.PuntoA.PuntoEstatico.Y)

        If Abs(Recta.X) < 0.00001 And Abs(Recta.Y) < 0.00001 Then Return Nothing

        Dim OffsetX As Single = X - V.PuntoA.PuntoEstatico.X
        Dim OffsetY As Single = Y - V.PuntoA.PuntoEstatico.Y

        Dim DistPerpendicular As Single = (-Recta.y*OffsetX + Recta.x*OffsetY)/Sqrt(Recta.x^2 + Recta.y^2)
        Dim DistParalela As Single = (Recta.x*OffsetX + Recta.y*OffsetY)/Sqrt(Recta.x^2 + Recta.y^2)

        Dim PuntoAlineado As New ClsPuntoAlineado
        PuntoAlineado.Vinculo = V
        PuntoAlineado.DistanciaPerpendicular = Abs(DistPerpendicular)
        PuntoAlineado.DistanciaParalela = Abs(DistParalela)

        Dim FactorP As Single = DistParalela/Sqrt(Recta.x^2 + Recta.y^2)
        If FactorP < 1 And FactorP > 0 Then

            Dim Punto As New Punto
            Punto.X = V.PuntoA.Punto.X + FactorP*(V.PuntoB.Punto.X - V.PuntoA.Punto.X)
            Punto.Y = V.PuntoA.Punto.Y + FactorP*(V.PuntoB.Punto.Y - V.PuntoA.Punto.Y)
            Punto.Z = V.PuntoA.Punto.Z + FactorP*(V.PuntoB.Punto.Z - V.PuntoA.Punto.Z)

            Dim X1, Y1, Z1 As Single

            X1 = Math.Round(Punto.X)
            Y1 = Math.Round(Punto.Y)
            Z1 = Math.Round(Punto.Z)

            Dim Coincidencia As Integer = 0

            If Abs(Punto.X - X1) < 0.00001 Then Coincidencia += 1
            If Abs(Punto.Y - Y1) < 0.00001 Then Coincidencia += 1
            If Abs(Punto.Z - Z1) < 0.00001 Then Coincidencia += 1

            If Coincidencia > 1 Then
                Punto.X = X1
                Punto.Y = Y1
                Punto.Z = Z1
            End If

            PuntoAlineado.PuntoMouse = New ClsPuntoPantalla(Punto, Vista)
            PuntoAlineado.PuntoExistente = False

            Return PuntoAlineado

        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the link whose inner part passes closest to the cursor, within 29 pixels, or within
    ''' 5.8 when BuscandoP1 is True. The limit tightens to each match and the test is strict, so the
    ''' first link in list order wins ties.
    ''' </summary>
    Private Function GetVinculoAlineado(ByVal MouseX As Integer, ByVal MouseY As Integer, 
            ByVal BuscandoP1 As Boolean) As ClsPuntoAlineado

        Dim PuntoAlineado As ClsPuntoAlineado = Nothing
        Dim PuntoAlineadoAux As ClsPuntoAlineado
        Dim MaxDPerp As Single = 29

        If BuscandoP1 Then
            MaxDPerp /= 5
        End If

        For Each V As ClsVinculoPantalla In Figura.VinculosPantalla

            PuntoAlineadoAux = GetDistanciaAVinculo(V, MouseX, MouseY)

            If Not PuntoAlineadoAux Is Nothing AndAlso PuntoAlineadoAux.DistanciaPerpendicular < MaxDPerp Then

                MaxDPerp = PuntoAlineadoAux.DistanciaPerpendicular
                PuntoAlineado = PuntoAlineadoAux

            End If

        Next

        Return PuntoAlineado

    End Function

#End Region

#End Region

End Class
