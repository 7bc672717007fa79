' Adds screen hit-testing, label placement, mouse-wheel zoom and keyboard handling to Animador3D,
' and passes on the figure's events. Screen positions in PuntoEstatico are matched against the
' cursor to find points, links and labels. Label placement fits the cursor offset as a mix of two
' projected axis directions through a small least-squares solver. That solver keeps its working
' state in the shared fields CantParametros, MatrizX, MatrizY and ParametrosEst, so each solve
' must call CargarMatrizX, then CargarMatrizY, then EstimarParametros, and read ParametrosEst
' before the next solve. Key presses switch ModoOperacion and edit the selected points or link,
' and they are refused while a mouse operation is in progress.
Imports Dalnolix.MAINTraqODS

Partial Public Class Animador3D
    Inherits GraficadorBase

#Region "Figura"

#End Region

#Region "Bandera"

#End Region

#Region "Eventos"

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Returns the first screen link whose segment passes within one pixel of P, checked in
    ''' Figura.VinculosPantalla order, or Nothing when no link is that close.
    ''' </summary>
    Private Function GetVinculoAlineado(ByVal P As PointF) As ClsVinculoPantalla

        For Each VinculoAux As ClsVinculoPantalla In Figura.VinculosPantalla
            Dim VectorA As PointF = New PointF(VinculoAux.PuntoB.PuntoEstatico.X - VinculoAux.PuntoA.PuntoEstatico.X, VinculoAux.PuntoB.PuntoEstatico.Y - VinculoAux.PuntoA.PuntoEstatico.Y)
            Dim XP, YP, VectorEjeAX, VectorEjeBXFDeA, VectorEjeBYFDeA As Single
            ' Links whose two ends fall on the same screen spot have no direction, so they are
            ' skipped to avoid dividing by a zero length.
            If Not (Math.Abs(VectorA.X) < 0.00001 And Math.Abs(VectorA.Y) < 0.00001) Then

                XP = P.X - VinculoAux.PuntoA.PuntoEstatico.X
                YP = P.Y - VinculoAux.PuntoA.PuntoEstatico.Y

                ' Projects P, taken relative to end A, onto the unit vector of the link, giving
                ' the distance along the link, and onto its left normal, giving the signed
                ' perpendicular distance. Dividing again by the length gives the fraction of the
                ' way from A to B.
                VectorEjeBXFDeA = (VectorA.X * XP + VectorA.Y * YP) / Math.Sqrt(Math.Pow(VectorA.X, 2) + Math.Pow(VectorA.Y, 2))
                VectorEjeBYFDeA = (-VectorA.Y * XP + VectorA.X * YP) / Math.Sqrt(Math.Pow(VectorA.X, 2) + Math.Pow(VectorA.Y, 2))
                VectorEjeAX = VectorEjeBXFDeA / Math.Sqrt(Math.Pow(VectorA.X, 2) + Math.Pow(VectorA.Y, 2))


                ' The fraction must lie strictly between 0 and 1 and the perpendicular distance
                ' must be under one pixel. For example, with A=(0,0), B=(10,0) and P=(5,0.5), the
                ' fraction is 0.5 and the distance is 0.5, so the link matches. The ends
                ' themselves (fraction 0 or 1) never match.
                If VectorEjeAX < 1 And VectorEjeAX > 0 And Math.Abs(VectorEjeBYFDeA) < 1 Then
                    Return VinculoAux
                End If
            End If


        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Picks a 3D position for a label near the cursor. It anchors on the screen point closest to
    ''' the mouse and expresses the mouse offset as a move within the XY, XZ or YZ plane through
    ''' that point. With no points at all, the cursor is mapped back with Transforma.Desproyectar.
    ''' </summary>
    Private Function GetPuntoEtiqueta(ByVal MouseX As Integer, ByVal MouseY As Integer) As ClsPuntoPantalla


        ' DistanciaMinima starts at Single.MaxValue so that the first point always becomes the
        ' anchor. The strict comparison keeps the earlier point on ties.
        Dim Distancia, DistanciaMinima As Single
        DistanciaMinima = Single.MaxValue
        Dim VectorDesplazamiento1, VectorDesplazamiento2, VectorDesplazamiento3 As PointF
        Dim hx, hy, hz, z3 As Boolean
        Dim ParametrosEstx() As Double
        Dim PuntoSeleccionadoPresentacion As ClsPuntoPantalla = Nothing
        Dim PuntoEtiqueta As ClsPuntoPantalla = Nothing

        For Each PuntoRecorrido As ClsPuntoPantalla In Figura.PuntosPantalla
            Dim NumPunto As Integer = PuntoRecorrido.Punto.Id

            Distancia = Math.Sqrt(Math.Pow(PuntoRecorrido.PuntoEstatico.X - MouseX, 2) + Math.Pow(PuntoRecorrido.PuntoEstatico.Y - MouseY, 2))

            If Distancia < DistanciaMinima Then

                DistanciaMinima = Distancia

                PuntoSeleccionadoPresentacion = PuntoRecorrido

            End If
        Next

        ' With an empty figure there is nothing to anchor to, so the cursor is mapped straight
        ' back through Desproyectar.
        If PuntoSeleccionadoPresentacion Is Nothing Then Return Transforma.Desproyectar(MouseX, MouseY, Vista)

        Dim UnoHaciaAdelante, UnoHaciaLaDerecha, UnoHaciaArriba As Entity.Punto

        ' These points lie one unit from the camera position along X, Y and Z. Once projected,
        ' their screen positions serve as the axis columns of the fits below.
        UnoHaciaAdelante = New Entity.Punto
        UnoHaciaAdelante.X = 1 + Vista.CamaraX
        UnoHaciaAdelante.Y = 0 + Vista.CamaraY
        UnoHaciaAdelante.Z = 0 + Vista.CamaraZ

        UnoHaciaLaDerecha = New Entity.Punto
        UnoHaciaLaDerecha.X = 0 + Vista.CamaraX
        UnoHaciaLaDerecha.Y = 1 + Vista.CamaraY
        UnoHaciaLaDerecha.Z = 0 + Vista.CamaraZ

        UnoHaciaArriba = New Entity.Punto
        UnoHaciaArriba.X = 0 + Vista.CamaraX
        UnoHaciaArriba.Y = 0 + Vista.CamaraY
        UnoHaciaArriba.Z = 1 + Vista.CamaraZ

        Dim UnoHaciaAdelantePresentacion, UnoHaciaLaDerechaPresentacion, UnoHaciaArribaPresentacion As ClsPuntoPantalla

        UnoHaciaAdelantePresentacion = New ClsPuntoPantalla(UnoHaciaAdelante, Vista)
        UnoHaciaLaDerechaPresentacion = New ClsPuntoPantalla(UnoHaciaLaDerecha, Vista)
        UnoHaciaArribaPresentacion = New ClsPuntoPantalla(UnoHaciaArriba, Vista)

        hx = False
        hy = False
        hz = False
        z3 = False

        ReDim ParametrosEstx(2)

        Try
            CargarMatrizX(UnoHaciaAdelantePresentacion.PuntoEstatico.X, UnoHaciaAdelantePresentacion.PuntoEstatico.Y, UnoHaciaLaDerechaPresentacion.PuntoEstatico.X, UnoHaciaLaDerechaPresentacion.PuntoEstatico.Y, UnoHaciaArribaPresentacion.PuntoEstatico.X, UnoHaciaArribaPresentacion.PuntoEstatico.Y)
            CargarMatrizY(MouseX - PuntoSeleccionadoPresentacion.PuntoEstatico.X, MouseY - PuntoSeleccionadoPresentacion.PuntoEstatico.Y)
            EstimarParametros()
            hx = True
            ParametrosEstx = ParametrosEst

        Catch ex As Exception

        End Try

        ' Each of the following blocks solves the cursor offset from the anchor as a*first column
        ' + b*second column for one pair of axes. A pair whose columns give X'X a determinant of
        ' exactly zero throws inside InvertirMatriz. The exception is swallowed, so that plane's
        ' flag stays False and the plane is skipped.
        Try
            CargarMatrizX(UnoHaciaAdelantePresentacion.PuntoEstatico.X, UnoHaciaAdelantePresentacion.PuntoEstatico.Y, UnoHaciaLaDerechaPresentacion.PuntoEstatico.X, UnoHaciaLaDerechaPresentacion.PuntoEstatico.Y)
            CargarMatrizY(MouseX - PuntoSeleccionadoPresentacion.PuntoEstatico.X, MouseY - PuntoSeleccionadoPresentacion.PuntoEstatico.Y)
            EstimarParametros()
            hy = True
            VectorDesplazamiento1 = New PointF(ParametrosEst(0), ParametrosEst(1))

        Catch ex As Exception

        End Try

        Try

            CargarMatrizX(UnoHaciaAdelantePresentacion.PuntoEstatico.X, UnoHaciaAdelantePresentacion.PuntoEstatico.Y, UnoHaciaArribaPresentacion.PuntoEstatico.X, UnoHaciaArribaPresentacion.PuntoEstatico.Y)
            CargarMatrizY(MouseX - PuntoSeleccionadoPresentacion.PuntoEstatico.X, MouseY - PuntoSeleccionadoPresentacion.PuntoEstatico.Y)
            EstimarParametros()
            hz = True
            VectorDesplazamiento2 = New PointF(ParametrosEst(0), ParametrosEst(1))

        Catch ex As Exception

        End Try

        Try

            CargarMatrizX(UnoHaciaLaDerechaPresentacion.PuntoEstatico.X, UnoHaciaLaDerechaPresentacion.PuntoEstatico.Y, UnoHaciaArribaPresentacion.PuntoEstatico.X, UnoHaciaArribaPresentacion.PuntoEstatico.Y)
            CargarMatrizY(MouseX - PuntoSeleccionadoPresentacion.PuntoEstatico.X, MouseY - PuntoSeleccionadoPresentacion.PuntoEstatico.Y)
            EstimarParametros()
            z3 = True
            VectorDesplazamiento3 = New PointF(ParametrosEst(0), ParametrosEst(1))

        Catch ex As Exception

        End Try

        Dim PuntoMouse As PointF = New PointF(MouseX, MouseY)
        Dim DistanciaEnteraOrigenPrecision As Single = Single.MaxValue, DistanciaVectorDesplazamientoPrecision As Single = Single.MaxValue
        Dim PuntoAux As ClsPuntoPantalla
        Dim OrigenEtiquetaPresentacion1, OrigenEtiquetaPresentacion2, OrigenEtiquetaPresentacion3 As PointF

        ' The XY fit is applied as a 3D move of the anchor in X and Y with Z kept. The moved point
        ' is projected again, so the candidate is judged by where it really lands on screen and
        ' not by the linear fit alone.
        If hy Then
            Dim OrigenEtiqueta As New Entity.Punto
            OrigenEtiqueta.X = PuntoSeleccionadoPresentacion.Punto.X + VectorDesplazamiento1.X
            OrigenEtiqueta.Y = PuntoSeleccionadoPresentacion.Punto.Y + VectorDesplazamiento1.Y
            OrigenEtiqueta.Z = PuntoSeleccionadoPresentacion.Punto.Z
            PuntoAux = New ClsPuntoPantalla(OrigenEtiqueta, Vista)
            OrigenEtiquetaPresentacion1 = PuntoAux.PuntoEstatico
            Distancia = Math.Sqrt(Math.Pow(OrigenEtiquetaPresentacion1.X - PuntoMouse.X, 2) + Math.Pow(OrigenEtiquetaPresentacion1.Y - PuntoMouse.Y, 2))

            ' Candidates are compared in the order XY, XZ, YZ. A later one replaces the current
            ' choice if it lands less than 10 pixels farther from the cursor and its move is less
            ' than 1 unit longer. For example, XY at 3 px with length 5 followed by XZ at 8 px
            ' with length 5.5 passes both tests (8<13, 5.5<6), so XZ wins. Any finite first
            ' candidate passes, because the limits start at Single.MaxValue.
            If Distancia < DistanciaEnteraOrigenPrecision + 10 AndAlso Math.Sqrt(Math.Pow(VectorDesplazamiento1.X, 2) + Math.Pow(VectorDesplazamiento1.Y, 2)) < DistanciaVectorDesplazamientoPrecision + 1 Then
                DistanciaEnteraOrigenPrecision = Distancia
                DistanciaVectorDesplazamientoPrecision = Math.Sqrt(Math.Pow(VectorDesplazamiento1.X, 2) + Math.Pow(VectorDesplazamiento1.Y, 2))
                PuntoEtiqueta = PuntoAux
            End If
        End If

        If hz Then
            Dim OrigenEtiqueta As New Entity.Punto
            OrigenEtiqueta.X = PuntoSeleccionadoPresentacion.Punto.X + VectorDesplazamiento2.X
            OrigenEtiqueta.Y = PuntoSeleccionadoPresentacion.Punto.Y
            OrigenEtiqueta.Z = PuntoSeleccionadoPresentacion.Punto.Z + VectorDesplazamiento2.Y

            PuntoAux = New ClsPuntoPantalla(OrigenEtiqueta, Vista)

            OrigenEtiquetaPresentacion2 = PuntoAux.PuntoEstatico
            Distancia = Math.Sqrt(Math.Pow(OrigenEtiquetaPresentacion2.X - PuntoMouse.X, 2) + Math.Pow(OrigenEtiquetaPresentacion2.Y - PuntoMouse.Y, 2))

            If Distancia < DistanciaEnteraOrigenPrecision + 10 AndAlso Math.Sqrt(Math.Pow(VectorDesplazamiento2.X, 2) + Math.Pow(VectorDesplazamiento2.Y, 2)) < DistanciaVectorDesplazamientoPrecision + 1 Then
                DistanciaEnteraOrigenPrecision = Distancia
                DistanciaVectorDesplazamientoPrecision = Math.Sqrt(Math.Pow(VectorDesplazamiento2.X, 2) + Math.Pow(VectorDesplazamiento2.Y, 2))
                PuntoEtiqueta = PuntoAux
            End If
        End If

        If z3 Then

            Dim OrigenEtiqueta As New Entity.Punto
            OrigenEtiqueta.X = PuntoSeleccionadoPresentacion.Punto.X
            OrigenEtiqueta.Y = PuntoSeleccionadoPresentacion.Punto.Y + VectorDesplazamiento3.X
            OrigenEtiqueta.Z = PuntoSeleccionadoPresentacion.Punto.Z + VectorDesplazamiento3.Y

            PuntoAux = New ClsPuntoPantalla(OrigenEtiqueta, Vista)
            OrigenEtiquetaPresentacion3 = PuntoAux.PuntoEstatico
            Distancia = Math.Sqrt(Math.Pow(OrigenEtiquetaPresentacion3.X - PuntoMouse.X, 2) + Math.Pow(OrigenEtiquetaPresentacion3.Y - PuntoMouse.Y, 2))

            If Distancia < DistanciaEnteraOrigenPrecision + 10 AndAlso Math.Sqrt(Math.Pow(VectorDesplazamiento3.X, 2) + Math.Pow(VectorDesplazamiento3.Y, 2)) < DistanciaVectorDesplazamientoPrecision + 1 Then
                DistanciaEnteraOrigenPrecision = Distancia
                DistanciaVectorDesplazamientoPrecision = Math.Sqrt(Math.Pow(VectorDesplazamiento3.X, 2) + Math.Pow(VectorDesplazamiento3.Y, 2))
                PuntoEtiqueta = PuntoAux
            End If
        End If


        ' Reached when every fit threw or no candidate passed, and falls back to the same
        ' unprojection used for an empty figure.
        If PuntoEtiqueta Is Nothing Then
            PuntoEtiqueta = Transforma.Desproyectar(MouseX, MouseY, Vista)
        End If

        Return PuntoEtiqueta


    End Function

    ''' <summary>
    ''' Each wheel event multiplies or divides the zoom by 1.2, whatever the size of e.Delta. A
    ''' Delta of zero counts as zooming in. While animating, the dynamic zoom is clamped to [0.001,
    ''' 10000]. Otherwise the static zoom is clamped to [1, 10000], so a ZoomX of 1.1 scrolled down
    ''' gives 0.917 and is raised to 1. The three axes are changed inside one Vista update block.
    ''' </summary>
    Private Sub Animador3D_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Vista.BeginUpdate()

                If Animando Then
                    If (e.Delta < 0) Then
                        Vista.ZoomDinamicoX = Math.Max(Vista.ZoomDinamicoX / 1.2, 0.001)
                        Vista.ZoomDinamicoY = Math.Max(Vista.ZoomDinamicoY / 1.2, 0.001)
                        Vista.ZoomDinamicoZ = Math.Max(Vista.ZoomDinamicoZ / 1.2, 0.001)

                    Else
                        Vista.ZoomDinamicoX = Math.Min(Vista.ZoomDinamicoX * 1.2, 10000)
                        Vista.ZoomDinamicoY = Math.Min(Vista.ZoomDinamicoY * 1.2, 10000)
                        Vista.ZoomDinamicoZ = Math.Min(Vista.ZoomDinamicoZ * 1.2, 10000)

                    End If
                Else
                    If (e.Delta < 0) Then
                        Vista.ZoomX = Math.Max(Vista.ZoomX / 1.2, 1)
                        Vista.ZoomY = Math.Max(Vista.ZoomY / 1.2, 1)
                        Vista.ZoomZ = Math.Max(Vista.ZoomZ / 1.2, 1)
                    Else
                        Vista.ZoomX = Math.Min(Vista.ZoomX * 1.2, 10000)
                        Vista.ZoomY = Math.Min(Vista.ZoomY * 1.2, 10000)
                        Vista.ZoomZ = Math.Min(Vista.ZoomZ * 1.2, 10000)
                    End If
                End If


        Vista.EndUpdate()

    End Sub

#Region "Estimaciones"


    ''' <summary>
    ''' Loads a 2x2 design matrix whose columns are the screen (x, y) of two axes. Row 0 holds the x
    ''' values and row 1 the y values. It also sets CantParametros, which EstimarParametros uses to
    ''' size its arrays.
    ''' </summary>
    Private Sub CargarMatrizX(ByVal XX As Single, ByVal XY As Single, ByVal Yx As Single, ByVal YY As Single)
        CantParametros = 2
        ReDim MatrizX(1, 1)
        MatrizX(0, 0) = XX
        MatrizX(0, 1) = Yx
        MatrizX(1, 0) = XY
        MatrizX(1, 1) = YY
    End Sub

    ''' <summary>
    ''' Three-column form of the design matrix for an X, Y, Z fit. It sets CantParametros to 3 so
    ''' that later solves size their arrays for three parameters.
    ''' </summary>
    Private Sub CargarMatrizX(ByVal XX As Single, ByVal XY As Single, ByVal Yx As Single, ByVal YY As Single, ByVal Zx As Single, ByVal ZY As Single)
        CantParametros = 3
        ReDim MatrizX(1, 2)
        MatrizX(0, 0) = XX
        MatrizX(0, 1) = Yx
        MatrizX(0, 2) = Zx
        MatrizX(1, 0) = XY
        MatrizX(1, 1) = YY
        MatrizX(1, 2) = ZY
    End Sub

    ''' <summary>
    ''' Loads the two-element target vector, the screen offset being explained by the columns of
    ''' MatrizX.
    ''' </summary>
    Private Sub CargarMatrizY(ByVal X0 As Single, ByVal Y0 As Single)
        ReDim MatrizY(1)
        MatrizY(0) = X0
        MatrizY(1) = Y0
    End Sub

    ''' <summary>
    ''' Computes the least-squares solution (X'X)^-1 X'y for the loaded matrices and stores it in
    ''' ParametrosEst, keeping the inverse in MatrizInversaXWX. The k loops are fixed to two rows
    ''' because MatrizX always has two. An exception from InvertirMatriz propagates out, and
    ''' ParametrosEst is then left unchanged.
    ''' </summary>
    Private Sub EstimarParametros()


        Dim XWX(CantParametros - 1, CantParametros - 1) As Double
        Dim InversaXWX(CantParametros - 1, CantParametros - 1) As Double
        Dim XWY(CantParametros - 1) As Double
        Dim i, j, k As Integer
        For i = 0 To CantParametros - 1
            For j = 0 To CantParametros - 1
                XWX(i, j) = 0
            Next
            XWY(i) = 0
        Next

        For i = 0 To CantParametros - 1
            For j = 0 To CantParametros - 1
                For k = 0 To 1
                    XWX(i, j) += MatrizX(k, i) * MatrizX(k, j)
                Next
            Next
        Next


        MatrizInversaXWX = InvertirMatriz(XWX)

        ' Accumulates sum over j of Inv(i,j)*(X'y)(j). For example, with columns (1,0) and (0,2)
        ' and y=(3,4), X'X is diag(1,4), its inverse is diag(1,0.25) and X'y is (3,8). That gives
        ' parameters (3,2), and indeed 3*(1,0)+2*(0,2)=(3,4).
        For i = 0 To CantParametros - 1
            For j = 0 To CantParametros - 1
                For k = 0 To 1
                    XWY(i) += MatrizInversaXWX(i, j) * MatrizX(k, j) * MatrizY(k)
                Next
            Next
        Next

        ParametrosEst = XWY


    End Sub

    ''' <summary>
    ''' Inverts a square matrix through the adjugate: each entry is the signed minor divided by the
    ''' determinant. Only the row count is read, so the argument must be square.
    ''' </summary>
    Private Function InvertirMatriz(ByVal M(,) As Double) As Double(,)
        Dim Orden As Integer = M.GetLength(0)
        Dim MatrizInv(Orden - 1, Orden - 1) As Double
        Dim Det As Double
        Dim i, j As Integer
        If Orden = 1 Then
            If M(0, 0) = 0 Then
                Throw New Exception("Determinante igual a 0")
            Else
                MatrizInv(0, 0) = 1 / M(0, 0)
            End If
        Else

            ' cofactor
            Det = DetMatriz(M)
            ' Only an exactly zero determinant is rejected. A value close to zero still inverts
            ' and yields very large entries.
            If Det = 0 Then
                Throw New Exception("Determinante igual a 0")
            End If
            For i = 0 To Orden - 1
                For j = 0 To Orden - 1
                    ' The minor is taken with row j and column i removed, swapping the indices,
                    ' which transposes the cofactor matrix. For [[a,b],[c,d]] the (0,1) entry
                    ' becomes -b/det.
                    MatrizInv(i, j) = ((-1) ^ (i + j) * DetMatriz(GetMatrizSinI_J(M, j, i))) / Det
                Next
            Next
        End If
        Return MatrizInv
    End Function

    ''' <summary>
    ''' Computes the determinant by cofactor expansion along the first row, recursing down to 1x1.
    ''' The cost grows factorially with size, which stays small for the 2x2 and 3x3 matrices loaded
    ''' here.
    ''' </summary>
    Private Function DetMatriz(M(,) As Double) As Double
        Dim Orden As Integer = M.GetLength(0), suma As Double = 0
        Dim i As Integer
        If Orden = 1 Then
            Return M(0, 0)
        End If

        For i = 0 To Orden - 1
            suma += ((-1) ^ (i)) * M(0, i) * (DetMatriz(GetMatrizSinI_J(M, 0, i)))
        Next
        Return suma
    End Function

    ''' <summary>
    ''' Returns a copy of M without row i and column j, keeping the order of the remaining rows and
    ''' columns. A 1x1 input returns Nothing, and DetMatriz never reaches that case because it stops
    ''' at order 1.
    ''' </summary>
    Private Function GetMatrizSinI_J(ByVal M(,) As Double, ByVal i As Integer, ByVal j As Integer) As Double(,)
        Dim Orden As Integer = M.GetLength(0)
        Dim MatrizReducida(Orden - 2, Orden - 2) As Double
        If Orden = 1 Then
            Return Nothing
        End If

        Dim ii As Integer = 0, jj As Integer = 0
        Dim k, p As Integer
        For k = 0 To Orden - 1
            If k <> i Then
                jj = 0
                For p = 0 To Orden - 1
                    If p <> j Then
                        MatrizReducida(ii, jj) = M(k, p)
                        jj += 1
                    End If
                Next
                ii += 1
            End If
        Next

        Return MatrizReducida
    End Function

#End Region

    ''' <summary>
    ''' Key handler. Rotate and translate modes can be chosen while animating, and the other modes
    ''' only when not animating. The mode keys other than LETRA_MOVER are ignored while any of the
    ''' five V2_ operation flags is set.
    ''' </summary>
    Private Sub Animador3D_On_KeyDown(ByVal letra As System.Windows.Forms.Keys) Handles Me.On_KeyDown

        ' Steps the animation angle by hand only while the timer is stopped. Right wraps 361 to 1
        ' and Left wraps -1 to 359, so both 0 and 360 are reachable values.
        If Animando And Not T_Animacion.Enabled Then
            If letra = Keys.Right Then
                T00 += 1 : If T00 > 360 Then T00 -= 360
            End If
            If letra = Keys.Left Then
                T00 -= 1 : If T00 < 0 Then T00 += 360
            End If
            Actualizar()
        End If

        If letra = LETRA_ROTAR Then
            If V2_Moviendo Or V2_Seleccionando Or V2_Dibujando Or V2_Rotando Or V2_Desplazando Then
                Return
            End If
            ModoOperacion = EnuModoOperacion.Rotar
        End If

        If letra = LETRA_TRANSLADAR Then
            If V2_Moviendo Or V2_Seleccionando Or V2_Dibujando Or V2_Rotando Or V2_Desplazando Then
                Return
            End If
            ModoOperacion = EnuModoOperacion.Transladar
        End If


        If Not Animando Then
            If letra = LETRA_SELECCIONAR Then
                If V2_Moviendo Or V2_Seleccionando Or V2_Dibujando Or V2_Rotando Or V2_Desplazando Then
                    Return
                End If
                ModoOperacion = EnuModoOperacion.Seleccionar
            End If
            If letra = LETRA_DIBUJAR Then
                If V2_Moviendo Or V2_Seleccionando Or V2_Dibujando Or V2_Rotando Or V2_Desplazando Then
                    Return
                End If
                ModoOperacion = EnuModoOperacion.Dibujar
            End If
            If letra = LETRA_MOVER Then
                ModoOperacion = EnuModoOperacion.Mover
            End If
            If letra = Keys.Escape Then
                If ModoOperacion = EnuModoOperacion.Dibujar Then
                    V2_Dibujando = False
                    Actualizar()
                End If
                ' Cancelling a move copies each point back from V2_PuntosSeleccionadosBackUp at
                ' the same index. Both lists must therefore stay aligned and of equal length from
                ' the start of the move.
                If ModoOperacion = EnuModoOperacion.Mover And V2_MovimientoIniciado Then
                    V2_CantEventosMove = 0 : V2_MovimientoIniciado = False : V2_Moviendo = False : Me.Cursor = Cursors.Default
                    BeginUpdate()
                    For i As Integer = 0 To V2_PuntosSeleccionadosMovidos.Count - 1
                        V2_PuntosSeleccionadosMovidos(i).Punto.X = ValidarCoordenadasPunto(CType(V2_PuntosSeleccionadosBackUp(i).Punto.X, Single))
                        V2_PuntosSeleccionadosMovidos(i).Punto.y = ValidarCoordenadasPunto(CType(V2_PuntosSeleccionadosBackUp(i).Punto.y, Single))
                        V2_PuntosSeleccionadosMovidos(i).Punto.z = ValidarCoordenadasPunto(CType(V2_PuntosSeleccionadosBackUp(i).Punto.z, Single))
                    Next
                    EndUpdate()
                End If
                ' In numbering mode, Escape restarts the numbering and redraws.
                If ModoOperacion = EnuModoOperacion.Numerar Then
                    IniciarNumeracion()
                    Actualizar()
                End If
            End If

            If ModoOperacion = EnuModoOperacion.Seleccionar Or ModoOperacion = EnuModoOperacion.Rotar Or ModoOperacion = EnuModoOperacion.Transladar Or ModoOperacion = EnuModoOperacion.Mover Then
                If letra = Keys.Right Then
                    Figura.SeleccionarPuntoSiguiente()
                End If
                If letra = Keys.Left Then
                    Figura.SeleccionarPuntoAnterior()
                End If
                ' Shift is tracked here and cleared in the key-up handler, so Delete can tell
                ' whether it is held.
                If letra = Keys.ShiftKey Then
                    V2_ShiftCtrltApretado = True
                End If
                If letra = Keys.Z Then
                    If PuntoSeleccionado Is Nothing Then Return
                    Dim Cant As Boolean
                    Dim FactorCant As Single
                    ' Chooses the arguments from the primary selected point's state along this
                    ' axis: no measure gives (True, 1), sense 1 gives (True, -1) and sense -1
                    ' gives (False, 1). With a measure whose sense is neither 1 nor -1, no branch
                    ' matches and the defaults False and 0 are passed. Every selected point
                    ' receives the same pair, so they follow the primary point's state rather than
                    ' each toggling its own.
                    If PuntoSeleccionado.Punto.HayMedZ And PuntoSeleccionado.Punto.SentidoZ = -1 Then
                        Cant = False
                        FactorCant = 1
                    ElseIf PuntoSeleccionado.Punto.HayMedZ And PuntoSeleccionado.Punto.SentidoZ = 1 Then
                        Cant = True
                        FactorCant = -1
                    ElseIf Not PuntoSeleccionado.Punto.HayMedZ Then
                        Cant = True
                        FactorCant = 1
                    End If
                    BeginUpdate()
                    For Each Pto As ClsPuntoPantalla In Me.PuntosSeleccionados
                        Pto.Punto.SetSentidoZ(Cant, FactorCant)
                    Next
                    EndUpdate()
                End If

                If letra = Keys.X Then
                    If PuntoSeleccionado Is Nothing Then Return
                    Dim Cant As Boolean
                    Dim FactorCant As Single
                    If PuntoSeleccionado.Punto.HayMedX And PuntoSeleccionado.Punto.SentidoX = -1 Then
                        Cant = False
                        FactorCant = 1
                    ElseIf PuntoSeleccionado.Punto.HayMedX And PuntoSeleccionado.Punto.SentidoX = 1 Then
                        Cant = True
                        FactorCant = -1
                    ElseIf Not PuntoSeleccionado.Punto.HayMedX Then
                        Cant = True
                        FactorCant = 1
                    End If
                    BeginUpdate()
                    For Each Pto As ClsPuntoPantalla In Me.PuntosSeleccionados
                        Pto.Punto.SetSentidoX(Cant, FactorCant)
                    Next
                    EndUpdate()
                End If

                If letra = Keys.Y Then
                    If PuntoSeleccionado Is Nothing Then Return
                    Dim Cant As Boolean
                    Dim FactorCant As Single
                    If PuntoSeleccionado.Punto.HayMedY And PuntoSeleccionado.Punto.SentidoY = -1 Then
                        Cant = False
                        FactorCant = 1
                    ElseIf PuntoSeleccionado.Punto.HayMedY And PuntoSeleccionado.Punto.SentidoY = 1 Then
                        Cant = True
                        FactorCant = -1
                    ElseIf Not PuntoSeleccionado.Punto.HayMedY Then
                        Cant = True
                        FactorCant = 1
                    End If
                    BeginUpdate()
                    For Each Pto As ClsPuntoPantalla In Me.PuntosSeleccionados
                        Pto.Punto.SetSentidoY(Cant, FactorCant)
                    Next
                    EndUpdate()
                End If

                ' While Shift is held, Delete does nothing. Otherwise selected points take
                ' priority, and the selected link is deleted only when no points are selected.
                If letra = Keys.Delete Then
                    If V2_ShiftCtrltApretado Then Return
                    If PuntosSeleccionados.Count > 0 Then EliminarPuntosSeleccionados() : Return
                    If V2_VinculoSeleccionado IsNot Nothing Then EliminarVinculo() : Return
                End If

            End If
        End If
    End Sub

    Private Sub Animador3D_On_KeyUp(ByVal letra As System.Windows.Forms.Keys) Handles Me.On_KeyUp
        If letra = LETRA_DIBUJAR Then

        End If

        If letra = LETRA_ROTAR Then

        End If

        If letra = LETRA_MOVER Then

        End If

        If letra = Keys.ShiftKey Then
            V2_ShiftCtrltApretado = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps the viewport size equal to the control's size so that projections use the current
    ''' dimensions.
    ''' </summary>
    Private Sub Animador3D_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Vista.Tamaño = New Size(Me.Width, Me.Height)
    End Sub

    Private Sub Figura_OnDibujar() Handles Figura.OnDibujar
        Actualizar()
    End Sub

    Private Sub Figura_OnFinishReading() Handles Figura.OnFinishReading

    End Sub

    Private Sub Figura_OnNameFiguraChanges(ByVal Name As String) Handles Figura.OnNameFiguraChanges
        RaiseEvent OnNameFiguraChanges(Name)
    End Sub

    Private Sub Figura_OnPuntoSeleccionadoChanges() Handles Figura.OnPuntoSeleccionadoChanges
        Actualizar()
    End Sub

    Private Sub Figura_OnRotandoConImagen() Handles Figura.OnRotandoConImagen
        ' While a video is being generated, the background image is left as it is and no dialog
        ' appears.
        If V2_GenerandoVideo Then Return
        If Not V2_AvisoRotacionMostrado And Not V2_NoMostrarMasMensajeRotacion Then
            ' Ends any rotation in progress before the modal warning opens.
            If V2_Rotando Then V2_Rotando = False
            Dim FCA As New FormCartelAviso
            FCA.Texto = "Se ocultará la imagen de fondo para realizar la rotación." & vbNewLine & "Para volver a ver la imagen, utilice el boton ""Mostrar u Ocultar Imagen"" desde la barra de herramientas" & vbNewLine & vbNewLine & "Este aviso no se volverá a mostrar durante esta ejecución del programa"
            FCA.ShowDialog()
            V2_AvisoRotacionMostrado = True
            ' The user's choice to never see the warning again is stored with SaveSetting, so it
            ' lasts beyond this run. V2_AvisoRotacionMostrado covers only the current run.
            If FCA.NoMostrarMas Then SaveSetting("MAINTraqODS", "Mensajes", "Rotacion", [Boolean].TrueString)
        End If

        ImagenFondoVisible = False
        RaiseEvent OnImagenChanges()
        Vista.HayImagenFondoVisible = False
    End Sub

    ''' <summary>
    ''' The reading start is passed on to listeners before the view enters an update block.
    ''' </summary>
    Private Sub Figura_OnStartReading() Handles Figura.OnStartReading
        RaiseEvent OnStartReading()
        BeginUpdate()
    End Sub

    Private Sub Figura_OnVariablesDibujoChanges() Handles Figura.OnVariablesDibujoChanges
        Actualizar()

    End Sub

    ''' <summary>
    ''' Returns the first point, in list order, whose screen position is strictly less than 6 pixels
    ''' from the cursor on both axes. It is not necessarily the nearest point. For example, a point
    ''' at (100,100) is missed by a click at (105,94), because the Y gap is exactly 6.
    ''' </summary>
    Private Function GetPuntoCercanoSeleccion(ByVal X As Integer, ByVal Y As Integer) As ClsPuntoPantalla

        For Each P As ClsPuntoPantalla In Figura.PuntosPantalla
            If P.PuntoEstatico.X + 6 > X And
               P.PuntoEstatico.X - 6 < X And
               P.PuntoEstatico.Y + 6 > Y And
               P.PuntoEstatico.Y - 6 < Y Then
                Return P
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Label rectangles are stored relative to the control centre with Y pointing up. They are
    ''' moved to control coordinates before the hit test, and the first label containing the cursor
    ''' is returned.
    ''' </summary>
    Private Function GetEtiquetaCercana(ByVal X As Integer, ByVal Y As Integer) As ClsEtiquetaPantalla
        ' Dividing by 2 gives a Double, and assigning it to an Integer rounds half to even. A
        ' width of 301 gives 150 and 303 gives 152.
        Dim CentroX As Integer = Me.Width / 2
        Dim CentroY As Integer = Me.Height / 2
        For Each Etiqueta As ClsEtiquetaPantalla In Figura.EtiquetasPantalla
            ' The top edge is CentroY minus the stored Y, so a label at Y=20 in a 400-pixel-high
            ' control starts at row 180.
            Dim Rect As RectangleF = New RectangleF(CentroX + Etiqueta.Rectangulo.X, CentroY - Etiqueta.Rectangulo.Y, Etiqueta.Rectangulo.Width, Etiqueta.Rectangulo.Height)
            If Rect.Contains(X, Y) Then
                Return Etiqueta
            End If
        Next
        Return Nothing
    End Function

#End Region

End Class
